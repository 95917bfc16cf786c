' Stand-in for the Windows Script Host object library (COM), which Linux does not have. It holds
' the shell object that CreateObject("WScript.Shell") makes and its shortcuts. A shortcut file
' is written for real, in this stand-in's own text form: one line "TargetPath=..." and one
' line "Arguments=...". Opening an existing shortcut reads that form back.

Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Property Arguments As String
        Sub Save()
    End Interface

    <Runtime.InteropServices.ProgId("WScript.Shell")>
    Public Class WshShell

        ''' <summary>
        ''' Opens the shortcut at the path, or a new one that Save writes there.
        ''' </summary>
        Public Function CreateShortcut(ByVal pathLink As String) As Object
            Return New Shortcut(pathLink)
        End Function

    End Class

    Friend Class Shortcut
        Implements IWshShortcut

        Private ReadOnly _path As String

        Public Sub New(ByVal path As String)
            _path = path
            If IO.File.Exists(path) Then
                For Each line As String In IO.File.ReadAllLines(path)
                    If line.StartsWith("TargetPath=") Then TargetPath = line.Substring(11)
                    If line.StartsWith("Arguments=") Then Arguments = line.Substring(10)
                Next
            End If
        End Sub

        Public Property TargetPath As String = String.Empty Implements IWshShortcut.TargetPath
        Public Property Arguments As String = String.Empty Implements IWshShortcut.Arguments

        Public Sub Save() Implements IWshShortcut.Save
            IO.File.WriteAllLines(_path, {"TargetPath=" & TargetPath, "Arguments=" & Arguments})
        End Sub

    End Class

End Namespace
