Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents _exportButton As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents _helpButton As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
