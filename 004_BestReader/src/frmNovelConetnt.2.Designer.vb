Partial Class frmNovelConetnt
    Inherits WeifenLuo.WinFormsUI.DockContent

    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
End Class
