Partial Class myHome
    Inherits System.Windows.Forms.Form

    Friend WithEvents AllUsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmdFirstLast As System.Windows.Forms.Button
    Friend WithEvents GBDate As System.Windows.Forms.GroupBox
    Friend WithEvents cmdChangeDate As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RBAM2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBPM2 As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ChangeServiceDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DTPChange As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdLeave As System.Windows.Forms.Button
    Friend WithEvents EditSongTitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayerOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayAndShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPlay As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents btnThemSearch As System.Windows.Forms.Button
    Friend WithEvents cmdProjector As System.Windows.Forms.Button
    Friend WithEvents cmdKeySig As System.Windows.Forms.Button
    Friend WithEvents btnSearch2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRecycle As System.Windows.Forms.Button
    Friend WithEvents cmdFirstLine As System.Windows.Forms.Button
    Friend WithEvents cmdNumber As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents panelMid As System.Windows.Forms.Panel
    Friend WithEvents ChangeSavedUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdYouTube As System.Windows.Forms.Button
    Friend WithEvents OnlineSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcapellaOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FontIncreaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDecreaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
