<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShow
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
        Me.DTP1 = New System.Windows.Forms.DateTimePicker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.selectedSongs = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdHx = New System.Windows.Forms.Button()
        Me.cmdThis = New System.Windows.Forms.Button()
        Me.cmdSaved = New System.Windows.Forms.Button()
        Me.lblToday = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'DTP1
        '
        Me.DTP1.Location = New System.Drawing.Point(12, 107)
        Me.DTP1.Name = "DTP1"
        Me.DTP1.Size = New System.Drawing.Size(182, 20)
        Me.DTP1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.DTP1, "Select A Date To Show A Past Presentation")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog"
        '
        'selectedSongs
        '
        Me.selectedSongs.FormattingEnabled = True
        Me.selectedSongs.Location = New System.Drawing.Point(12, 101)
        Me.selectedSongs.Name = "selectedSongs"
        Me.selectedSongs.Size = New System.Drawing.Size(42, 30)
        Me.selectedSongs.TabIndex = 5
        Me.selectedSongs.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Saved"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(82, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Today"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(156, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Past"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(49, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Show Presentations"
        '
        'cmdBack
        '
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.Image = My.Resources.Resources.Navigation_Arrow_Back
        Me.cmdBack.Location = New System.Drawing.Point(79, 133)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(48, 48)
        Me.cmdBack.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdBack, "Close This Window")
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'cmdHx
        '
        Me.cmdHx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHx.Image = My.Resources.Resources.History
        Me.cmdHx.Location = New System.Drawing.Point(145, 38)
        Me.cmdHx.Name = "cmdHx"
        Me.cmdHx.Size = New System.Drawing.Size(48, 48)
        Me.cmdHx.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdHx, "Show A Presentation From a Past Date")
        Me.cmdHx.UseVisualStyleBackColor = True
        '
        'cmdThis
        '
        Me.cmdThis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThis.Image = My.Resources.Resources.Calendar
        Me.cmdThis.Location = New System.Drawing.Point(79, 38)
        Me.cmdThis.Name = "cmdThis"
        Me.cmdThis.Size = New System.Drawing.Size(48, 48)
        Me.cmdThis.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdThis, "Show Current Presentation - To see only selected verses - Go Back - Select Verses" & _
        " - Create then CLOSE the show - return here & Click")
        Me.cmdThis.UseVisualStyleBackColor = True
        '
        'cmdSaved
        '
        Me.cmdSaved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaved.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaved.Image = My.Resources.Resources.Folder_1_Open
        Me.cmdSaved.Location = New System.Drawing.Point(12, 38)
        Me.cmdSaved.Name = "cmdSaved"
        Me.cmdSaved.Size = New System.Drawing.Size(48, 48)
        Me.cmdSaved.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmdSaved, "Open A Saved Presentatiom")
        Me.cmdSaved.UseVisualStyleBackColor = True
        '
        'lblToday
        '
        Me.lblToday.AutoSize = True
        Me.lblToday.BackColor = System.Drawing.Color.White
        Me.lblToday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblToday.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToday.ForeColor = System.Drawing.Color.Black
        Me.lblToday.Location = New System.Drawing.Point(87, 57)
        Me.lblToday.Name = "lblToday"
        Me.lblToday.Size = New System.Drawing.Size(30, 23)
        Me.lblToday.TabIndex = 1
        Me.lblToday.Text = "12"
        Me.lblToday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblToday, "Show Current Presentation - To see only selected verses - Go Back - Select Verses" & _
        " - Create then CLOSE the show - return here & Click")
        '
        'frmShow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(216, 195)
        Me.Controls.Add(Me.lblToday)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.DTP1)
        Me.Controls.Add(Me.cmdHx)
        Me.Controls.Add(Me.cmdThis)
        Me.Controls.Add(Me.cmdSaved)
        Me.Controls.Add(Me.selectedSongs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmShow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Show Presentations"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSaved As System.Windows.Forms.Button
    Friend WithEvents cmdThis As System.Windows.Forms.Button
    Friend WithEvents cmdHx As System.Windows.Forms.Button
    Friend WithEvents DTP1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents selectedSongs As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblToday As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
