' Stand-in for the ComponentFactory.Krypton.Toolkit library, which no package registry here
' serves. It holds only the types and members that StartupGuard and StartupMaster use, built on
' plain Windows Forms: the forms, buttons, labels and text boxes are their Windows Forms bases,
' the headers are panels whose button specs show as real tool strip buttons, and every palette
' or style member is a plain stored value with no drawing behind it.

Namespace ComponentFactory.Krypton.Toolkit

    Public Enum PaletteMode
        [Global]
        Office2007Blue
        Office2010Blue
        Office2010Silver
    End Enum

    Public Enum PaletteModeManager
        Office2007Blue
        Office2010Blue
        Office2010Silver
    End Enum

    Public Enum PaletteColorStyle
        Inherit
    End Enum

    <Flags()>
    Public Enum PaletteDrawBorders
        None = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Enum InheritBool
        Inherit
        [True]
        [False]
    End Enum

    Public Enum ButtonEnabled
        Inherit
        [True]
        [False]
    End Enum

    Public Enum PaletteButtonStyle
        Inherit
    End Enum

    Public Enum PaletteButtonSpecStyle
        Generic
        ArrowDown
        RibbonMinimize
        RibbonExpand
    End Enum

    Public Enum PaletteRelativeEdgeAlign
        Inherit
        Near
        Far
    End Enum

    Public Enum HeaderStyle
        Primary
        Secondary
    End Enum

    Public Enum KryptonLinkBehavior
        AlwaysUnderline
        HoverUnderline
        NeverUnderline
    End Enum

    ''' <summary>
    ''' One set of palette values. Every nested part (Back, Border, Content …) is another set,
    ''' made on first use, so any chain the designers write can be set and read back.
    ''' </summary>
    Public Class PaletteValues
        Private ReadOnly _parts As New Dictionary(Of String, PaletteValues)

        Public Property ColorStyle As PaletteColorStyle
        Public Property Color1 As Color
        Public Property DrawBorders As PaletteDrawBorders
        Public Property DrawFocus As InheritBool
        Public Property Rounding As Integer
        Public Property Padding As Padding
        Public Property Font As Font

        Private Function Part(name As String) As PaletteValues
            If Not _parts.ContainsKey(name) Then _parts(name) = New PaletteValues
            Return _parts(name)
        End Function

        Public ReadOnly Property Back As PaletteValues
            Get
                Return Part("Back")
            End Get
        End Property

        Public ReadOnly Property Border As PaletteValues
            Get
                Return Part("Border")
            End Get
        End Property

        Public ReadOnly Property Content As PaletteValues
            Get
                Return Part("Content")
            End Get
        End Property

        Public ReadOnly Property ShortText As PaletteValues
            Get
                Return Part("ShortText")
            End Get
        End Property

        Public ReadOnly Property HeaderPrimary As PaletteValues
            Get
                Return Part("HeaderPrimary")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The text, heading, description and image a control shows. Each change is handed to the
    ''' owning control, which shows it.
    ''' </summary>
    Public Class ContentValues
        Private ReadOnly _changed As Action(Of ContentValues)
        Private _text, _heading, _description As String
        Private _image As Image

        Friend Sub New(changed As Action(Of ContentValues))
            _changed = changed
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                _changed(Me)
            End Set
        End Property

        Public Property Heading As String
            Get
                Return _heading
            End Get
            Set(value As String)
                _heading = value
                _changed(Me)
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = value
                _changed(Me)
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                _changed(Me)
            End Set
        End Property
    End Class

    Public Class KryptonManager
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property GlobalPaletteMode As PaletteModeManager
    End Class

    Public Class KryptonForm
        Inherits Form

        Public Property PaletteMode As PaletteMode
    End Class

    Public Class KryptonButton
        Inherits Button

        Public ReadOnly Property Values As New ContentValues(Sub(v) Text = v.Text)
        Public ReadOnly Property OverrideDefault As New PaletteValues
        Public ReadOnly Property OverrideFocus As New PaletteValues
        Public ReadOnly Property StateNormal As New PaletteValues
        Public Property PaletteMode As PaletteMode
    End Class

    Public Class KryptonLabel
        Inherits Label

        Public ReadOnly Property Values As New ContentValues(Sub(v) Text = v.Text)
        Public ReadOnly Property StateNormal As New PaletteValues
        Public Property PaletteMode As PaletteMode
    End Class

    Public Class KryptonLinkLabel
        Inherits LinkLabel

        Public ReadOnly Property Values As New ContentValues(Sub(v) Text = v.Text)
        Public ReadOnly Property OverrideFocus As New PaletteValues
        Public ReadOnly Property OverrideNotVisited As New PaletteValues
        Public ReadOnly Property OverridePressed As New PaletteValues
        Public ReadOnly Property StateNormal As New PaletteValues
        Public Property PaletteMode As PaletteMode

        Public Shadows Property LinkBehavior As KryptonLinkBehavior
    End Class

    Public Class KryptonTextBox
        Inherits TextBox

        Public ReadOnly Property StateActive As New PaletteValues
        Public ReadOnly Property StateNormal As New PaletteValues
        Public Property PaletteMode As PaletteMode
    End Class

    Public Class KryptonBorderEdge
        Inherits Control

        Public ReadOnly Property StateNormal As New PaletteValues
    End Class

    ''' <summary>
    ''' A button on a header. It shows as a tool strip button on its header's strip; a click
    ''' raises Click and drops down its ContextMenuStrip.
    ''' </summary>
    Public Class ButtonSpec
        Inherits Component

        Friend ReadOnly Item As New ToolStripButton With {.Alignment = ToolStripItemAlignment.Right}
        Private _text As String = String.Empty
        Private _image As Image
        Private _type As PaletteButtonSpecStyle
        Private _enabled As ButtonEnabled
        Private _visible As Boolean = True

        Public Event Click As EventHandler

        Public Sub New()
            AddHandler Item.Click, Sub(sender, e)
                                       RaiseEvent Click(Me, e)
                                       If ContextMenuStrip IsNot Nothing Then
                                           If Item.Owner Is Nothing Then
                                               ContextMenuStrip.Show(Cursor.Position)
                                           Else
                                               ContextMenuStrip.Show(Item.Owner, Item.Bounds.Left, Item.Bounds.Bottom)
                                           End If
                                       End If
                                   End Sub
        End Sub

        Public Property ContextMenuStrip As ContextMenuStrip
        Public Property Style As PaletteButtonStyle
        Public Property Edge As PaletteRelativeEdgeAlign
        Public Property UniqueName As String

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                ShowContent()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                ShowContent()
            End Set
        End Property

        Public Property Type As PaletteButtonSpecStyle
            Get
                Return _type
            End Get
            Set(value As PaletteButtonSpecStyle)
                _type = value
                ShowContent()
            End Set
        End Property

        Public Property ToolTipBody As String
            Get
                Return Item.ToolTipText
            End Get
            Set(value As String)
                Item.ToolTipText = value
            End Set
        End Property

        Public Property Enabled As ButtonEnabled
            Get
                Return _enabled
            End Get
            Set(value As ButtonEnabled)
                _enabled = value
                Item.Enabled = value <> ButtonEnabled.False
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Item.Available = value
            End Set
        End Property

        ''' <summary>
        ''' Clicks the button as a user does; a disabled or hidden button does nothing (Mono's tool
        ''' strip button would click anyway).
        ''' </summary>
        Public Sub PerformClick()
            If Item.Enabled AndAlso Item.Available Then Item.PerformClick()
        End Sub

        ''' <summary>
        ''' A button with neither text nor image shows the name of its glyph instead.
        ''' </summary>
        Private Sub ShowContent()
            Item.Image = _image
            If _text = String.Empty AndAlso _image Is Nothing AndAlso _type <> PaletteButtonSpecStyle.Generic Then
                Item.Text = _type.ToString()
            Else
                Item.Text = _text
            End If
        End Sub
    End Class

    Public Class ButtonSpecAny
        Inherits ButtonSpec
    End Class

    Public Class ButtonSpecHeaderGroup
        Inherits ButtonSpec
    End Class

    ''' <summary>
    ''' The button specs of a header; each one added is shown on the header's strip.
    ''' </summary>
    Public Class ButtonSpecCollection(Of T As ButtonSpec)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Private ReadOnly _strip As ToolStrip

        Friend Sub New(strip As ToolStrip)
            _strip = strip
        End Sub

        Public Sub AddRange(specs As T())
            For Each spec As T In specs
                Add(spec)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            _strip.Items.Add(item.Item)
        End Sub
    End Class

    ''' <summary>
    ''' A header bar: its heading with image on the left and its button specs on the right.
    ''' </summary>
    Public Class KryptonHeader
        Inherits Panel

        Private ReadOnly _strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly _heading As New ToolStripLabel

        Public Sub New()
            _strip.Items.Add(_heading)
            Controls.Add(_strip)
            ButtonSpecs = New ButtonSpecCollection(Of ButtonSpecAny)(_strip)
            Values = New ContentValues(Sub(v)
                                           _heading.Text = v.Heading
                                           _heading.Image = v.Image
                                       End Sub)
        End Sub

        Public ReadOnly Property ButtonSpecs As ButtonSpecCollection(Of ButtonSpecAny)
        Public ReadOnly Property Values As ContentValues
        Public ReadOnly Property StateNormal As New PaletteValues
        Public Property HeaderStyle As HeaderStyle
        Public Property PaletteMode As PaletteMode
    End Class

    ''' <summary>
    ''' A header bar above a panel; the child controls go into Panel.
    ''' </summary>
    Public Class KryptonHeaderGroup
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _strip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly _heading As New ToolStripLabel

        Public Sub New()
            _strip.Items.Add(_heading)
            Controls.Add(Panel)
            Controls.Add(_strip)
            ButtonSpecs = New ButtonSpecCollection(Of ButtonSpecHeaderGroup)(_strip)
            ValuesPrimary = New ContentValues(Sub(v)
                                                  _heading.Text = v.Heading
                                                  _heading.Image = v.Image
                                              End Sub)
            ValuesSecondary = New ContentValues(Sub(v)
                                                End Sub)
        End Sub

        Public ReadOnly Property Panel As New Panel With {.BackColor = Color.White}
        Public ReadOnly Property ButtonSpecs As ButtonSpecCollection(Of ButtonSpecHeaderGroup)
        Public ReadOnly Property ValuesPrimary As ContentValues
        Public ReadOnly Property ValuesSecondary As ContentValues
        Public ReadOnly Property StateNormal As New PaletteValues
        Public Property HeaderStylePrimary As HeaderStyle
        Public Property HeaderVisibleSecondary As Boolean
        Public Property AllowButtonSpecToolTips As Boolean
        Public Property AutoCollapseArrow As Boolean

        ''' <summary>
        ''' The panel takes the room below the header as soon as the size is set, so the child
        ''' controls placed after that anchor to their real room.
        ''' </summary>
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            Panel.SetBounds(0, _strip.Height, Width, Math.Max(0, Height - _strip.Height))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
