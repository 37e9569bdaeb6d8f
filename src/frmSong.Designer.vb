<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSong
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSong))
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtSlides = New System.Windows.Forms.TextBox()
        Me.txtVerses = New System.Windows.Forms.TextBox()
        Me.lblNewsong = New System.Windows.Forms.Label()
        Me.lblSlides = New System.Windows.Forms.Label()
        Me.lblVerses = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFirst = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.chkClose = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GetFirstLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetFirstLineToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlideShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlideBox = New System.Windows.Forms.GroupBox()
        Me.cmdFwd = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.sldLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.chkCCLi = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PBKey = New System.Windows.Forms.PictureBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.lblLink = New System.Windows.Forms.Label()
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.cmdProject = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.SlideBox.SuspendLayout()
        CType(Me.PBKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTitle
        '
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.Location = New System.Drawing.Point(120, 42)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(263, 22)
        Me.txtTitle.TabIndex = 0
        '
        'txtSlides
        '
        Me.txtSlides.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSlides.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlides.Location = New System.Drawing.Point(122, 78)
        Me.txtSlides.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSlides.Name = "txtSlides"
        Me.txtSlides.Size = New System.Drawing.Size(39, 22)
        Me.txtSlides.TabIndex = 1
        '
        'txtVerses
        '
        Me.txtVerses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerses.Location = New System.Drawing.Point(124, 128)
        Me.txtVerses.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVerses.Name = "txtVerses"
        Me.txtVerses.Size = New System.Drawing.Size(38, 22)
        Me.txtVerses.TabIndex = 4
        '
        'lblNewsong
        '
        Me.lblNewsong.AutoSize = True
        Me.lblNewsong.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblNewsong.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewsong.Location = New System.Drawing.Point(4, 44)
        Me.lblNewsong.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNewsong.Name = "lblNewsong"
        Me.lblNewsong.Size = New System.Drawing.Size(69, 16)
        Me.lblNewsong.TabIndex = 6
        Me.lblNewsong.Text = "Song Title"
        '
        'lblSlides
        '
        Me.lblSlides.AutoSize = True
        Me.lblSlides.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSlides.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlides.Location = New System.Drawing.Point(5, 81)
        Me.lblSlides.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSlides.Name = "lblSlides"
        Me.lblSlides.Size = New System.Drawing.Size(111, 16)
        Me.lblSlides.TabIndex = 7
        Me.lblSlides.Text = "Number of Slides"
        '
        'lblVerses
        '
        Me.lblVerses.AutoSize = True
        Me.lblVerses.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblVerses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerses.Location = New System.Drawing.Point(5, 130)
        Me.lblVerses.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerses.Name = "lblVerses"
        Me.lblVerses.Size = New System.Drawing.Size(116, 16)
        Me.lblVerses.TabIndex = 8
        Me.lblVerses.Text = "Number of Verses"
        '
        'cmdAdd
        '
        Me.cmdAdd.Enabled = False
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Location = New System.Drawing.Point(9, 209)
        Me.cmdAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(100, 30)
        Me.cmdAdd.TabIndex = 7
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Location = New System.Drawing.Point(283, 209)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "&Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdUpdate
        '
        Me.cmdUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdUpdate.Location = New System.Drawing.Point(147, 209)
        Me.cmdUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(100, 30)
        Me.cmdUpdate.TabIndex = 8
        Me.cmdUpdate.Text = "&Update"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Blue
        Me.lblMessage.Location = New System.Drawing.Point(164, 19)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(79, 16)
        Me.lblMessage.TabIndex = 10
        Me.lblMessage.Text = "lblMessage"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 167)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "First Line"
        '
        'txtFirst
        '
        Me.txtFirst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirst.Location = New System.Drawing.Point(76, 165)
        Me.txtFirst.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.Size = New System.Drawing.Size(266, 22)
        Me.txtFirst.TabIndex = 6
        Me.txtFirst.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(167, 130)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Starting Note"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(311, 81)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Key"
        '
        'txtNote
        '
        Me.txtNote.AutoCompleteCustomSource.AddRange(New String() {"Do", "Re", "Mi", "Fa", "So", "La", "Ti"})
        Me.txtNote.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.txtNote.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(256, 128)
        Me.txtNote.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(38, 22)
        Me.txtNote.TabIndex = 5
        '
        'txtKey
        '
        Me.txtKey.AutoCompleteCustomSource.AddRange(New String() {"A", "Ab", "Am", "B", "Bb", "Bm", "C", "Cm", "D", "Db", "Dm", "E", "Eb", "Em", "F", "F#", "F#m", "Fm", "G", "Gb", "Gm"})
        Me.txtKey.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtKey.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKey.Location = New System.Drawing.Point(347, 78)
        Me.txtKey.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(39, 22)
        Me.txtKey.TabIndex = 3
        '
        'lblNumber
        '
        Me.lblNumber.AutoSize = True
        Me.lblNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(167, 81)
        Me.lblNumber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(91, 16)
        Me.lblNumber.TabIndex = 18
        Me.lblNumber.Text = "Song Number"
        '
        'chkClose
        '
        Me.chkClose.AutoSize = True
        Me.chkClose.Checked = True
        Me.chkClose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkClose.Location = New System.Drawing.Point(250, 219)
        Me.chkClose.Name = "chkClose"
        Me.chkClose.Size = New System.Drawing.Size(12, 11)
        Me.chkClose.TabIndex = 19
        Me.chkClose.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetFirstLineToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(635, 24)
        Me.MenuStrip1.TabIndex = 63
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'GetFirstLineToolStripMenuItem
        '
        Me.GetFirstLineToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddLinkToolStripMenuItem, Me.GetFirstLineToolStripMenuItem1, Me.SlideShowToolStripMenuItem})
        Me.GetFirstLineToolStripMenuItem.Name = "GetFirstLineToolStripMenuItem"
        Me.GetFirstLineToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.GetFirstLineToolStripMenuItem.Text = "Tools"
        '
        'AddLinkToolStripMenuItem
        '
        Me.AddLinkToolStripMenuItem.Name = "AddLinkToolStripMenuItem"
        Me.AddLinkToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AddLinkToolStripMenuItem.Text = "Add or Update Link"
        Me.AddLinkToolStripMenuItem.Visible = False
        '
        'GetFirstLineToolStripMenuItem1
        '
        Me.GetFirstLineToolStripMenuItem1.Name = "GetFirstLineToolStripMenuItem1"
        Me.GetFirstLineToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.GetFirstLineToolStripMenuItem1.Text = "Get First Line"
        Me.GetFirstLineToolStripMenuItem1.Visible = False
        '
        'SlideShowToolStripMenuItem
        '
        Me.SlideShowToolStripMenuItem.Name = "SlideShowToolStripMenuItem"
        Me.SlideShowToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SlideShowToolStripMenuItem.Text = "Slide Show"
        '
        'SlideBox
        '
        Me.SlideBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SlideBox.BackColor = System.Drawing.Color.White
        Me.SlideBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SlideBox.Controls.Add(Me.cmdFwd)
        Me.SlideBox.Controls.Add(Me.cmdBack)
        Me.SlideBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SlideBox.Location = New System.Drawing.Point(588, 215)
        Me.SlideBox.Name = "SlideBox"
        Me.SlideBox.Size = New System.Drawing.Size(43, 29)
        Me.SlideBox.TabIndex = 66
        Me.SlideBox.TabStop = False
        '
        'cmdFwd
        '
        Me.cmdFwd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFwd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFwd.Image = CType(resources.GetObject("cmdFwd.Image"), System.Drawing.Image)
        Me.cmdFwd.Location = New System.Drawing.Point(22, 3)
        Me.cmdFwd.Name = "cmdFwd"
        Me.cmdFwd.Size = New System.Drawing.Size(21, 22)
        Me.cmdFwd.TabIndex = 1
        Me.cmdFwd.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.BackColor = System.Drawing.Color.White
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.Image = CType(resources.GetObject("cmdBack.Image"), System.Drawing.Image)
        Me.cmdBack.Location = New System.Drawing.Point(1, 3)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(21, 22)
        Me.cmdBack.TabIndex = 0
        Me.cmdBack.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'sldLabel
        '
        Me.sldLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sldLabel.AutoSize = True
        Me.sldLabel.Location = New System.Drawing.Point(443, 223)
        Me.sldLabel.Name = "sldLabel"
        Me.sldLabel.Size = New System.Drawing.Size(67, 16)
        Me.sldLabel.TabIndex = 67
        Me.sldLabel.Text = "First Slide"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'txtNumber
        '
        Me.txtNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumber.Location = New System.Drawing.Point(260, 78)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(47, 22)
        Me.txtNumber.TabIndex = 2
        '
        'chkCCLi
        '
        Me.chkCCLi.AutoSize = True
        Me.chkCCLi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCCLi.Location = New System.Drawing.Point(313, 128)
        Me.chkCCLi.Name = "chkCCLi"
        Me.chkCCLi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCCLi.Size = New System.Drawing.Size(52, 20)
        Me.chkCCLi.TabIndex = 72
        Me.chkCCLi.Text = "CCLi"
        Me.ToolTip1.SetToolTip(Me.chkCCLi, "Check to Show CCLi on Slide Show for this Song")
        Me.chkCCLi.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(79, 168)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(73, 16)
        Me.LinkLabel1.TabIndex = 76
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "Right Click To Edit Link")
        Me.LinkLabel1.Visible = False
        '
        'PBKey
        '
        Me.PBKey.ErrorImage = Global.ZenleLia.My.Resources.Resources.WindoSearch24
        Me.PBKey.Location = New System.Drawing.Point(390, 29)
        Me.PBKey.Name = "PBKey"
        Me.PBKey.Size = New System.Drawing.Size(240, 185)
        Me.PBKey.TabIndex = 62
        Me.PBKey.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PBKey, "Press Esc to Exit Slide Show")
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackgroundImage = Global.ZenleLia.My.Resources.Resources.Folder_1_Find
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Location = New System.Drawing.Point(347, 160)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(32, 32)
        Me.cmdBrowse.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.cmdBrowse, "Find Audio or Video File on Your Computer")
        Me.cmdBrowse.UseVisualStyleBackColor = True
        Me.cmdBrowse.Visible = False
        '
        'lblLink
        '
        Me.lblLink.AutoSize = True
        Me.lblLink.Location = New System.Drawing.Point(6, 168)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(32, 16)
        Me.lblLink.TabIndex = 73
        Me.lblLink.Text = "Link"
        '
        'txtLink
        '
        Me.txtLink.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLink.Location = New System.Drawing.Point(75, 165)
        Me.txtLink.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(267, 22)
        Me.txtLink.TabIndex = 74
        Me.txtLink.Text = "none"
        '
        'cmdProject
        '
        Me.cmdProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProject.BackColor = System.Drawing.Color.White
        Me.cmdProject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProject.Image = Global.ZenleLia.My.Resources.Resources.Desktop2
        Me.cmdProject.Location = New System.Drawing.Point(17, 19)
        Me.cmdProject.Name = "cmdProject"
        Me.cmdProject.Size = New System.Drawing.Size(21, 22)
        Me.cmdProject.TabIndex = 69
        Me.cmdProject.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdProject.UseVisualStyleBackColor = False
        Me.cmdProject.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(79, 191)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(254, 13)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "Copy and Paste Internet Address From Your Browser"
        Me.Label5.Visible = False
        '
        'frmSong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(635, 243)
        Me.ControlBox = False
        Me.Controls.Add(Me.PBKey)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdProject)
        Me.Controls.Add(Me.sldLabel)
        Me.Controls.Add(Me.SlideBox)
        Me.Controls.Add(Me.chkClose)
        Me.Controls.Add(Me.lblNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtFirst)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lblVerses)
        Me.Controls.Add(Me.lblSlides)
        Me.Controls.Add(Me.lblNewsong)
        Me.Controls.Add(Me.txtVerses)
        Me.Controls.Add(Me.txtSlides)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtNumber)
        Me.Controls.Add(Me.chkCCLi)
        Me.Controls.Add(Me.txtLink)
        Me.Controls.Add(Me.lblLink)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add or Update a  Song"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SlideBox.ResumeLayout(False)
        CType(Me.PBKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtSlides As System.Windows.Forms.TextBox
    Friend WithEvents txtVerses As System.Windows.Forms.TextBox
    Friend WithEvents lblNewsong As System.Windows.Forms.Label
    Friend WithEvents lblSlides As System.Windows.Forms.Label
    Friend WithEvents lblVerses As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFirst As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents chkClose As System.Windows.Forms.CheckBox
    Friend WithEvents PBKey As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GetFirstLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFirstLineToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlideBox As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFwd As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents sldLabel As System.Windows.Forms.Label
    Friend WithEvents cmdProject As System.Windows.Forms.Button
    Friend WithEvents SlideShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents chkCCLi As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblLink As System.Windows.Forms.Label
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AddLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
