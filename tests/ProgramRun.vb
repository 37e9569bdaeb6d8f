Imports System.Reflection
Imports Mono.Data.Sqlite
Imports ZenleLia

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program the way My.Application does, in a fresh working directory that holds a small
''' song library of stand-in presentation files, and answers its message and input boxes.
''' </summary>
Public Class ProgramRun
    Implements IDisposable

    Public Const Library As String = "C:/tph_4x3/"
    Public Const Database As String = "C:\Program Files (x86)\PHSF\PHSF.accdb"
    Public Const TempFolder As String = "C:\Program Files (x86)\PHSF\Temp\"

    ''' <summary>Each song: 2 verses of 2 slides, a credit line on its second slide.</summary>
    Public Shared ReadOnly Songs As String() = {"Amazing Grace", "Be Thou My Vision", "Holy Holy Holy", "Zion Stands"}

    Public ReadOnly Folder As String
    Public Home As myHome
    ''' <summary>The text of every message and input box the program showed, in order.</summary>
    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly answers As New Queue(Of String)
    Private WithEvents dialogTimer As New Timer With {.Interval = 50}

    Private Shared ReadOnly settingsReset As Boolean = resetSettings()
    Private Shared ReadOnly moduleFields As FieldInfo() = GetType(myHome).Assembly.GetType("ZenleLia.Module1").GetFields(BindingFlags.Public Or BindingFlags.Static)
    Private Shared ReadOnly startValues As Object() = moduleFields.Select(Function(f) copyOf(f.GetValue(Nothing))).ToArray()

    ''' <summary>
    ''' Each run starts as a first start does, with no saved settings: Mono's settings file, in
    ''' the folder that its settings provider names at the first read, is deleted and the
    ''' settings are read again.
    ''' </summary>
    Private Shared Function resetSettings() As Boolean
        Dim settings = Global.ZenleLia.My.MySettings.Default
        Dim firstRead = settings("ccli")
        Dim folder = GetType(Configuration.SettingsBase).Assembly.GetType("System.Configuration.CustomizableFileSettingsProvider").GetField("userLocalPath", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        File.Delete(Path.Combine(folder, "user.config"))
        settings.Reload()
        Return True
    End Function

    Private Shared Function copyOf(value As Object) As Object
        Return If(TypeOf value Is Array, CType(value, Array).Clone(), value)
    End Function

    ''' <summary>Makes the working directory and library; with start, also opens the main window.</summary>
    Public Sub New(Optional start As Boolean = True)
        For i = 0 To moduleFields.Length - 1
            moduleFields(i).SetValue(Nothing, copyOf(startValues(i)))
        Next
        resetSettings()
        Folder = Path.Combine(Path.GetTempPath(), "zl-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        Directory.CreateDirectory("C:\Program Files (x86)\PHSF")
        Directory.CreateDirectory(Library)
        File.WriteAllText(Library & "Blank_Presentation.ppt", "")
        For Each title In Songs
            WriteSong(title, "1. " & title & " first line" & vbLf & "---" & vbLf & title & " verse one end" & vbLf & "Copyright Public Domain" & vbLf & "---" & vbLf & "2. " & title & " second verse" & vbLf & "---" & vbLf & title & " verse two end")
        Next
        dialogTimer.Start()
        If start Then Open()
    End Sub

    Public Shared Sub WriteSong(title As String, slides As String, Optional ext As String = ".ppt")
        Directory.CreateDirectory(Library & title.Substring(0, 1))
        File.WriteAllText(Library & title.Substring(0, 1) & "/" & title & ext, slides)
    End Sub

    ''' <summary>Builds the main form as My.Application does and lets its Load run.</summary>
    Public Sub Open()
        Home = New myHome()
        Home.Show()
        Pump()
    End Sub

    Public Shared Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Queues answers for the next boxes: a button's text for a message box ("Yes", "No", "OK"),
    ''' the text to type for an input box (Nothing cancels it). Unqueued boxes get their first
    ''' button, and input boxes are cancelled.
    ''' </summary>
    Public Sub Answer(ParamArray replies() As String)
        For Each r In replies
            answers.Enqueue(r)
        Next
    End Sub

    Private Sub dialogTimer_Tick(sender As Object, e As EventArgs) Handles dialogTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            Dim buttons = f.Controls.OfType(Of Button).ToArray()
            If f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                Shown.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f).ToString)
                Dim reply As String = If(answers.Count > 0, answers.Dequeue(), buttons(0).Text)
                buttons.First(Function(b) b.Text = reply).PerformClick()
            ElseIf f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any() AndAlso buttons.Length = 2 Then
                Shown.Add(f.Controls.OfType(Of Label).First().Text)
                Dim reply As String = If(answers.Count > 0, answers.Dequeue(), Nothing)
                If reply Is Nothing Then
                    buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                Else
                    f.Controls.OfType(Of TextBox).First().Text = reply
                    buttons.First(Function(b) b.Text = "OK").PerformClick()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs fill on the next common dialog (file, folder, font, colour, print) once it shows. One
    ''' that fill leaves open is cancelled, so a test fails rather than waits.
    ''' </summary>
    Public Shared Sub OnDialog(fill As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm")
                               If f Is Nothing Then Return
                               t.Stop()
                               Try
                                   fill(f)
                               Finally
                                   If f.Visible AndAlso f.DialogResult = DialogResult.None Then Click(f, "Cancel")
                               End Try
                           End Sub
        t.Start()
    End Sub

    Public Shared Sub Click(dialog As Form, button As String)
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the next open or save dialog with fileName, as a user does: the dialog goes to its
    ''' folder first, since Mono's dialog may start in a folder that does not exist, then the file.
    ''' </summary>
    Public Shared Sub ChooseFile(fileName As String)
        OnDialog(Sub(f)
                     Dim dialog = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                     Dim part = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                     Dim nameBox As ComboBox = part("fileNameComboBox")
                     Dim accept As Button = part("openSaveButton")
                     Dim fileView = part("mwfFileView")
                     fileView.GetType().GetMethod("ChangeDirectory", {GetType(Object), GetType(String)}).Invoke(fileView, {Nothing, Path.GetDirectoryName(fileName)})
                     nameBox.Text = Path.GetFileName(fileName)
                     accept.PerformClick()
                 End Sub)
    End Sub

    ''' <summary>Runs SQL on the program's database file, outside the program.</summary>
    Public Shared Function Query(sql As String, ParamArray values() As Object) As List(Of Object())
        Return QueryFile(Database, sql, values)
    End Function

    Public Shared Function QueryFile(databaseFile As String, sql As String, ParamArray values() As Object) As List(Of Object())
        Dim rows As New List(Of Object())
        Using conn As New SqliteConnection("Data Source=" & databaseFile)
            conn.Open()
            Using cmd As New SqliteCommand(sql, conn)
                For Each v In values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        r.GetValues(row)
                        rows.Add(row)
                    End While
                End Using
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>Adds a song row as frmSong stores it: all verses chosen but the tenth.</summary>
    Public Shared Sub AddSongRow(title As String, number As String, Optional key As String = "G", Optional verses As Integer = 2, Optional slides As Integer = 4, Optional useCCLI As Boolean = False)
        Query("INSERT INTO songs (songNumber, songTitle, firstLine, Active, numberSlides, numberVerses, verse1, verse2, verse3, verse4, verse5, verse6, verse7, verse8, verse9, verse10, songKey, startNote, useCCLI, link) VALUES (?, ?, ?, 1, ?, ?, 1, 1, 1, 1, 1, 1, 1, 1, 1, 0, ?, 'D', ?, 'none')",
              number, title, title, slides, verses, key, If(useCCLI, 1, 0))
    End Sub

    ''' <summary>Adds a user through Add User and chooses it in the user box.</summary>
    Public Sub ChooseUser(name As String)
        Answer(name)
        Home.AddUserToolStripMenuItem.PerformClick()
        Home.ComboBox2.SelectedItem = name
    End Sub

    ''' <summary>Adds songs to the plan as a user does: choose in the song list, then Button8.</summary>
    Public Sub AddToPlan(ParamArray titles() As String)
        For Each title In titles
            Home.ComboBox1.SelectedItem = title
            Home.Button8.PerformClick()
        Next
    End Sub

    ''' <summary>The last Sunday, today included.</summary>
    Public Shared ReadOnly Property Sunday As Date
        Get
            Return Today.AddDays(-Today.DayOfWeek)
        End Get
    End Property

    ''' <summary>Calls one of the form's own private procedures or handlers.</summary>
    Public Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogTimer.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Close()
            f.Dispose()
        Next
        Pump()
        Environment.CurrentDirectory = Path.GetTempPath()
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class

''' <summary>
''' The test program is also a child program for the jobs that end the process with End: started
''' with a control's name, it opens the main window in the working directory and clicks that
''' control once the window shows.
''' </summary>
Public Module ChildRun
    Public Sub Main(args() As String)
        Dim home As New myHome()
        Dim control = GetType(myHome).GetProperty(args(0), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(home)
        AddHandler home.Shown, Sub() control.PerformClick()
        Application.Run(home)
        Environment.Exit(2)
    End Sub
End Module
