<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjector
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
        Me.PBKey = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.labelEsc = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.selectedSongs = New System.Windows.Forms.ListBox()
        CType(Me.PBKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PBKey
        '
        Me.PBKey.Location = New System.Drawing.Point(0, 0)
        Me.PBKey.Name = "PBKey"
        Me.PBKey.Size = New System.Drawing.Size(100, 50)
        Me.PBKey.TabIndex = 0
        Me.PBKey.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OFD"
        '
        'labelEsc
        '
        Me.labelEsc.AutoSize = True
        Me.labelEsc.BackColor = System.Drawing.Color.Transparent
        Me.labelEsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelEsc.ForeColor = System.Drawing.Color.Blue
        Me.labelEsc.Location = New System.Drawing.Point(488, 416)
        Me.labelEsc.Name = "labelEsc"
        Me.labelEsc.Size = New System.Drawing.Size(298, 25)
        Me.labelEsc.TabIndex = 1
        Me.labelEsc.Text = "Creating Show...Please wait..."
        '
        'Timer1
        '
        '
        'selectedSongs
        '
        Me.selectedSongs.FormattingEnabled = True
        Me.selectedSongs.Location = New System.Drawing.Point(265, 123)
        Me.selectedSongs.Name = "selectedSongs"
        Me.selectedSongs.Size = New System.Drawing.Size(287, 95)
        Me.selectedSongs.TabIndex = 6
        Me.selectedSongs.Visible = False
        '
        'frmProjector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.labelEsc)
        Me.Controls.Add(Me.selectedSongs)
        Me.Controls.Add(Me.PBKey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmProjector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PBKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PBKey As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents labelEsc As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents selectedSongs As System.Windows.Forms.ListBox
End Class
