' Declares the application's main Windows Forms window as a partial class deriving from Form, and
' holds fields for its controls: buttons, list boxes, combo boxes, a date picker, ten check boxes,
' two radio buttons, a progress bar, a folder browser dialog, a tooltip, a directory entry and a
' menu strip with its items. Every control field is Friend WithEvents, so any handler written with
' a Handles clause on that field is attached to whatever object the field currently holds, and
' other code in the assembly can reach the controls directly. A constant, a Boolean flag and two
' arrays follow as private state of the form. The Windows Forms designer maintains this class, so
' hand edits to the control declarations can be lost the next time the form is opened in the
' designer.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint
Imports System.Threading
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' DirectoryEntry is named with its full namespace, and no Imports for System.DirectoryServices
    ''' appears, so the project still needs a reference to that assembly for this declaration to
    ''' compile.
    ''' </summary>
    Friend WithEvents DirectoryEntry1 As System.DirectoryServices.DirectoryEntry
    Friend WithEvents cmdSelected As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdFull As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents cmdBlank As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstallFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents cmdGenerate As System.Windows.Forms.Button
    Friend WithEvents selectedSongs As System.Windows.Forms.ListBox
    ''' <summary>
    ''' One ToolTip component serves many controls: each control's text is registered on it with
    ''' SetToolTip rather than through a property of the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A DateTimePicker's Value always lies between its MinDate and MaxDate, and assigning a date
    ''' outside that range raises ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents DTP1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents songUse As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditSongInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditSongFirstLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblnumVerses As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The ten check boxes are separate fields, not an array, so code that treats them as a group
    ''' has to name each one or collect them into a list itself.
    ''' </summary>
    Friend WithEvents chk10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdMarked As System.Windows.Forms.Button
    Friend WithEvents songLbl As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents FullScreenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreatedShowDisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X600ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X768ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X1024ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X900ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyDisplayToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintingPreferenceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SLideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X3ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X9ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumberPromptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OffToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeySignaturePreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SingleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultipleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SongsUsedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousSixMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousTwelveMonthsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CCLiReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteWorshipPlanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Radio buttons sharing the same parent container are mutually exclusive, so checking one
    ''' clears the other without any handler code.
    ''' </summary>
    Friend WithEvents RBPM As System.Windows.Forms.RadioButton
    Friend WithEvents RBAM As System.Windows.Forms.RadioButton
    Friend WithEvents UpdateDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' FolderBrowserDialog reports a new choice through SelectedPath only when ShowDialog returns
    ''' DialogResult.OK; on Cancel, SelectedPath keeps whatever value it had before.
    ''' </summary>
    Friend WithEvents FldrBrwsrDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UserReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SongsMissingFromDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexLyricsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSongsCounted As System.Windows.Forms.Label
    Friend WithEvents AllSongsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedSongToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Setting a ProgressBar's Value outside the range from Minimum to Maximum throws
    ''' ArgumentOutOfRangeException, so any count fed to it must be kept within that range, or the
    ''' range widened first.
    ''' </summary>
    Friend WithEvents PB1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblPB As System.Windows.Forms.Label
    Friend WithEvents EncryptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkBoxNumber As System.Windows.Forms.CheckBox
    Friend WithEvents btnSubscribe As System.Windows.Forms.Button

#Region "Declarations and properties"
    ''' <summary>
    ''' Holds &amp;H8, which is decimal 8 or binary 1000. Combined with And, it keeps just that one
    ''' bit, so 12 And CtrlMask gives 8 while 4 And CtrlMask gives 0. Being Const, it is fixed at
    ''' compile time and can't be reassigned.
    ''' </summary>
    Private Const CtrlMask As Integer = &H8
    ''' <summary>
    ''' A Boolean field starts out False when the form is created and keeps whatever value was last
    ''' assigned for the life of the form instance.
    ''' </summary>
    Private _PreviewKey As Boolean
    ''' <summary>
    ''' Dim at class level makes both arrays Private. Declared without bounds, each is Nothing until
    ''' it is assigned or sized with ReDim, so indexing either one before that throws
    ''' NullReferenceException. Nothing here ties their lengths together, so code that walks them
    ''' side by side must size them alike.
    ''' </summary>
    Dim ctrl() As System.Windows.Forms.Control, ctrlLeft() As Integer
#End Region

End Class
