Partial Class myHome
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cmdChoose As System.Windows.Forms.Button
    Friend WithEvents cmdHide As System.Windows.Forms.Button
    Friend WithEvents EditSongVersesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AddSongToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddLicenseCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SeeAllAvailableSongsFromSollaLinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents CheckVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecycleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebTutorialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArcToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChevronToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiamondToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FoldedEdgeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LightningBoltToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OctagonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OvalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutlineColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
