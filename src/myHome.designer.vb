Partial Class myHome
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer; the components field itself is declared in myHome.vb.
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.FldrBrwsrDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.DirectoryEntry1 = New System.DirectoryServices.DirectoryEntry()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenOldPresentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenCreatedShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorshipPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SongLeaderListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.InstallFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseLocalDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseNetworkDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabasePathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuildFileStructureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompactAndRepairDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddSongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateSongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSongTitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSongFirstLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSongVersesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSongInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeSavedUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChangeServiceDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteWorshipPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecycleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.AddCCLiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindSongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddSongToThemeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddWordToIndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexSelectedSongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexAllSongsToWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllSongsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedSongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexLyricsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncryptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PlayerOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayAndShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcapellaOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousSixMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousTwelveMonthsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SongsUsedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CCLiReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.UserReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SongsMissingFromDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BevelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChevronToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiamondToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FoldedEdgeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightningBoltToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OctagonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OvalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripTextBox()
        Me.TopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripTextBox()
        Me.LeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripTextBox()
        Me.HeightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripTextBox()
        Me.WidthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PositionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlackToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlueGreenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GreenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndigoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrangeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurpleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhiteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YellowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutlineColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlueGreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurpleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YellowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripTextBox()
        Me.SongNumberLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripTextBox()
        Me.NextSongNumberLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripTextBox()
        Me.SongNumberSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripTextBox()
        Me.NextSongNumberSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumberSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyStartNoteOnSlidesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X3ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X9ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SLideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OffToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumberPromptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MultipleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeySignaturePreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintingPreferenceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X600ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X768ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X1024ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X900ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyDisplayToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreatedShowDisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullScreenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowSIzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.FontIncreaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontDecreaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebTutorialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeeAllAvailableSongsFromSollaLinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddLicenseCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyChoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblPB = New System.Windows.Forms.Label()
        Me.PB1 = New System.Windows.Forms.ProgressBar()
        Me.GB3 = New System.Windows.Forms.GroupBox()
        Me.songList = New System.Windows.Forms.ComboBox()
        Me.cmdPreview2 = New System.Windows.Forms.Button()
        Me.themeList = New System.Windows.Forms.CheckedListBox()
        Me.cmdAdd2Theme = New System.Windows.Forms.Button()
        Me.cmdUncheck = New System.Windows.Forms.Button()
        Me.cmdRemoveFromTheme = New System.Windows.Forms.Button()
        Me.btnAddCat = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.cmdHideGB3 = New System.Windows.Forms.Button()
        Me.searchPanel = New System.Windows.Forms.Panel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnSrch = New System.Windows.Forms.Button()
        Me.btnHide = New System.Windows.Forms.Button()
        Me.lblSongsCounted = New System.Windows.Forms.Label()
        Me.wordPanel = New System.Windows.Forms.Panel()
        Me.themeComboBox = New System.Windows.Forms.ComboBox()
        Me.cmdWordSearch = New System.Windows.Forms.Button()
        Me.cmdTextThemeSearch = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdIndexSingle = New System.Windows.Forms.Button()
        Me.cmdIndexAll = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCompare = New System.Windows.Forms.Button()
        Me.btnUpdateLyrics = New System.Windows.Forms.Button()
        Me.btnLyrics = New System.Windows.Forms.Button()
        Me.txtReplace = New System.Windows.Forms.TextBox()
        Me.btnSubscribe = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblPBkey = New System.Windows.Forms.Label()
        Me.PBKey = New System.Windows.Forms.PictureBox()
        Me.SlideBox = New System.Windows.Forms.GroupBox()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdFwd = New System.Windows.Forms.Button()
        Me.cmdClsPrev = New System.Windows.Forms.Button()
        Me.GBDate = New System.Windows.Forms.GroupBox()
        Me.DTPChange = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RBAM2 = New System.Windows.Forms.RadioButton()
        Me.RBPM2 = New System.Windows.Forms.RadioButton()
        Me.cmdChangeDate = New System.Windows.Forms.Button()
        Me.cmdLeave = New System.Windows.Forms.Button()
        Me.GB4Show = New System.Windows.Forms.GroupBox()
        Me.cmdSaved = New System.Windows.Forms.Button()
        Me.cmdThis = New System.Windows.Forms.Button()
        Me.cmdHx = New System.Windows.Forms.Button()
        Me.cmdShowBack = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblToday = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DTPShow = New System.Windows.Forms.DateTimePicker()
        Me.chkBoxVerses = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.songLbl = New System.Windows.Forms.Label()
        Me.cmdHide = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.chk7 = New System.Windows.Forms.CheckBox()
        Me.chk8 = New System.Windows.Forms.CheckBox()
        Me.chk9 = New System.Windows.Forms.CheckBox()
        Me.chk10 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmdMarked = New System.Windows.Forms.Button()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DTP1 = New System.Windows.Forms.DateTimePicker()
        Me.RBAM = New System.Windows.Forms.RadioButton()
        Me.RBPM = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdRecycle = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.selectedSongs = New System.Windows.Forms.ListBox()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.songUse = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.lblnumVerses = New System.Windows.Forms.Label()
        Me.cmdSelected = New System.Windows.Forms.Button()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdFull = New System.Windows.Forms.Button()
        Me.cmdKeySig = New System.Windows.Forms.Button()
        Me.cmdPlay = New System.Windows.Forms.Button()
        Me.cmdYouTube = New System.Windows.Forms.Button()
        Me.cmdFirstLine = New System.Windows.Forms.Button()
        Me.cmdNumber = New System.Windows.Forms.Button()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.chkBoxNumber = New System.Windows.Forms.CheckBox()
        Me.keyBox = New System.Windows.Forms.ComboBox()
        Me.btnSearch2 = New System.Windows.Forms.Button()
        Me.btnThemSearch = New System.Windows.Forms.Button()
        Me.panelMid = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdChoose = New System.Windows.Forms.Button()
        Me.RTB2 = New System.Windows.Forms.RichTextBox()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.cmdGenerate = New System.Windows.Forms.Button()
        Me.cmdFirstLast = New System.Windows.Forms.Button()
        Me.cmdProjector = New System.Windows.Forms.Button()
        Me.cmdBlank = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1.SuspendLayout()
        Me.CMS.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GB3.SuspendLayout()
        Me.searchPanel.SuspendLayout()
        Me.wordPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SlideBox.SuspendLayout()
        Me.GBDate.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GB4Show.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panelMid.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.DesignToolStripMenuItem, Me.PreferencesToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.OpenOldPresentationToolStripMenuItem, Me.OpenCreatedShowToolStripMenuItem, Me.SaveToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripSeparator3, Me.InstallFolderToolStripMenuItem, Me.DatabasePathToolStripMenuItem, Me.BuildFileStructureToolStripMenuItem, Me.UpdateDatabaseToolStripMenuItem, Me.CompactAndRepairDatabaseToolStripMenuItem, Me.ToolStripSeparator8, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'OpenOldPresentationToolStripMenuItem
        '
        Me.OpenOldPresentationToolStripMenuItem.Name = "OpenOldPresentationToolStripMenuItem"
        Me.OpenOldPresentationToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OpenOldPresentationToolStripMenuItem.Text = "Open Old Presentation"
        '
        'OpenCreatedShowToolStripMenuItem
        '
        Me.OpenCreatedShowToolStripMenuItem.Name = "OpenCreatedShowToolStripMenuItem"
        Me.OpenCreatedShowToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OpenCreatedShowToolStripMenuItem.Text = "Open Created Show"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorshipPlanToolStripMenuItem, Me.SongLeaderListToolStripMenuItem})
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'WorshipPlanToolStripMenuItem
        '
        Me.WorshipPlanToolStripMenuItem.Name = "WorshipPlanToolStripMenuItem"
        Me.WorshipPlanToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WorshipPlanToolStripMenuItem.Text = "Worship Plan"
        '
        'SongLeaderListToolStripMenuItem
        '
        Me.SongLeaderListToolStripMenuItem.Name = "SongLeaderListToolStripMenuItem"
        Me.SongLeaderListToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SongLeaderListToolStripMenuItem.Text = "Song Leader List"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'InstallFolderToolStripMenuItem
        '
        Me.InstallFolderToolStripMenuItem.Name = "InstallFolderToolStripMenuItem"
        Me.InstallFolderToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.InstallFolderToolStripMenuItem.Text = "Song Files Installed on"
        '
        'DatabasePathToolStripMenuItem
        '
        Me.DatabasePathToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UseLocalDatabaseToolStripMenuItem, Me.UseNetworkDatabaseToolStripMenuItem})
        Me.DatabasePathToolStripMenuItem.Name = "DatabasePathToolStripMenuItem"
        Me.DatabasePathToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DatabasePathToolStripMenuItem.Text = "Database Path"
        '
        'UseLocalDatabaseToolStripMenuItem
        '
        Me.UseLocalDatabaseToolStripMenuItem.Name = "UseLocalDatabaseToolStripMenuItem"
        Me.UseLocalDatabaseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.UseLocalDatabaseToolStripMenuItem.Text = "Use Local Database"
        '
        'UseNetworkDatabaseToolStripMenuItem
        '
        Me.UseNetworkDatabaseToolStripMenuItem.Name = "UseNetworkDatabaseToolStripMenuItem"
        Me.UseNetworkDatabaseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.UseNetworkDatabaseToolStripMenuItem.Text = "Use Network Database"
        '
        'BuildFileStructureToolStripMenuItem
        '
        Me.BuildFileStructureToolStripMenuItem.Name = "BuildFileStructureToolStripMenuItem"
        Me.BuildFileStructureToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.BuildFileStructureToolStripMenuItem.Text = "Build File Structure"
        '
        'UpdateDatabaseToolStripMenuItem
        '
        Me.UpdateDatabaseToolStripMenuItem.Name = "UpdateDatabaseToolStripMenuItem"
        Me.UpdateDatabaseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.UpdateDatabaseToolStripMenuItem.Text = "Update Database"
        '
        'CompactAndRepairDatabaseToolStripMenuItem
        '
        Me.CompactAndRepairDatabaseToolStripMenuItem.Name = "CompactAndRepairDatabaseToolStripMenuItem"
        Me.CompactAndRepairDatabaseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CompactAndRepairDatabaseToolStripMenuItem.Text = "Compact && Repair Database"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(227, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSongToolStripMenuItem, Me.UpdateSongToolStripMenuItem, Me.EditSongInfoToolStripMenuItem, Me.ToolStripSeparator1, Me.AddUserToolStripMenuItem, Me.DeleteUserToolStripMenuItem, Me.ChangeSavedUserToolStripMenuItem, Me.ToolStripSeparator4, Me.ChangeServiceDateToolStripMenuItem, Me.DeleteWorshipPlanToolStripMenuItem, Me.RecycleToolStripMenuItem, Me.ToolStripSeparator5, Me.AddCCLiToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'AddSongToolStripMenuItem
        '
        Me.AddSongToolStripMenuItem.Name = "AddSongToolStripMenuItem"
        Me.AddSongToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AddSongToolStripMenuItem.Text = "Add Song"
        '
        'UpdateSongToolStripMenuItem
        '
        Me.UpdateSongToolStripMenuItem.Name = "UpdateSongToolStripMenuItem"
        Me.UpdateSongToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.UpdateSongToolStripMenuItem.Text = "Update Song"
        '
        'EditSongInfoToolStripMenuItem
        '
        Me.EditSongInfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditSongTitleToolStripMenuItem, Me.EditSongFirstLineToolStripMenuItem, Me.EditSongVersesToolStripMenuItem})
        Me.EditSongInfoToolStripMenuItem.Name = "EditSongInfoToolStripMenuItem"
        Me.EditSongInfoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.EditSongInfoToolStripMenuItem.Text = "Edit Song Info"
        '
        'EditSongTitleToolStripMenuItem
        '
        Me.EditSongTitleToolStripMenuItem.Name = "EditSongTitleToolStripMenuItem"
        Me.EditSongTitleToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.EditSongTitleToolStripMenuItem.Text = "Edit Song Title"
        '
        'EditSongFirstLineToolStripMenuItem
        '
        Me.EditSongFirstLineToolStripMenuItem.Name = "EditSongFirstLineToolStripMenuItem"
        Me.EditSongFirstLineToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.EditSongFirstLineToolStripMenuItem.Text = "Edit Song First Line"
        '
        'EditSongVersesToolStripMenuItem
        '
        Me.EditSongVersesToolStripMenuItem.Name = "EditSongVersesToolStripMenuItem"
        Me.EditSongVersesToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.EditSongVersesToolStripMenuItem.Text = "Edit Song Verses"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(227, 6)
        '
        'AddUserToolStripMenuItem
        '
        Me.AddUserToolStripMenuItem.Name = "AddUserToolStripMenuItem"
        Me.AddUserToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AddUserToolStripMenuItem.Text = "Add User"
        '
        'DeleteUserToolStripMenuItem
        '
        Me.DeleteUserToolStripMenuItem.Name = "DeleteUserToolStripMenuItem"
        Me.DeleteUserToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DeleteUserToolStripMenuItem.Text = "Delete User"
        '
        'ChangeSavedUserToolStripMenuItem
        '
        Me.ChangeSavedUserToolStripMenuItem.Name = "ChangeSavedUserToolStripMenuItem"
        Me.ChangeSavedUserToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ChangeSavedUserToolStripMenuItem.Text = "Change Saved User"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(227, 6)
        '
        'ChangeServiceDateToolStripMenuItem
        '
        Me.ChangeServiceDateToolStripMenuItem.Name = "ChangeServiceDateToolStripMenuItem"
        Me.ChangeServiceDateToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ChangeServiceDateToolStripMenuItem.Text = "Change Service Date"
        '
        'DeleteWorshipPlanToolStripMenuItem
        '
        Me.DeleteWorshipPlanToolStripMenuItem.Name = "DeleteWorshipPlanToolStripMenuItem"
        Me.DeleteWorshipPlanToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DeleteWorshipPlanToolStripMenuItem.Text = "Delete Worship Plan"
        '
        'RecycleToolStripMenuItem
        '
        Me.RecycleToolStripMenuItem.Name = "RecycleToolStripMenuItem"
        Me.RecycleToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RecycleToolStripMenuItem.Text = "Recycle"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(227, 6)
        '
        'AddCCLiToolStripMenuItem
        '
        Me.AddCCLiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1})
        Me.AddCCLiToolStripMenuItem.Name = "AddCCLiToolStripMenuItem"
        Me.AddCCLiToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AddCCLiToolStripMenuItem.Text = "Add CCLi"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 23)
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindSongToolStripMenuItem, Me.SearchToolStripMenuItem, Me.AddSongToThemeToolStripMenuItem, Me.ToolStripSeparator6, Me.AddWordToIndexToolStripMenuItem, Me.IndexSelectedSongToolStripMenuItem, Me.IndexAllSongsToWordToolStripMenuItem, Me.IndexLyricsToolStripMenuItem, Me.EncryptToolStripMenuItem, Me.ToolStripSeparator7, Me.PlayerToolStripMenuItem, Me.OnlineSearchToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'FindSongToolStripMenuItem
        '
        Me.FindSongToolStripMenuItem.Name = "FindSongToolStripMenuItem"
        Me.FindSongToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FindSongToolStripMenuItem.Text = "Find Song"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SearchToolStripMenuItem.Text = "Search"
        '
        'AddSongToThemeToolStripMenuItem
        '
        Me.AddSongToThemeToolStripMenuItem.Name = "AddSongToThemeToolStripMenuItem"
        Me.AddSongToThemeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AddSongToThemeToolStripMenuItem.Text = "Add Song To Theme"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(227, 6)
        '
        'AddWordToIndexToolStripMenuItem
        '
        Me.AddWordToIndexToolStripMenuItem.Name = "AddWordToIndexToolStripMenuItem"
        Me.AddWordToIndexToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AddWordToIndexToolStripMenuItem.Text = "Add Word To Index"
        '
        'IndexSelectedSongToolStripMenuItem
        '
        Me.IndexSelectedSongToolStripMenuItem.Name = "IndexSelectedSongToolStripMenuItem"
        Me.IndexSelectedSongToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.IndexSelectedSongToolStripMenuItem.Text = "Index Selected Song"
        '
        'IndexAllSongsToWordToolStripMenuItem
        '
        Me.IndexAllSongsToWordToolStripMenuItem.Name = "IndexAllSongsToWordToolStripMenuItem"
        Me.IndexAllSongsToWordToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.IndexAllSongsToWordToolStripMenuItem.Text = "Index All Songs To Word"
        '
        'IndexLyricsToolStripMenuItem
        '
        Me.IndexLyricsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllSongsToolStripMenuItem, Me.SelectedSongToolStripMenuItem})
        Me.IndexLyricsToolStripMenuItem.Name = "IndexLyricsToolStripMenuItem"
        Me.IndexLyricsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.IndexLyricsToolStripMenuItem.Text = "Index Lyrics"
        '
        'AllSongsToolStripMenuItem
        '
        Me.AllSongsToolStripMenuItem.Name = "AllSongsToolStripMenuItem"
        Me.AllSongsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AllSongsToolStripMenuItem.Text = "All Songs"
        '
        'SelectedSongToolStripMenuItem
        '
        Me.SelectedSongToolStripMenuItem.Name = "SelectedSongToolStripMenuItem"
        Me.SelectedSongToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SelectedSongToolStripMenuItem.Text = "Selected Song"
        '
        'EncryptToolStripMenuItem
        '
        Me.EncryptToolStripMenuItem.Name = "EncryptToolStripMenuItem"
        Me.EncryptToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.EncryptToolStripMenuItem.Text = "Encrypt"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(227, 6)
        '
        'PlayerToolStripMenuItem
        '
        Me.PlayerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayerOnlyToolStripMenuItem, Me.PlayAndShowToolStripMenuItem})
        Me.PlayerToolStripMenuItem.Name = "PlayerToolStripMenuItem"
        Me.PlayerToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PlayerToolStripMenuItem.Text = "Player"
        '
        'PlayerOnlyToolStripMenuItem
        '
        Me.PlayerOnlyToolStripMenuItem.Name = "PlayerOnlyToolStripMenuItem"
        Me.PlayerOnlyToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PlayerOnlyToolStripMenuItem.Text = "Player Only"
        '
        'PlayAndShowToolStripMenuItem
        '
        Me.PlayAndShowToolStripMenuItem.Name = "PlayAndShowToolStripMenuItem"
        Me.PlayAndShowToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PlayAndShowToolStripMenuItem.Text = "Play And Show"
        '
        'OnlineSearchToolStripMenuItem
        '
        Me.OnlineSearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcapellaOnlyToolStripMenuItem, Me.AllToolStripMenuItem})
        Me.OnlineSearchToolStripMenuItem.Name = "OnlineSearchToolStripMenuItem"
        Me.OnlineSearchToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OnlineSearchToolStripMenuItem.Text = "Online Search"
        '
        'AcapellaOnlyToolStripMenuItem
        '
        Me.AcapellaOnlyToolStripMenuItem.Name = "AcapellaOnlyToolStripMenuItem"
        Me.AcapellaOnlyToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AcapellaOnlyToolStripMenuItem.Text = "Acapella Only"
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AllToolStripMenuItem.Text = "All"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SongsUsedToolStripMenuItem, Me.CCLiReportToolStripMenuItem1, Me.ToolStripSeparator9, Me.UserReportToolStripMenuItem, Me.AllUsersToolStripMenuItem, Me.ToolStripSeparator10, Me.SongsMissingFromDatabaseToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.ReportsToolStripMenuItem.Text = "&Reports"
        '
        'SongsUsedToolStripMenuItem
        '
        Me.SongsUsedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviousSixMonthToolStripMenuItem, Me.PreviousTwelveMonthsToolStripMenuItem, Me.AllTimeToolStripMenuItem})
        Me.SongsUsedToolStripMenuItem.Name = "SongsUsedToolStripMenuItem"
        Me.SongsUsedToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SongsUsedToolStripMenuItem.Text = "Songs Used"
        '
        'PreviousSixMonthToolStripMenuItem
        '
        Me.PreviousSixMonthToolStripMenuItem.Name = "PreviousSixMonthToolStripMenuItem"
        Me.PreviousSixMonthToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PreviousSixMonthToolStripMenuItem.Text = "Previous Six Month"
        '
        'PreviousTwelveMonthsToolStripMenuItem
        '
        Me.PreviousTwelveMonthsToolStripMenuItem.Name = "PreviousTwelveMonthsToolStripMenuItem"
        Me.PreviousTwelveMonthsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PreviousTwelveMonthsToolStripMenuItem.Text = "Previous Twelve Months"
        '
        'AllTimeToolStripMenuItem
        '
        Me.AllTimeToolStripMenuItem.Name = "AllTimeToolStripMenuItem"
        Me.AllTimeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AllTimeToolStripMenuItem.Text = "All Time"
        '
        'CCLiReportToolStripMenuItem1
        '
        Me.CCLiReportToolStripMenuItem1.Name = "CCLiReportToolStripMenuItem1"
        Me.CCLiReportToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.CCLiReportToolStripMenuItem1.Text = "CCLi Report"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(227, 6)
        '
        'UserReportToolStripMenuItem
        '
        Me.UserReportToolStripMenuItem.Name = "UserReportToolStripMenuItem"
        Me.UserReportToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.UserReportToolStripMenuItem.Text = "User Report"
        '
        'AllUsersToolStripMenuItem
        '
        Me.AllUsersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AMToolStripMenuItem})
        Me.AllUsersToolStripMenuItem.Name = "AllUsersToolStripMenuItem"
        Me.AllUsersToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AllUsersToolStripMenuItem.Text = "All Users"
        '
        'AMToolStripMenuItem
        '
        Me.AMToolStripMenuItem.Name = "AMToolStripMenuItem"
        Me.AMToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AMToolStripMenuItem.Text = "AM"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(227, 6)
        '
        'SongsMissingFromDatabaseToolStripMenuItem
        '
        Me.SongsMissingFromDatabaseToolStripMenuItem.Name = "SongsMissingFromDatabaseToolStripMenuItem"
        Me.SongsMissingFromDatabaseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SongsMissingFromDatabaseToolStripMenuItem.Text = "Songs Missing From Database"
        '
        'DesignToolStripMenuItem
        '
        Me.DesignToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShapeToolStripMenuItem, Me.OutlineColorToolStripMenuItem, Me.FillColorToolStripMenuItem, Me.PositionToolStripMenuItem, Me.NumberSizeToolStripMenuItem, Me.KeyStartNoteOnSlidesToolStripMenuItem, Me.SLideToolStripMenuItem})
        Me.DesignToolStripMenuItem.Name = "DesignToolStripMenuItem"
        Me.DesignToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.DesignToolStripMenuItem.Text = "&Design"
        '
        'ShapeToolStripMenuItem
        '
        Me.ShapeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArcToolStripMenuItem, Me.BevelToolStripMenuItem, Me.ChevronToolStripMenuItem, Me.DiamondToolStripMenuItem, Me.FoldedEdgeToolStripMenuItem, Me.HeartToolStripMenuItem, Me.LightningBoltToolStripMenuItem, Me.NoneToolStripMenuItem, Me.OctagonToolStripMenuItem, Me.OvalToolStripMenuItem, Me.StarToolStripMenuItem, Me.WaveToolStripMenuItem, Me.ToolStripSeparator2, Me.PositionToolStripMenuItem1})
        Me.ShapeToolStripMenuItem.Name = "ShapeToolStripMenuItem"
        Me.ShapeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ShapeToolStripMenuItem.Text = "Shape"
        '
        'ArcToolStripMenuItem
        '
        Me.ArcToolStripMenuItem.Name = "ArcToolStripMenuItem"
        Me.ArcToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ArcToolStripMenuItem.Text = "Arc"
        '
        'BevelToolStripMenuItem
        '
        Me.BevelToolStripMenuItem.Name = "BevelToolStripMenuItem"
        Me.BevelToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.BevelToolStripMenuItem.Text = "Bevel"
        '
        'ChevronToolStripMenuItem
        '
        Me.ChevronToolStripMenuItem.Name = "ChevronToolStripMenuItem"
        Me.ChevronToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ChevronToolStripMenuItem.Text = "Chevron"
        '
        'DiamondToolStripMenuItem
        '
        Me.DiamondToolStripMenuItem.Name = "DiamondToolStripMenuItem"
        Me.DiamondToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DiamondToolStripMenuItem.Text = "Diamond"
        '
        'FoldedEdgeToolStripMenuItem
        '
        Me.FoldedEdgeToolStripMenuItem.Name = "FoldedEdgeToolStripMenuItem"
        Me.FoldedEdgeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FoldedEdgeToolStripMenuItem.Text = "Folded Edge"
        '
        'HeartToolStripMenuItem
        '
        Me.HeartToolStripMenuItem.Name = "HeartToolStripMenuItem"
        Me.HeartToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.HeartToolStripMenuItem.Text = "Heart"
        '
        'LightningBoltToolStripMenuItem
        '
        Me.LightningBoltToolStripMenuItem.Name = "LightningBoltToolStripMenuItem"
        Me.LightningBoltToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.LightningBoltToolStripMenuItem.Text = "Lightning Bolt"
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.NoneToolStripMenuItem.Text = "None"
        '
        'OctagonToolStripMenuItem
        '
        Me.OctagonToolStripMenuItem.Name = "OctagonToolStripMenuItem"
        Me.OctagonToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OctagonToolStripMenuItem.Text = "Octagon"
        '
        'OvalToolStripMenuItem
        '
        Me.OvalToolStripMenuItem.Name = "OvalToolStripMenuItem"
        Me.OvalToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OvalToolStripMenuItem.Text = "Oval"
        '
        'StarToolStripMenuItem
        '
        Me.StarToolStripMenuItem.Name = "StarToolStripMenuItem"
        Me.StarToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.StarToolStripMenuItem.Text = "Star"
        '
        'WaveToolStripMenuItem
        '
        Me.WaveToolStripMenuItem.Name = "WaveToolStripMenuItem"
        Me.WaveToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WaveToolStripMenuItem.Text = "Wave"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(227, 6)
        '
        'PositionToolStripMenuItem1
        '
        Me.PositionToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TopToolStripMenuItem, Me.LeftToolStripMenuItem, Me.HeightToolStripMenuItem, Me.WidthToolStripMenuItem, Me.DefaultToolStripMenuItem2})
        Me.PositionToolStripMenuItem1.Name = "PositionToolStripMenuItem1"
        Me.PositionToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.PositionToolStripMenuItem1.Text = "Position"
        '
        'TopToolStripMenuItem
        '
        Me.TopToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7})
        Me.TopToolStripMenuItem.Name = "TopToolStripMenuItem"
        Me.TopToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.TopToolStripMenuItem.Text = "Top"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(100, 23)
        '
        'LeftToolStripMenuItem
        '
        Me.LeftToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8})
        Me.LeftToolStripMenuItem.Name = "LeftToolStripMenuItem"
        Me.LeftToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.LeftToolStripMenuItem.Text = "Left"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(100, 23)
        '
        'HeightToolStripMenuItem
        '
        Me.HeightToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9})
        Me.HeightToolStripMenuItem.Name = "HeightToolStripMenuItem"
        Me.HeightToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.HeightToolStripMenuItem.Text = "Height"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(100, 23)
        '
        'WidthToolStripMenuItem
        '
        Me.WidthToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10})
        Me.WidthToolStripMenuItem.Name = "WidthToolStripMenuItem"
        Me.WidthToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WidthToolStripMenuItem.Text = "Width"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(100, 23)
        '
        'DefaultToolStripMenuItem2
        '
        Me.DefaultToolStripMenuItem2.Name = "DefaultToolStripMenuItem2"
        Me.DefaultToolStripMenuItem2.Size = New System.Drawing.Size(230, 22)
        Me.DefaultToolStripMenuItem2.Text = "Default"
        '
        'OutlineColorToolStripMenuItem
        '
        Me.OutlineColorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlackToolStripMenuItem1, Me.BlueToolStripMenuItem1, Me.BlueGreenToolStripMenuItem1, Me.GreenToolStripMenuItem1, Me.IndigoToolStripMenuItem1, Me.OrangeToolStripMenuItem1, Me.PurpleToolStripMenuItem1, Me.RedToolStripMenuItem1, Me.WhiteToolStripMenuItem1, Me.YellowToolStripMenuItem1})
        Me.OutlineColorToolStripMenuItem.Name = "OutlineColorToolStripMenuItem"
        Me.OutlineColorToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OutlineColorToolStripMenuItem.Text = "Outline Color"
        '
        'BlackToolStripMenuItem1
        '
        Me.BlackToolStripMenuItem1.Name = "BlackToolStripMenuItem1"
        Me.BlackToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.BlackToolStripMenuItem1.Text = "Black"
        '
        'BlueToolStripMenuItem1
        '
        Me.BlueToolStripMenuItem1.Name = "BlueToolStripMenuItem1"
        Me.BlueToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.BlueToolStripMenuItem1.Text = "Blue"
        '
        'BlueGreenToolStripMenuItem1
        '
        Me.BlueGreenToolStripMenuItem1.Name = "BlueGreenToolStripMenuItem1"
        Me.BlueGreenToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.BlueGreenToolStripMenuItem1.Text = "Blue Green"
        '
        'GreenToolStripMenuItem1
        '
        Me.GreenToolStripMenuItem1.Name = "GreenToolStripMenuItem1"
        Me.GreenToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.GreenToolStripMenuItem1.Text = "Green"
        '
        'IndigoToolStripMenuItem1
        '
        Me.IndigoToolStripMenuItem1.Name = "IndigoToolStripMenuItem1"
        Me.IndigoToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.IndigoToolStripMenuItem1.Text = "Indigo"
        '
        'OrangeToolStripMenuItem1
        '
        Me.OrangeToolStripMenuItem1.Name = "OrangeToolStripMenuItem1"
        Me.OrangeToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.OrangeToolStripMenuItem1.Text = "Orange"
        '
        'PurpleToolStripMenuItem1
        '
        Me.PurpleToolStripMenuItem1.Name = "PurpleToolStripMenuItem1"
        Me.PurpleToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.PurpleToolStripMenuItem1.Text = "Purple"
        '
        'RedToolStripMenuItem1
        '
        Me.RedToolStripMenuItem1.Name = "RedToolStripMenuItem1"
        Me.RedToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.RedToolStripMenuItem1.Text = "Red"
        '
        'WhiteToolStripMenuItem1
        '
        Me.WhiteToolStripMenuItem1.Name = "WhiteToolStripMenuItem1"
        Me.WhiteToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.WhiteToolStripMenuItem1.Text = "White"
        '
        'YellowToolStripMenuItem1
        '
        Me.YellowToolStripMenuItem1.Name = "YellowToolStripMenuItem1"
        Me.YellowToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.YellowToolStripMenuItem1.Text = "Yellow"
        '
        'FillColorToolStripMenuItem
        '
        Me.FillColorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlackToolStripMenuItem, Me.BlueToolStripMenuItem, Me.BlueGreenToolStripMenuItem, Me.GreenToolStripMenuItem, Me.IndigoToolStripMenuItem, Me.OrangeToolStripMenuItem, Me.PurpleToolStripMenuItem, Me.RedToolStripMenuItem, Me.WhiteToolStripMenuItem, Me.YellowToolStripMenuItem})
        Me.FillColorToolStripMenuItem.Name = "FillColorToolStripMenuItem"
        Me.FillColorToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FillColorToolStripMenuItem.Text = "Fill Color"
        '
        'BlackToolStripMenuItem
        '
        Me.BlackToolStripMenuItem.Name = "BlackToolStripMenuItem"
        Me.BlackToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.BlackToolStripMenuItem.Text = "Black"
        '
        'BlueToolStripMenuItem
        '
        Me.BlueToolStripMenuItem.Name = "BlueToolStripMenuItem"
        Me.BlueToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.BlueToolStripMenuItem.Text = "Blue"
        '
        'BlueGreenToolStripMenuItem
        '
        Me.BlueGreenToolStripMenuItem.Name = "BlueGreenToolStripMenuItem"
        Me.BlueGreenToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.BlueGreenToolStripMenuItem.Text = "Blue Green"
        '
        'GreenToolStripMenuItem
        '
        Me.GreenToolStripMenuItem.Name = "GreenToolStripMenuItem"
        Me.GreenToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.GreenToolStripMenuItem.Text = "Green"
        '
        'IndigoToolStripMenuItem
        '
        Me.IndigoToolStripMenuItem.Name = "IndigoToolStripMenuItem"
        Me.IndigoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.IndigoToolStripMenuItem.Text = "Indigo"
        '
        'OrangeToolStripMenuItem
        '
        Me.OrangeToolStripMenuItem.Name = "OrangeToolStripMenuItem"
        Me.OrangeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.OrangeToolStripMenuItem.Text = "Orange"
        '
        'PurpleToolStripMenuItem
        '
        Me.PurpleToolStripMenuItem.Name = "PurpleToolStripMenuItem"
        Me.PurpleToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PurpleToolStripMenuItem.Text = "Purple"
        '
        'RedToolStripMenuItem
        '
        Me.RedToolStripMenuItem.Name = "RedToolStripMenuItem"
        Me.RedToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RedToolStripMenuItem.Text = "Red"
        '
        'WhiteToolStripMenuItem
        '
        Me.WhiteToolStripMenuItem.Name = "WhiteToolStripMenuItem"
        Me.WhiteToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WhiteToolStripMenuItem.Text = "White"
        '
        'YellowToolStripMenuItem
        '
        Me.YellowToolStripMenuItem.Name = "YellowToolStripMenuItem"
        Me.YellowToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.YellowToolStripMenuItem.Text = "Yellow"
        '
        'PositionToolStripMenuItem
        '
        Me.PositionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SongNumberLeftToolStripMenuItem, Me.NextSongNumberLeftToolStripMenuItem, Me.DefaultToolStripMenuItem})
        Me.PositionToolStripMenuItem.Name = "PositionToolStripMenuItem"
        Me.PositionToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PositionToolStripMenuItem.Text = "Position"
        '
        'SongNumberLeftToolStripMenuItem
        '
        Me.SongNumberLeftToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5})
        Me.SongNumberLeftToolStripMenuItem.Name = "SongNumberLeftToolStripMenuItem"
        Me.SongNumberLeftToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SongNumberLeftToolStripMenuItem.Text = "Song Number Left"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(100, 23)
        '
        'NextSongNumberLeftToolStripMenuItem
        '
        Me.NextSongNumberLeftToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6})
        Me.NextSongNumberLeftToolStripMenuItem.Name = "NextSongNumberLeftToolStripMenuItem"
        Me.NextSongNumberLeftToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.NextSongNumberLeftToolStripMenuItem.Text = "Next Song Number Left"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(100, 23)
        '
        'DefaultToolStripMenuItem
        '
        Me.DefaultToolStripMenuItem.Name = "DefaultToolStripMenuItem"
        Me.DefaultToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DefaultToolStripMenuItem.Text = "Default"
        '
        'NumberSizeToolStripMenuItem
        '
        Me.NumberSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SongNumberSizeToolStripMenuItem, Me.NextSongNumberSizeToolStripMenuItem, Me.DefaultToolStripMenuItem1})
        Me.NumberSizeToolStripMenuItem.Name = "NumberSizeToolStripMenuItem"
        Me.NumberSizeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.NumberSizeToolStripMenuItem.Text = "Number Size"
        '
        'SongNumberSizeToolStripMenuItem
        '
        Me.SongNumberSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3})
        Me.SongNumberSizeToolStripMenuItem.Name = "SongNumberSizeToolStripMenuItem"
        Me.SongNumberSizeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SongNumberSizeToolStripMenuItem.Text = "Song Number Size"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(100, 23)
        '
        'NextSongNumberSizeToolStripMenuItem
        '
        Me.NextSongNumberSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4})
        Me.NextSongNumberSizeToolStripMenuItem.Name = "NextSongNumberSizeToolStripMenuItem"
        Me.NextSongNumberSizeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.NextSongNumberSizeToolStripMenuItem.Text = "Next Song Number Size"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(100, 23)
        '
        'DefaultToolStripMenuItem1
        '
        Me.DefaultToolStripMenuItem1.Name = "DefaultToolStripMenuItem1"
        Me.DefaultToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.DefaultToolStripMenuItem1.Text = "Default"
        '
        'KeyStartNoteOnSlidesToolStripMenuItem
        '
        Me.KeyStartNoteOnSlidesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YesToolStripMenuItem, Me.NoToolStripMenuItem})
        Me.KeyStartNoteOnSlidesToolStripMenuItem.Name = "KeyStartNoteOnSlidesToolStripMenuItem"
        Me.KeyStartNoteOnSlidesToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.KeyStartNoteOnSlidesToolStripMenuItem.Text = "Key Start Note On Slides"
        '
        'YesToolStripMenuItem
        '
        Me.YesToolStripMenuItem.Name = "YesToolStripMenuItem"
        Me.YesToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.YesToolStripMenuItem.Text = "Yes"
        '
        'NoToolStripMenuItem
        '
        Me.NoToolStripMenuItem.Name = "NoToolStripMenuItem"
        Me.NoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.NoToolStripMenuItem.Text = "No"
        '
        'SLideToolStripMenuItem
        '
        Me.SLideToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X3ToolStripMenuItem1, Me.X9ToolStripMenuItem1})
        Me.SLideToolStripMenuItem.Name = "SLideToolStripMenuItem"
        Me.SLideToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SLideToolStripMenuItem.Text = "Slide"
        '
        'X3ToolStripMenuItem1
        '
        Me.X3ToolStripMenuItem1.Name = "X3ToolStripMenuItem1"
        Me.X3ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.X3ToolStripMenuItem1.Text = "4x3"
        '
        'X9ToolStripMenuItem1
        '
        Me.X9ToolStripMenuItem1.Name = "X9ToolStripMenuItem1"
        Me.X9ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.X9ToolStripMenuItem1.Text = "16x9"
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NumberPromptToolStripMenuItem, Me.KeySignaturePreviewToolStripMenuItem, Me.PrintingPreferenceToolStripMenuItem1, Me.CreatedShowDisplayToolStripMenuItem, Me.WindowSIzeToolStripMenuItem, Me.FontToolStripMenuItem, Me.ModeToolStripMenuItem, Me.ToolStripSeparator12, Me.FontIncreaseToolStripMenuItem, Me.FontDecreaseToolStripMenuItem})
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.PreferencesToolStripMenuItem.Text = "&Preferences"
        '
        'NumberPromptToolStripMenuItem
        '
        Me.NumberPromptToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnToolStripMenuItem1, Me.OffToolStripMenuItem1})
        Me.NumberPromptToolStripMenuItem.Name = "NumberPromptToolStripMenuItem"
        Me.NumberPromptToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.NumberPromptToolStripMenuItem.Text = "Number Prompt"
        '
        'OnToolStripMenuItem1
        '
        Me.OnToolStripMenuItem1.Name = "OnToolStripMenuItem1"
        Me.OnToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.OnToolStripMenuItem1.Text = "On"
        '
        'OffToolStripMenuItem1
        '
        Me.OffToolStripMenuItem1.Name = "OffToolStripMenuItem1"
        Me.OffToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.OffToolStripMenuItem1.Text = "Off"
        '
        'KeySignaturePreviewToolStripMenuItem
        '
        Me.KeySignaturePreviewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SingleToolStripMenuItem, Me.MultipleToolStripMenuItem})
        Me.KeySignaturePreviewToolStripMenuItem.Name = "KeySignaturePreviewToolStripMenuItem"
        Me.KeySignaturePreviewToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.KeySignaturePreviewToolStripMenuItem.Text = "Key Signature Preview"
        '
        'SingleToolStripMenuItem
        '
        Me.SingleToolStripMenuItem.Name = "SingleToolStripMenuItem"
        Me.SingleToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SingleToolStripMenuItem.Text = "Single"
        '
        'MultipleToolStripMenuItem
        '
        Me.MultipleToolStripMenuItem.Name = "MultipleToolStripMenuItem"
        Me.MultipleToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.MultipleToolStripMenuItem.Text = "Multiple"
        '
        'PrintingPreferenceToolStripMenuItem1
        '
        Me.PrintingPreferenceToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WordToolStripMenuItem, Me.ReportToolStripMenuItem1})
        Me.PrintingPreferenceToolStripMenuItem1.Name = "PrintingPreferenceToolStripMenuItem1"
        Me.PrintingPreferenceToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.PrintingPreferenceToolStripMenuItem1.Text = "Printing Preference"
        '
        'WordToolStripMenuItem
        '
        Me.WordToolStripMenuItem.Name = "WordToolStripMenuItem"
        Me.WordToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WordToolStripMenuItem.Text = "Word"
        '
        'ReportToolStripMenuItem1
        '
        Me.ReportToolStripMenuItem1.Name = "ReportToolStripMenuItem1"
        Me.ReportToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.ReportToolStripMenuItem1.Text = "Report"
        '
        'CreatedShowDisplayToolStripMenuItem
        '
        Me.CreatedShowDisplayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X600ToolStripMenuItem, Me.X768ToolStripMenuItem1, Me.X1024ToolStripMenuItem1, Me.X900ToolStripMenuItem1, Me.MyDisplayToolStripMenuItem1})
        Me.CreatedShowDisplayToolStripMenuItem.Name = "CreatedShowDisplayToolStripMenuItem"
        Me.CreatedShowDisplayToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CreatedShowDisplayToolStripMenuItem.Text = "Created Show Display"
        '
        'X600ToolStripMenuItem
        '
        Me.X600ToolStripMenuItem.Name = "X600ToolStripMenuItem"
        Me.X600ToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.X600ToolStripMenuItem.Text = "800 x 600"
        '
        'X768ToolStripMenuItem1
        '
        Me.X768ToolStripMenuItem1.Name = "X768ToolStripMenuItem1"
        Me.X768ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.X768ToolStripMenuItem1.Text = "1024 x 768"
        '
        'X1024ToolStripMenuItem1
        '
        Me.X1024ToolStripMenuItem1.Name = "X1024ToolStripMenuItem1"
        Me.X1024ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.X1024ToolStripMenuItem1.Text = "1280 x 1024"
        '
        'X900ToolStripMenuItem1
        '
        Me.X900ToolStripMenuItem1.Name = "X900ToolStripMenuItem1"
        Me.X900ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.X900ToolStripMenuItem1.Text = "1600 x 900"
        '
        'MyDisplayToolStripMenuItem1
        '
        Me.MyDisplayToolStripMenuItem1.Name = "MyDisplayToolStripMenuItem1"
        Me.MyDisplayToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.MyDisplayToolStripMenuItem1.Text = "My Display"
        '
        'WindowSIzeToolStripMenuItem
        '
        Me.WindowSIzeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormalToolStripMenuItem1, Me.FullScreenToolStripMenuItem1})
        Me.WindowSIzeToolStripMenuItem.Name = "WindowSIzeToolStripMenuItem"
        Me.WindowSIzeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WindowSIzeToolStripMenuItem.Text = "Window Size"
        '
        'NormalToolStripMenuItem1
        '
        Me.NormalToolStripMenuItem1.Name = "NormalToolStripMenuItem1"
        Me.NormalToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.NormalToolStripMenuItem1.Text = "Normal"
        '
        'FullScreenToolStripMenuItem1
        '
        Me.FullScreenToolStripMenuItem1.Name = "FullScreenToolStripMenuItem1"
        Me.FullScreenToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.FullScreenToolStripMenuItem1.Text = "Full Screen"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FontToolStripMenuItem.Text = "Font"
        '
        'ModeToolStripMenuItem
        '
        Me.ModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LightToolStripMenuItem, Me.DarkToolStripMenuItem, Me.ColorToolStripMenuItem1})
        Me.ModeToolStripMenuItem.Name = "ModeToolStripMenuItem"
        Me.ModeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ModeToolStripMenuItem.Text = "Mode"
        '
        'LightToolStripMenuItem
        '
        Me.LightToolStripMenuItem.Name = "LightToolStripMenuItem"
        Me.LightToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.LightToolStripMenuItem.Text = "Light"
        '
        'DarkToolStripMenuItem
        '
        Me.DarkToolStripMenuItem.Name = "DarkToolStripMenuItem"
        Me.DarkToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DarkToolStripMenuItem.Text = "Dark"
        '
        'ColorToolStripMenuItem1
        '
        Me.ColorToolStripMenuItem1.Name = "ColorToolStripMenuItem1"
        Me.ColorToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.ColorToolStripMenuItem1.Text = "Color"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(227, 6)
        '
        'FontIncreaseToolStripMenuItem
        '
        Me.FontIncreaseToolStripMenuItem.Name = "FontIncreaseToolStripMenuItem"
        Me.FontIncreaseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FontIncreaseToolStripMenuItem.Text = "Font Increase"
        '
        'FontDecreaseToolStripMenuItem
        '
        Me.FontDecreaseToolStripMenuItem.Name = "FontDecreaseToolStripMenuItem"
        Me.FontDecreaseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FontDecreaseToolStripMenuItem.Text = "Font Decrease"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem1, Me.HelpToolStripMenuItem, Me.CheckVersionToolStripMenuItem, Me.ToolStripSeparator11, Me.SeeAllAvailableSongsFromSollaLinToolStripMenuItem, Me.PurchaseToolStripMenuItem, Me.AddLicenseCodeToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WebTutorialsToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'WebTutorialsToolStripMenuItem
        '
        Me.WebTutorialsToolStripMenuItem.Name = "WebTutorialsToolStripMenuItem"
        Me.WebTutorialsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WebTutorialsToolStripMenuItem.Text = "Web Tutorials"
        '
        'CheckVersionToolStripMenuItem
        '
        Me.CheckVersionToolStripMenuItem.Name = "CheckVersionToolStripMenuItem"
        Me.CheckVersionToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CheckVersionToolStripMenuItem.Text = "Check Version"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(227, 6)
        '
        'SeeAllAvailableSongsFromSollaLinToolStripMenuItem
        '
        Me.SeeAllAvailableSongsFromSollaLinToolStripMenuItem.Name = "SeeAllAvailableSongsFromSollaLinToolStripMenuItem"
        Me.SeeAllAvailableSongsFromSollaLinToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SeeAllAvailableSongsFromSollaLinToolStripMenuItem.Text = "See All Available Songs From SollaLin"
        '
        'PurchaseToolStripMenuItem
        '
        Me.PurchaseToolStripMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PurchaseToolStripMenuItem.Text = "Purchase"
        '
        'AddLicenseCodeToolStripMenuItem
        '
        Me.AddLicenseCodeToolStripMenuItem.Name = "AddLicenseCodeToolStripMenuItem"
        Me.AddLicenseCodeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AddLicenseCodeToolStripMenuItem.Text = "Add License Code"
        '
        'CMS
        '
        Me.CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.CopyToolStripMenuItem, Me.CutToolStripMenuItem, Me.PasteToolStripMenuItem, Me.FontToolStripMenuItem1, Me.ColorToolStripMenuItem})
        Me.CMS.Name = "CMS"
        Me.CMS.Size = New System.Drawing.Size(140, 136)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem1.Text = "Select All"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'FontToolStripMenuItem1
        '
        Me.FontToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectedTextToolStripMenuItem, Me.MyChoiceToolStripMenuItem, Me.DefaultToolStripMenuItem3})
        Me.FontToolStripMenuItem1.Name = "FontToolStripMenuItem1"
        Me.FontToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.FontToolStripMenuItem1.Text = "Font"
        '
        'SelectedTextToolStripMenuItem
        '
        Me.SelectedTextToolStripMenuItem.Name = "SelectedTextToolStripMenuItem"
        Me.SelectedTextToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SelectedTextToolStripMenuItem.Text = "Selected Text"
        '
        'MyChoiceToolStripMenuItem
        '
        Me.MyChoiceToolStripMenuItem.Name = "MyChoiceToolStripMenuItem"
        Me.MyChoiceToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.MyChoiceToolStripMenuItem.Text = "My Choice"
        '
        'DefaultToolStripMenuItem3
        '
        Me.DefaultToolStripMenuItem3.Name = "DefaultToolStripMenuItem3"
        Me.DefaultToolStripMenuItem3.Size = New System.Drawing.Size(230, 22)
        Me.DefaultToolStripMenuItem3.Text = "Default"
        '
        'ColorToolStripMenuItem
        '
        Me.ColorToolStripMenuItem.Name = "ColorToolStripMenuItem"
        Me.ColorToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ColorToolStripMenuItem.Text = "Color"
        '
        'NotifyIcon
        '
        Me.NotifyIcon.Icon = Me.Icon
        Me.NotifyIcon.Text = "Worship Planner"
        Me.NotifyIcon.Visible = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.lblPB)
        Me.Panel4.Controls.Add(Me.PB1)
        Me.Panel4.Location = New System.Drawing.Point(208, 340)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(600, 60)
        Me.Panel4.TabIndex = 0
        Me.Panel4.Visible = False
        '
        'lblPB
        '
        Me.lblPB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPB.BackColor = System.Drawing.Color.White
        Me.lblPB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPB.Location = New System.Drawing.Point(0, 4)
        Me.lblPB.Name = "lblPB"
        Me.lblPB.Size = New System.Drawing.Size(598, 20)
        Me.lblPB.TabIndex = 0
        Me.lblPB.Text = ""
        '
        'PB1
        '
        Me.PB1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB1.Location = New System.Drawing.Point(4, 28)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(590, 26)
        Me.PB1.TabIndex = 1
        '
        'GB3
        '
        Me.GB3.BackColor = System.Drawing.SystemColors.Control
        Me.GB3.Controls.Add(Me.songList)
        Me.GB3.Controls.Add(Me.cmdPreview2)
        Me.GB3.Controls.Add(Me.themeList)
        Me.GB3.Controls.Add(Me.cmdAdd2Theme)
        Me.GB3.Controls.Add(Me.cmdUncheck)
        Me.GB3.Controls.Add(Me.cmdRemoveFromTheme)
        Me.GB3.Controls.Add(Me.btnAddCat)
        Me.GB3.Controls.Add(Me.ListBox1)
        Me.GB3.Controls.Add(Me.cmdHideGB3)
        Me.GB3.Location = New System.Drawing.Point(35, 20)
        Me.GB3.Name = "GB3"
        Me.GB3.Size = New System.Drawing.Size(640, 560)
        Me.GB3.TabIndex = 1
        Me.GB3.Text = "Add Song To Theme"
        Me.GB3.Visible = False
        '
        'songList
        '
        Me.songList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.songList.FormattingEnabled = True
        Me.songList.MaxDropDownItems = 20
        Me.songList.Location = New System.Drawing.Point(12, 22)
        Me.songList.Name = "songList"
        Me.songList.Size = New System.Drawing.Size(400, 26)
        Me.songList.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.songList, "Song to add to the checked themes")
        '
        'cmdPreview2
        '
        Me.cmdPreview2.Location = New System.Drawing.Point(420, 20)
        Me.cmdPreview2.Name = "cmdPreview2"
        Me.cmdPreview2.Size = New System.Drawing.Size(200, 28)
        Me.cmdPreview2.TabIndex = 1
        Me.cmdPreview2.Text = "Preview Song"
        Me.cmdPreview2.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdPreview2, "Preview the chosen song as a slide show")
        '
        'themeList
        '
        Me.themeList.CheckOnClick = True
        Me.themeList.ColumnWidth = 130
        Me.themeList.FormattingEnabled = True
        Me.themeList.IntegralHeight = False
        Me.themeList.MultiColumn = True
        Me.themeList.Location = New System.Drawing.Point(12, 56)
        Me.themeList.Name = "themeList"
        Me.themeList.Size = New System.Drawing.Size(400, 490)
        Me.themeList.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.themeList, "Check the themes this song belongs to")
        '
        'cmdAdd2Theme
        '
        Me.cmdAdd2Theme.Location = New System.Drawing.Point(420, 56)
        Me.cmdAdd2Theme.Name = "cmdAdd2Theme"
        Me.cmdAdd2Theme.Size = New System.Drawing.Size(200, 30)
        Me.cmdAdd2Theme.TabIndex = 3
        Me.cmdAdd2Theme.Text = "Add to Themes"
        Me.cmdAdd2Theme.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdAdd2Theme, "Save the song under every checked theme")
        '
        'cmdUncheck
        '
        Me.cmdUncheck.Location = New System.Drawing.Point(420, 92)
        Me.cmdUncheck.Name = "cmdUncheck"
        Me.cmdUncheck.Size = New System.Drawing.Size(200, 30)
        Me.cmdUncheck.TabIndex = 4
        Me.cmdUncheck.Text = "Uncheck All"
        Me.cmdUncheck.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdUncheck, "Clear every check in the theme list")
        '
        'cmdRemoveFromTheme
        '
        Me.cmdRemoveFromTheme.Location = New System.Drawing.Point(420, 128)
        Me.cmdRemoveFromTheme.Name = "cmdRemoveFromTheme"
        Me.cmdRemoveFromTheme.Size = New System.Drawing.Size(200, 30)
        Me.cmdRemoveFromTheme.TabIndex = 5
        Me.cmdRemoveFromTheme.Text = "Remove From Theme"
        Me.cmdRemoveFromTheme.UseVisualStyleBackColor = True
        Me.cmdRemoveFromTheme.Visible = False
        '
        'btnAddCat
        '
        Me.btnAddCat.Location = New System.Drawing.Point(420, 164)
        Me.btnAddCat.Name = "btnAddCat"
        Me.btnAddCat.Size = New System.Drawing.Size(200, 30)
        Me.btnAddCat.TabIndex = 6
        Me.btnAddCat.Text = "Add Category"
        Me.btnAddCat.UseVisualStyleBackColor = True
        Me.btnAddCat.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Location = New System.Drawing.Point(420, 200)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(200, 200)
        Me.ListBox1.TabIndex = 7
        Me.ListBox1.Visible = False
        '
        'cmdHideGB3
        '
        Me.cmdHideGB3.Location = New System.Drawing.Point(420, 516)
        Me.cmdHideGB3.Name = "cmdHideGB3"
        Me.cmdHideGB3.Size = New System.Drawing.Size(200, 30)
        Me.cmdHideGB3.TabIndex = 8
        Me.cmdHideGB3.Text = "Close"
        Me.cmdHideGB3.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdHideGB3, "Close the theme panel")
        '
        'searchPanel
        '
        Me.searchPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.searchPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.searchPanel.BackColor = System.Drawing.SystemColors.Control
        Me.searchPanel.Controls.Add(Me.txtSearch)
        Me.searchPanel.Controls.Add(Me.btnSearch)
        Me.searchPanel.Controls.Add(Me.btnSrch)
        Me.searchPanel.Controls.Add(Me.btnHide)
        Me.searchPanel.Controls.Add(Me.lblSongsCounted)
        Me.searchPanel.Controls.Add(Me.cmdTextThemeSearch)
        Me.searchPanel.Location = New System.Drawing.Point(8, 148)
        Me.searchPanel.Name = "searchPanel"
        Me.searchPanel.Size = New System.Drawing.Size(568, 68)
        Me.searchPanel.TabIndex = 2
        Me.searchPanel.Visible = False
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(4, 6)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(300, 20)
        Me.txtSearch.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSearch, "Words to find in the song lyrics; press Enter to search")
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(310, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 26)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.btnSearch, "Find the songs whose lyrics hold these words")
        '
        'btnSrch
        '
        Me.btnSrch.Location = New System.Drawing.Point(394, 3)
        Me.btnSrch.Name = "btnSrch"
        Me.btnSrch.Size = New System.Drawing.Size(70, 26)
        Me.btnSrch.TabIndex = 2
        Me.btnSrch.Text = "Clear"
        Me.btnSrch.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.btnSrch, "Clear the search text")
        '
        'btnHide
        '
        Me.btnHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHide.Location = New System.Drawing.Point(482, 3)
        Me.btnHide.Name = "btnHide"
        Me.btnHide.Size = New System.Drawing.Size(80, 26)
        Me.btnHide.TabIndex = 3
        Me.btnHide.Text = "Close"
        Me.btnHide.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.btnHide, "Close the lyric search")
        '
        'lblSongsCounted
        '
        Me.lblSongsCounted.AutoSize = True
        Me.lblSongsCounted.Location = New System.Drawing.Point(200, 40)
        Me.lblSongsCounted.Name = "lblSongsCounted"
        Me.lblSongsCounted.Size = New System.Drawing.Size(13, 13)
        Me.lblSongsCounted.TabIndex = 4
        Me.lblSongsCounted.Text = ""
        '
        'wordPanel
        '
        Me.wordPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wordPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wordPanel.BackColor = System.Drawing.SystemColors.Control
        Me.wordPanel.Controls.Add(Me.themeComboBox)
        Me.wordPanel.Controls.Add(Me.cmdWordSearch)
        Me.wordPanel.Controls.Add(Me.Button4)
        Me.wordPanel.Controls.Add(Me.Label7)
        Me.wordPanel.Controls.Add(Me.cmdIndexSingle)
        Me.wordPanel.Controls.Add(Me.cmdIndexAll)
        Me.wordPanel.Controls.Add(Me.Button10)
        Me.wordPanel.Location = New System.Drawing.Point(8, 148)
        Me.wordPanel.Name = "wordPanel"
        Me.wordPanel.Size = New System.Drawing.Size(568, 68)
        Me.wordPanel.TabIndex = 3
        Me.wordPanel.Visible = False
        '
        'themeComboBox
        '
        Me.themeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.themeComboBox.FormattingEnabled = True
        Me.themeComboBox.MaxDropDownItems = 20
        Me.themeComboBox.Location = New System.Drawing.Point(4, 5)
        Me.themeComboBox.Name = "themeComboBox"
        Me.themeComboBox.Size = New System.Drawing.Size(200, 21)
        Me.themeComboBox.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.themeComboBox, "Choose a theme to list its songs")
        '
        'cmdWordSearch
        '
        Me.cmdWordSearch.Location = New System.Drawing.Point(210, 3)
        Me.cmdWordSearch.Name = "cmdWordSearch"
        Me.cmdWordSearch.Size = New System.Drawing.Size(90, 26)
        Me.cmdWordSearch.TabIndex = 1
        Me.cmdWordSearch.Text = "Find Songs"
        Me.cmdWordSearch.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdWordSearch, "List the songs indexed under this theme")
        '
        'cmdTextThemeSearch
        '
        Me.cmdTextThemeSearch.Location = New System.Drawing.Point(4, 36)
        Me.cmdTextThemeSearch.Name = "cmdTextThemeSearch"
        Me.cmdTextThemeSearch.Size = New System.Drawing.Size(130, 26)
        Me.cmdTextThemeSearch.TabIndex = 5
        Me.cmdTextThemeSearch.Text = "Theme From Text"
        Me.cmdTextThemeSearch.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdTextThemeSearch, "Make a theme from the lyric search text and index the songs that hold it")
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(482, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 26)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button4, "Close the theme search")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = ""
        Me.Label7.Visible = False
        '
        'cmdIndexSingle
        '
        Me.cmdIndexSingle.Location = New System.Drawing.Point(210, 35)
        Me.cmdIndexSingle.Name = "cmdIndexSingle"
        Me.cmdIndexSingle.Size = New System.Drawing.Size(90, 26)
        Me.cmdIndexSingle.TabIndex = 5
        Me.cmdIndexSingle.Text = "Index Song"
        Me.cmdIndexSingle.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdIndexSingle, "Index this theme against the selected song")
        '
        'cmdIndexAll
        '
        Me.cmdIndexAll.Location = New System.Drawing.Point(304, 35)
        Me.cmdIndexAll.Name = "cmdIndexAll"
        Me.cmdIndexAll.Size = New System.Drawing.Size(100, 26)
        Me.cmdIndexAll.TabIndex = 6
        Me.cmdIndexAll.Text = "Index All Songs"
        Me.cmdIndexAll.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdIndexAll, "Index this theme against every song")
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(408, 35)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(146, 26)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Index All Themes"
        Me.Button10.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button10, "Index every theme against the song lyrics")
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCompare)
        Me.Panel2.Controls.Add(Me.btnUpdateLyrics)
        Me.Panel2.Controls.Add(Me.btnLyrics)
        Me.Panel2.Controls.Add(Me.txtReplace)
        Me.Panel2.Location = New System.Drawing.Point(8, 258)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(568, 34)
        Me.Panel2.TabIndex = 4
        Me.Panel2.Visible = False
        '
        'cmdCompare
        '
        Me.cmdCompare.Location = New System.Drawing.Point(0, 3)
        Me.cmdCompare.Name = "cmdCompare"
        Me.cmdCompare.Size = New System.Drawing.Size(110, 28)
        Me.cmdCompare.TabIndex = 0
        Me.cmdCompare.Text = "Extract Lyrics"
        Me.cmdCompare.UseVisualStyleBackColor = True
        Me.cmdCompare.Visible = False
        Me.ToolTip1.SetToolTip(Me.cmdCompare, "Read the selected song's lyrics from its slides")
        '
        'btnUpdateLyrics
        '
        Me.btnUpdateLyrics.Location = New System.Drawing.Point(114, 3)
        Me.btnUpdateLyrics.Name = "btnUpdateLyrics"
        Me.btnUpdateLyrics.Size = New System.Drawing.Size(100, 28)
        Me.btnUpdateLyrics.TabIndex = 1
        Me.btnUpdateLyrics.Text = "Save Lyrics"
        Me.btnUpdateLyrics.UseVisualStyleBackColor = True
        Me.btnUpdateLyrics.Visible = False
        Me.ToolTip1.SetToolTip(Me.btnUpdateLyrics, "Save the lyrics below to the song's index")
        '
        'btnLyrics
        '
        Me.btnLyrics.Location = New System.Drawing.Point(218, 3)
        Me.btnLyrics.Name = "btnLyrics"
        Me.btnLyrics.Size = New System.Drawing.Size(100, 28)
        Me.btnLyrics.TabIndex = 2
        Me.btnLyrics.Text = "Show Lyrics"
        Me.btnLyrics.UseVisualStyleBackColor = True
        Me.btnLyrics.Visible = False
        '
        'txtReplace
        '
        Me.txtReplace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReplace.Location = New System.Drawing.Point(324, 7)
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.Size = New System.Drawing.Size(240, 20)
        Me.txtReplace.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtReplace, "Text removed from the lyrics")
        '
        'btnSubscribe
        '
        Me.btnSubscribe.Location = New System.Drawing.Point(560, 1)
        Me.btnSubscribe.Name = "btnSubscribe"
        Me.btnSubscribe.Size = New System.Drawing.Size(90, 22)
        Me.btnSubscribe.TabIndex = 5
        Me.btnSubscribe.Text = "Subscribe"
        Me.btnSubscribe.UseVisualStyleBackColor = True
        Me.btnSubscribe.Visible = False
        Me.ToolTip1.SetToolTip(Me.btnSubscribe, "Enter a license key or buy a license")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Gold
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Location = New System.Drawing.Point(656, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.Visible = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "A newer version is available: click to update")
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.lblPBkey)
        Me.Panel3.Controls.Add(Me.PBKey)
        Me.Panel3.Controls.Add(Me.SlideBox)
        Me.Panel3.Controls.Add(Me.GBDate)
        Me.Panel3.Controls.Add(Me.GB4Show)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.selectedSongs)
        Me.Panel3.Controls.Add(Me.cmdUp)
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.songUse)
        Me.Panel3.Location = New System.Drawing.Point(584, 28)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(424, 667)
        Me.Panel3.TabIndex = 7
        '
        'lblPBkey
        '
        Me.lblPBkey.BackColor = System.Drawing.Color.LightYellow
        Me.lblPBkey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPBkey.Location = New System.Drawing.Point(0, 122)
        Me.lblPBkey.Name = "lblPBkey"
        Me.lblPBkey.Size = New System.Drawing.Size(424, 20)
        Me.lblPBkey.TabIndex = 0
        Me.lblPBkey.Text = "Click here to close the key preview"
        Me.lblPBkey.Visible = False
        '
        'PBKey
        '
        Me.PBKey.BackColor = System.Drawing.Color.White
        Me.PBKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBKey.TabStop = False
        Me.PBKey.Location = New System.Drawing.Point(0, 142)
        Me.PBKey.Name = "PBKey"
        Me.PBKey.Size = New System.Drawing.Size(424, 318)
        Me.PBKey.TabIndex = 1
        Me.PBKey.Visible = False
        Me.ToolTip1.SetToolTip(Me.PBKey, "Click to fit the slide to the box")
        '
        'SlideBox
        '
        Me.SlideBox.BackColor = System.Drawing.SystemColors.Control
        Me.SlideBox.Controls.Add(Me.cmdBack)
        Me.SlideBox.Controls.Add(Me.cmdFwd)
        Me.SlideBox.Controls.Add(Me.cmdClsPrev)
        Me.SlideBox.Location = New System.Drawing.Point(0, 460)
        Me.SlideBox.Name = "SlideBox"
        Me.SlideBox.Size = New System.Drawing.Size(424, 44)
        Me.SlideBox.TabIndex = 2
        Me.SlideBox.Visible = False
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(8, 12)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(80, 26)
        Me.cmdBack.TabIndex = 0
        Me.cmdBack.Text = "< Back"
        Me.cmdBack.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdBack, "Previous slide")
        '
        'cmdFwd
        '
        Me.cmdFwd.Location = New System.Drawing.Point(94, 12)
        Me.cmdFwd.Name = "cmdFwd"
        Me.cmdFwd.Size = New System.Drawing.Size(80, 26)
        Me.cmdFwd.TabIndex = 1
        Me.cmdFwd.Text = "Next >"
        Me.cmdFwd.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdFwd, "Next slide")
        '
        'cmdClsPrev
        '
        Me.cmdClsPrev.Location = New System.Drawing.Point(300, 12)
        Me.cmdClsPrev.Name = "cmdClsPrev"
        Me.cmdClsPrev.Size = New System.Drawing.Size(116, 26)
        Me.cmdClsPrev.TabIndex = 2
        Me.cmdClsPrev.Text = "Close Preview"
        Me.cmdClsPrev.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdClsPrev, "Close the slide preview")
        '
        'GBDate
        '
        Me.GBDate.BackColor = System.Drawing.SystemColors.Control
        Me.GBDate.Controls.Add(Me.DTPChange)
        Me.GBDate.Controls.Add(Me.GroupBox3)
        Me.GBDate.Controls.Add(Me.cmdChangeDate)
        Me.GBDate.Controls.Add(Me.cmdLeave)
        Me.GBDate.Location = New System.Drawing.Point(0, 122)
        Me.GBDate.Name = "GBDate"
        Me.GBDate.Size = New System.Drawing.Size(424, 110)
        Me.GBDate.TabIndex = 3
        Me.GBDate.Text = "Change Service Date"
        Me.GBDate.Visible = False
        '
        'DTPChange
        '
        Me.DTPChange.Location = New System.Drawing.Point(10, 26)
        Me.DTPChange.Name = "DTPChange"
        Me.DTPChange.Size = New System.Drawing.Size(220, 20)
        Me.DTPChange.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.DTPChange, "The plan's new date")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RBAM2)
        Me.GroupBox3.Controls.Add(Me.RBPM2)
        Me.GroupBox3.Location = New System.Drawing.Point(240, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(176, 40)
        Me.GroupBox3.TabIndex = 1
        '
        'RBAM2
        '
        Me.RBAM2.AutoSize = True
        Me.RBAM2.Checked = True
        Me.RBAM2.TabStop = True
        Me.RBAM2.UseVisualStyleBackColor = True
        Me.RBAM2.Location = New System.Drawing.Point(10, 15)
        Me.RBAM2.Name = "RBAM2"
        Me.RBAM2.Size = New System.Drawing.Size(36, 17)
        Me.RBAM2.TabIndex = 0
        Me.RBAM2.Text = "AM"
        '
        'RBPM2
        '
        Me.RBPM2.AutoSize = True
        Me.RBPM2.UseVisualStyleBackColor = True
        Me.RBPM2.Location = New System.Drawing.Point(80, 15)
        Me.RBPM2.Name = "RBPM2"
        Me.RBPM2.Size = New System.Drawing.Size(36, 17)
        Me.RBPM2.TabIndex = 1
        Me.RBPM2.Text = "PM"
        '
        'cmdChangeDate
        '
        Me.cmdChangeDate.Location = New System.Drawing.Point(10, 66)
        Me.cmdChangeDate.Name = "cmdChangeDate"
        Me.cmdChangeDate.Size = New System.Drawing.Size(120, 30)
        Me.cmdChangeDate.TabIndex = 2
        Me.cmdChangeDate.Text = "Change Date"
        Me.cmdChangeDate.UseVisualStyleBackColor = True
        '
        'cmdLeave
        '
        Me.cmdLeave.Location = New System.Drawing.Point(136, 66)
        Me.cmdLeave.Name = "cmdLeave"
        Me.cmdLeave.Size = New System.Drawing.Size(90, 30)
        Me.cmdLeave.TabIndex = 3
        Me.cmdLeave.Text = "Cancel"
        Me.cmdLeave.UseVisualStyleBackColor = True
        '
        'GB4Show
        '
        Me.GB4Show.BackColor = System.Drawing.SystemColors.Control
        Me.GB4Show.Controls.Add(Me.cmdSaved)
        Me.GB4Show.Controls.Add(Me.cmdThis)
        Me.GB4Show.Controls.Add(Me.cmdHx)
        Me.GB4Show.Controls.Add(Me.cmdShowBack)
        Me.GB4Show.Controls.Add(Me.Label9)
        Me.GB4Show.Controls.Add(Me.lblToday)
        Me.GB4Show.Controls.Add(Me.Label10)
        Me.GB4Show.Controls.Add(Me.Label11)
        Me.GB4Show.Controls.Add(Me.DTPShow)
        Me.GB4Show.Controls.Add(Me.chkBoxVerses)
        Me.GB4Show.Location = New System.Drawing.Point(0, 122)
        Me.GB4Show.Name = "GB4Show"
        Me.GB4Show.Size = New System.Drawing.Size(424, 150)
        Me.GB4Show.TabIndex = 4
        Me.GB4Show.Text = "Projector"
        Me.GB4Show.Visible = False
        '
        'cmdSaved
        '
        Me.cmdSaved.Location = New System.Drawing.Point(10, 22)
        Me.cmdSaved.Name = "cmdSaved"
        Me.cmdSaved.Size = New System.Drawing.Size(96, 40)
        Me.cmdSaved.TabIndex = 0
        Me.cmdSaved.Text = "Saved Show"
        Me.cmdSaved.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdSaved, "Open a saved presentation")
        '
        'cmdThis
        '
        Me.cmdThis.Location = New System.Drawing.Point(112, 22)
        Me.cmdThis.Name = "cmdThis"
        Me.cmdThis.Size = New System.Drawing.Size(96, 40)
        Me.cmdThis.TabIndex = 1
        Me.cmdThis.Text = "Today"
        Me.cmdThis.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdThis, "Show the current presentation")
        '
        'cmdHx
        '
        Me.cmdHx.Location = New System.Drawing.Point(214, 22)
        Me.cmdHx.Name = "cmdHx"
        Me.cmdHx.Size = New System.Drawing.Size(96, 40)
        Me.cmdHx.TabIndex = 2
        Me.cmdHx.Text = "Past Date"
        Me.cmdHx.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdHx, "Show the songs used on the past date below")
        '
        'cmdShowBack
        '
        Me.cmdShowBack.Location = New System.Drawing.Point(318, 22)
        Me.cmdShowBack.Name = "cmdShowBack"
        Me.cmdShowBack.Size = New System.Drawing.Size(96, 40)
        Me.cmdShowBack.TabIndex = 3
        Me.cmdShowBack.Text = "Close"
        Me.cmdShowBack.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdShowBack, "Close this panel")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "A saved file"
        '
        'lblToday
        '
        Me.lblToday.AutoSize = True
        Me.lblToday.Location = New System.Drawing.Point(112, 66)
        Me.lblToday.Name = "lblToday"
        Me.lblToday.Size = New System.Drawing.Size(90, 13)
        Me.lblToday.TabIndex = 5
        Me.lblToday.Text = "Today's plan"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(214, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "The date below"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Past date:"
        '
        'DTPShow
        '
        Me.DTPShow.Location = New System.Drawing.Point(80, 90)
        Me.DTPShow.Name = "DTPShow"
        Me.DTPShow.Size = New System.Drawing.Size(230, 20)
        Me.DTPShow.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.DTPShow, "Choose a past service date")
        '
        'chkBoxVerses
        '
        Me.chkBoxVerses.AutoSize = True
        Me.chkBoxVerses.UseVisualStyleBackColor = True
        Me.chkBoxVerses.Location = New System.Drawing.Point(10, 120)
        Me.chkBoxVerses.Name = "chkBoxVerses"
        Me.chkBoxVerses.Size = New System.Drawing.Size(176, 17)
        Me.chkBoxVerses.TabIndex = 9
        Me.chkBoxVerses.Text = "Only the marked verses"
        Me.ToolTip1.SetToolTip(Me.chkBoxVerses, "Build today's show from the verses marked in the verse panel")
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.songLbl)
        Me.Panel1.Controls.Add(Me.cmdHide)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.chk1)
        Me.Panel1.Controls.Add(Me.chk2)
        Me.Panel1.Controls.Add(Me.chk3)
        Me.Panel1.Controls.Add(Me.chk4)
        Me.Panel1.Controls.Add(Me.chk5)
        Me.Panel1.Controls.Add(Me.chk6)
        Me.Panel1.Controls.Add(Me.chk7)
        Me.Panel1.Controls.Add(Me.chk8)
        Me.Panel1.Controls.Add(Me.chk9)
        Me.Panel1.Controls.Add(Me.chk10)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.cmdMarked)
        Me.Panel1.Controls.Add(Me.cmdUpdate)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Location = New System.Drawing.Point(0, 344)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(424, 323)
        Me.Panel1.TabIndex = 5
        Me.Panel1.Visible = False
        '
        'songLbl
        '
        Me.songLbl.AutoSize = True
        Me.songLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.songLbl.Location = New System.Drawing.Point(8, 8)
        Me.songLbl.Name = "songLbl"
        Me.songLbl.Size = New System.Drawing.Size(14, 15)
        Me.songLbl.TabIndex = 0
        Me.songLbl.Text = ""
        '
        'cmdHide
        '
        Me.cmdHide.Location = New System.Drawing.Point(328, 4)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(86, 26)
        Me.cmdHide.TabIndex = 1
        Me.cmdHide.Text = "Close"
        Me.cmdHide.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdHide, "Close the verse panel")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Verses to show:"
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.UseVisualStyleBackColor = True
        Me.chk1.Location = New System.Drawing.Point(12, 56)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(71, 17)
        Me.chk1.TabIndex = 3
        Me.chk1.Text = "Verse 1"
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.UseVisualStyleBackColor = True
        Me.chk2.Location = New System.Drawing.Point(12, 82)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(71, 17)
        Me.chk2.TabIndex = 4
        Me.chk2.Text = "Verse 2"
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.UseVisualStyleBackColor = True
        Me.chk3.Location = New System.Drawing.Point(12, 108)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(71, 17)
        Me.chk3.TabIndex = 5
        Me.chk3.Text = "Verse 3"
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.UseVisualStyleBackColor = True
        Me.chk4.Location = New System.Drawing.Point(12, 134)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(71, 17)
        Me.chk4.TabIndex = 6
        Me.chk4.Text = "Verse 4"
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.UseVisualStyleBackColor = True
        Me.chk5.Location = New System.Drawing.Point(12, 160)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(71, 17)
        Me.chk5.TabIndex = 7
        Me.chk5.Text = "Verse 5"
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.UseVisualStyleBackColor = True
        Me.chk6.Location = New System.Drawing.Point(112, 56)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(71, 17)
        Me.chk6.TabIndex = 8
        Me.chk6.Text = "Verse 6"
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.UseVisualStyleBackColor = True
        Me.chk7.Location = New System.Drawing.Point(112, 82)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(71, 17)
        Me.chk7.TabIndex = 9
        Me.chk7.Text = "Verse 7"
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.UseVisualStyleBackColor = True
        Me.chk8.Location = New System.Drawing.Point(112, 108)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(71, 17)
        Me.chk8.TabIndex = 10
        Me.chk8.Text = "Verse 8"
        '
        'chk9
        '
        Me.chk9.AutoSize = True
        Me.chk9.UseVisualStyleBackColor = True
        Me.chk9.Location = New System.Drawing.Point(112, 134)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(71, 17)
        Me.chk9.TabIndex = 11
        Me.chk9.Text = "Verse 9"
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.UseVisualStyleBackColor = True
        Me.chk10.Location = New System.Drawing.Point(112, 160)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(78, 17)
        Me.chk10.TabIndex = 12
        Me.chk10.Text = "Verse 10"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(220, 56)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(194, 28)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "All Verses"
        Me.Button3.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button3, "Check every verse")
        '
        'cmdMarked
        '
        Me.cmdMarked.Location = New System.Drawing.Point(220, 90)
        Me.cmdMarked.Name = "cmdMarked"
        Me.cmdMarked.Size = New System.Drawing.Size(194, 28)
        Me.cmdMarked.TabIndex = 14
        Me.cmdMarked.Text = "Show Marked Verses"
        Me.cmdMarked.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdMarked, "Build the show from the checked verses")
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(220, 124)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(194, 28)
        Me.cmdUpdate.TabIndex = 15
        Me.cmdUpdate.Text = "Show First && Last Verses"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(220, 158)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(194, 28)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(220, 270)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(194, 28)
        Me.Button7.TabIndex = 17
        Me.Button7.Text = "Reset All Songs' Verses"
        Me.Button7.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button7, "Set verses 1 to 4 on and 5 to 10 off for every song")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.DTP1)
        Me.GroupBox1.Controls.Add(Me.RBAM)
        Me.GroupBox1.Controls.Add(Me.RBPM)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.cmdSave)
        Me.GroupBox1.Controls.Add(Me.cmdRecycle)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 118)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.Text = "Service"
        '
        'DTP1
        '
        Me.DTP1.Location = New System.Drawing.Point(10, 22)
        Me.DTP1.Name = "DTP1"
        Me.DTP1.Size = New System.Drawing.Size(220, 20)
        Me.DTP1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.DTP1, "Service date: a past date shows its plan")
        '
        'RBAM
        '
        Me.RBAM.AutoSize = True
        Me.RBAM.Checked = True
        Me.RBAM.TabStop = True
        Me.RBAM.UseVisualStyleBackColor = True
        Me.RBAM.Location = New System.Drawing.Point(246, 22)
        Me.RBAM.Name = "RBAM"
        Me.RBAM.Size = New System.Drawing.Size(36, 17)
        Me.RBAM.TabIndex = 1
        Me.RBAM.Text = "AM"
        '
        'RBPM
        '
        Me.RBPM.AutoSize = True
        Me.RBPM.UseVisualStyleBackColor = True
        Me.RBPM.Location = New System.Drawing.Point(316, 22)
        Me.RBPM.Name = "RBPM"
        Me.RBPM.Size = New System.Drawing.Size(36, 17)
        Me.RBPM.TabIndex = 2
        Me.RBPM.Text = "PM"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "User:"
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(52, 51)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(178, 26)
        Me.ComboBox2.TabIndex = 4
        Me.ComboBox2.Text = "Choose User"
        Me.ToolTip1.SetToolTip(Me.ComboBox2, "Who is planning this service")
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(240, 50)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 28)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "Save Plan"
        Me.cmdSave.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save the plan for this date, service and user")
        '
        'cmdRecycle
        '
        Me.cmdRecycle.Location = New System.Drawing.Point(330, 50)
        Me.cmdRecycle.Name = "cmdRecycle"
        Me.cmdRecycle.Size = New System.Drawing.Size(86, 28)
        Me.cmdRecycle.TabIndex = 6
        Me.cmdRecycle.Text = "Recycle"
        Me.cmdRecycle.UseVisualStyleBackColor = True
        Me.cmdRecycle.Visible = False
        Me.ToolTip1.SetToolTip(Me.cmdRecycle, "Use this past plan's songs again")
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(240, 82)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(176, 28)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "Back to Working Plan"
        Me.Button6.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button6, "Return to the plan you were working on")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Presentation Songs"
        '
        'selectedSongs
        '
        Me.selectedSongs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectedSongs.FormattingEnabled = True
        Me.selectedSongs.IntegralHeight = False
        Me.selectedSongs.Location = New System.Drawing.Point(0, 144)
        Me.selectedSongs.Name = "selectedSongs"
        Me.selectedSongs.Size = New System.Drawing.Size(330, 196)
        Me.selectedSongs.TabIndex = 8
        '
        'cmdUp
        '
        Me.cmdUp.Location = New System.Drawing.Point(336, 144)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(88, 28)
        Me.cmdUp.TabIndex = 9
        Me.cmdUp.Text = "Move Up"
        Me.cmdUp.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdUp, "Move the chosen song up the plan")
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(336, 176)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(88, 28)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Move Down"
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 348)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Song Use History"
        '
        'songUse
        '
        Me.songUse.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.songUse.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.songUse.ColumnWidth = 150
        Me.songUse.FormattingEnabled = True
        Me.songUse.IntegralHeight = False
        Me.songUse.MultiColumn = True
        Me.songUse.Location = New System.Drawing.Point(0, 366)
        Me.songUse.Name = "songUse"
        Me.songUse.Size = New System.Drawing.Size(424, 301)
        Me.songUse.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.songUse, "Dates this song was used; choose one to see that plan")
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button11)
        Me.GroupBox2.Controls.Add(Me.lblnumVerses)
        Me.GroupBox2.Controls.Add(Me.cmdSelected)
        Me.GroupBox2.Controls.Add(Me.cmdPreview)
        Me.GroupBox2.Controls.Add(Me.cmdFull)
        Me.GroupBox2.Controls.Add(Me.cmdKeySig)
        Me.GroupBox2.Controls.Add(Me.cmdPlay)
        Me.GroupBox2.Controls.Add(Me.cmdYouTube)
        Me.GroupBox2.Controls.Add(Me.cmdFirstLine)
        Me.GroupBox2.Controls.Add(Me.cmdNumber)
        Me.GroupBox2.Controls.Add(Me.txtNumber)
        Me.GroupBox2.Controls.Add(Me.chkBoxNumber)
        Me.GroupBox2.Controls.Add(Me.keyBox)
        Me.GroupBox2.Controls.Add(Me.btnSearch2)
        Me.GroupBox2.Controls.Add(Me.btnThemSearch)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(568, 190)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.Text = "Songs"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Song title:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.MaxDropDownItems = 25
        Me.ComboBox1.Location = New System.Drawing.Point(10, 37)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(402, 26)
        Me.ComboBox1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ComboBox1, "Choose a song; Enter or Right adds it to the plan, Left removes it")
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(420, 35)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 28)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "A-Z"
        Me.Button5.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button5, "Sort the song list")
        '
        'Button11
        '
        Me.Button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button11.Location = New System.Drawing.Point(484, 35)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(76, 28)
        Me.Button11.TabIndex = 3
        Me.Button11.Text = "All Songs"
        Me.Button11.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button11, "List every song again")
        '
        'lblnumVerses
        '
        Me.lblnumVerses.AutoSize = True
        Me.lblnumVerses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnumVerses.Location = New System.Drawing.Point(10, 68)
        Me.lblnumVerses.Name = "lblnumVerses"
        Me.lblnumVerses.Size = New System.Drawing.Size(14, 15)
        Me.lblnumVerses.TabIndex = 4
        Me.lblnumVerses.Text = ""
        '
        'cmdSelected
        '
        Me.cmdSelected.Location = New System.Drawing.Point(10, 88)
        Me.cmdSelected.Name = "cmdSelected"
        Me.cmdSelected.Size = New System.Drawing.Size(76, 28)
        Me.cmdSelected.TabIndex = 5
        Me.cmdSelected.Text = "Open"
        Me.cmdSelected.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdSelected, "Open the song's slides")
        '
        'cmdPreview
        '
        Me.cmdPreview.Location = New System.Drawing.Point(90, 88)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(76, 28)
        Me.cmdPreview.TabIndex = 6
        Me.cmdPreview.Text = "Preview"
        Me.cmdPreview.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdPreview, "Preview the song as a slide show")
        '
        'cmdFull
        '
        Me.cmdFull.Location = New System.Drawing.Point(170, 88)
        Me.cmdFull.Name = "cmdFull"
        Me.cmdFull.Size = New System.Drawing.Size(76, 28)
        Me.cmdFull.TabIndex = 7
        Me.cmdFull.Text = "Full Song"
        Me.cmdFull.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdFull, "Open the full version of the song")
        '
        'cmdKeySig
        '
        Me.cmdKeySig.Location = New System.Drawing.Point(250, 88)
        Me.cmdKeySig.Name = "cmdKeySig"
        Me.cmdKeySig.Size = New System.Drawing.Size(76, 28)
        Me.cmdKeySig.TabIndex = 8
        Me.cmdKeySig.Text = "Key"
        Me.cmdKeySig.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdKeySig, "Preview the song's key and starting note")
        '
        'cmdPlay
        '
        Me.cmdPlay.Location = New System.Drawing.Point(330, 88)
        Me.cmdPlay.Name = "cmdPlay"
        Me.cmdPlay.Size = New System.Drawing.Size(76, 28)
        Me.cmdPlay.TabIndex = 9
        Me.cmdPlay.Text = "Play"
        Me.cmdPlay.UseVisualStyleBackColor = True
        Me.cmdPlay.Visible = False
        Me.ToolTip1.SetToolTip(Me.cmdPlay, "Play the song's stored link")
        '
        'cmdYouTube
        '
        Me.cmdYouTube.Location = New System.Drawing.Point(330, 88)
        Me.cmdYouTube.Name = "cmdYouTube"
        Me.cmdYouTube.Size = New System.Drawing.Size(76, 28)
        Me.cmdYouTube.TabIndex = 10
        Me.cmdYouTube.Text = "YouTube"
        Me.cmdYouTube.UseVisualStyleBackColor = True
        Me.cmdYouTube.Visible = False
        Me.ToolTip1.SetToolTip(Me.cmdYouTube, "Search the web for this song")
        '
        'cmdFirstLine
        '
        Me.cmdFirstLine.Location = New System.Drawing.Point(410, 88)
        Me.cmdFirstLine.Name = "cmdFirstLine"
        Me.cmdFirstLine.Size = New System.Drawing.Size(76, 28)
        Me.cmdFirstLine.TabIndex = 11
        Me.cmdFirstLine.Text = "First Line"
        Me.cmdFirstLine.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdFirstLine, "Edit the song's first line")
        '
        'cmdNumber
        '
        Me.cmdNumber.Location = New System.Drawing.Point(490, 88)
        Me.cmdNumber.Name = "cmdNumber"
        Me.cmdNumber.Size = New System.Drawing.Size(76, 28)
        Me.cmdNumber.TabIndex = 12
        Me.cmdNumber.Text = "Number"
        Me.cmdNumber.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdNumber, "Edit the song's number")
        '
        'txtNumber
        '
        Me.txtNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber.Location = New System.Drawing.Point(10, 123)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(60, 26)
        Me.txtNumber.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtNumber, "Type a song number to find the song")
        '
        'chkBoxNumber
        '
        Me.chkBoxNumber.AutoSize = True
        Me.chkBoxNumber.UseVisualStyleBackColor = True
        Me.chkBoxNumber.Location = New System.Drawing.Point(76, 127)
        Me.chkBoxNumber.Name = "chkBoxNumber"
        Me.chkBoxNumber.Size = New System.Drawing.Size(78, 17)
        Me.chkBoxNumber.TabIndex = 14
        Me.chkBoxNumber.Text = "Save no."
        Me.ToolTip1.SetToolTip(Me.chkBoxNumber, "Check, type the number, then choose the next song: the number is saved for this one")
        '
        'keyBox
        '
        Me.keyBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.keyBox.FormattingEnabled = True
        'The text is set while the list is still empty, so no item is selected: selecting one raises
        'SelectedIndexChanged, whose handler reloads the song list through Button5.
        Me.keyBox.Text = "Key"
        Me.keyBox.Items.AddRange(New Object() {"Key", "A", "Bb", "B", "C", "Db", "D", "Eb", "E", "F", "F#", "G", "Ab"})
        Me.keyBox.MaxDropDownItems = 13
        Me.keyBox.Location = New System.Drawing.Point(166, 123)
        Me.keyBox.Name = "keyBox"
        Me.keyBox.Size = New System.Drawing.Size(70, 26)
        Me.keyBox.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.keyBox, "List the songs in a key")
        '
        'btnSearch2
        '
        Me.btnSearch2.Location = New System.Drawing.Point(246, 122)
        Me.btnSearch2.Name = "btnSearch2"
        Me.btnSearch2.Size = New System.Drawing.Size(110, 28)
        Me.btnSearch2.TabIndex = 16
        Me.btnSearch2.Text = "Theme Search"
        Me.btnSearch2.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.btnSearch2, "Find songs by theme")
        '
        'btnThemSearch
        '
        Me.btnThemSearch.Location = New System.Drawing.Point(362, 122)
        Me.btnThemSearch.Name = "btnThemSearch"
        Me.btnThemSearch.Size = New System.Drawing.Size(110, 28)
        Me.btnThemSearch.TabIndex = 17
        Me.btnThemSearch.Text = "Lyric Search"
        Me.btnThemSearch.UseVisualStyleBackColor = True
        Me.btnThemSearch.Visible = False
        Me.ToolTip1.SetToolTip(Me.btnThemSearch, "Find songs by the words of their lyrics")
        '
        'panelMid
        '
        Me.panelMid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMid.BackColor = System.Drawing.SystemColors.Control
        Me.panelMid.Controls.Add(Me.Button8)
        Me.panelMid.Controls.Add(Me.Button9)
        Me.panelMid.Controls.Add(Me.cmdClear)
        Me.panelMid.Controls.Add(Me.cmdCopy)
        Me.panelMid.Controls.Add(Me.Button1)
        Me.panelMid.Location = New System.Drawing.Point(8, 222)
        Me.panelMid.Name = "panelMid"
        Me.panelMid.Size = New System.Drawing.Size(568, 34)
        Me.panelMid.TabIndex = 9
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(0, 2)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 30)
        Me.Button8.TabIndex = 0
        Me.Button8.Text = "Add to Plan"
        Me.Button8.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button8, "Add the chosen song to the plan (Enter or Right)")
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(126, 2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(130, 30)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "Remove from Plan"
        Me.Button9.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button9, "Remove the chosen song from the plan (Left or Ctrl+Z)")
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(262, 2)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(100, 30)
        Me.cmdClear.TabIndex = 2
        Me.cmdClear.Text = "Clear Plan"
        Me.cmdClear.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Start a new plan")
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(368, 2)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(100, 30)
        Me.cmdCopy.TabIndex = 3
        Me.cmdCopy.Text = "Copy Plan"
        Me.cmdCopy.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdCopy, "Copy the plan to the clipboard")
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(474, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 30)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 268)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Worship Plan"
        '
        'cmdChoose
        '
        Me.cmdChoose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChoose.Location = New System.Drawing.Point(456, 260)
        Me.cmdChoose.Name = "cmdChoose"
        Me.cmdChoose.Size = New System.Drawing.Size(120, 28)
        Me.cmdChoose.TabIndex = 11
        Me.cmdChoose.Text = "Choose Verses"
        Me.cmdChoose.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdChoose, "Mark the verses of the song chosen in Presentation Songs")
        '
        'RTB2
        '
        Me.RTB2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTB2.Location = New System.Drawing.Point(8, 294)
        Me.RTB2.Name = "RTB2"
        Me.RTB2.Size = New System.Drawing.Size(568, 401)
        Me.RTB2.TabIndex = 12
        Me.RTB2.Text = ""
        Me.RTB2.Visible = False
        Me.ToolTip1.SetToolTip(Me.RTB2, "Select text to remove it from the lyrics")
        '
        'RTB1
        '
        Me.RTB1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTB1.ContextMenuStrip = Me.CMS
        Me.RTB1.Location = New System.Drawing.Point(8, 294)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(568, 401)
        Me.RTB1.TabIndex = 13
        Me.RTB1.Text = ""
        '
        'cmdGenerate
        '
        Me.cmdGenerate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGenerate.Location = New System.Drawing.Point(8, 703)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(110, 30)
        Me.cmdGenerate.TabIndex = 14
        Me.cmdGenerate.Text = "Create Show"
        Me.cmdGenerate.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdGenerate, "Build the slide show from the presentation songs")
        '
        'cmdFirstLast
        '
        Me.cmdFirstLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFirstLast.Location = New System.Drawing.Point(124, 703)
        Me.cmdFirstLast.Name = "cmdFirstLast"
        Me.cmdFirstLast.Size = New System.Drawing.Size(130, 30)
        Me.cmdFirstLast.TabIndex = 15
        Me.cmdFirstLast.Text = "First && Last Verses"
        Me.cmdFirstLast.UseVisualStyleBackColor = True
        '
        'cmdProjector
        '
        Me.cmdProjector.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdProjector.Location = New System.Drawing.Point(260, 703)
        Me.cmdProjector.Name = "cmdProjector"
        Me.cmdProjector.Size = New System.Drawing.Size(100, 30)
        Me.cmdProjector.TabIndex = 16
        Me.cmdProjector.Text = "Projector"
        Me.cmdProjector.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdProjector, "Show a presentation on the projector")
        '
        'cmdBlank
        '
        Me.cmdBlank.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdBlank.Location = New System.Drawing.Point(366, 703)
        Me.cmdBlank.Name = "cmdBlank"
        Me.cmdBlank.Size = New System.Drawing.Size(110, 30)
        Me.cmdBlank.TabIndex = 17
        Me.cmdBlank.Text = "Blank Show"
        Me.cmdBlank.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdBlank, "Open the blank presentation")
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(920, 703)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(88, 30)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "Exit"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the program")
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(684, 2)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.Visible = False
        '
        'myHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.GB3)
        Me.Controls.Add(Me.searchPanel)
        Me.Controls.Add(Me.wordPanel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnSubscribe)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.panelMid)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdChoose)
        Me.Controls.Add(Me.RTB2)
        Me.Controls.Add(Me.RTB1)
        Me.Controls.Add(Me.cmdGenerate)
        Me.Controls.Add(Me.cmdFirstLast)
        Me.Controls.Add(Me.cmdProjector)
        Me.Controls.Add(Me.cmdBlank)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1024, 700)
        Me.Name = "myHome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Worship Planner"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.CMS.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GB3.ResumeLayout(False)
        Me.searchPanel.ResumeLayout(False)
        Me.searchPanel.PerformLayout()
        Me.wordPanel.ResumeLayout(False)
        Me.wordPanel.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.SlideBox.ResumeLayout(False)
        Me.GBDate.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GB4Show.ResumeLayout(False)
        Me.GB4Show.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panelMid.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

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
