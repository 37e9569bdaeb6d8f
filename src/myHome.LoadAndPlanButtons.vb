' Runs the main planner form. On load it checks an online version file, restores the saved window
' size, opens the data connection, sets the license period and fills the song list. Button
' handlers then open song files, show a song as a slideshow in PowerPoint, build the service list
' in RTB1 and selectedSongs, and hand it to generateShow. The handlers share form-level fields
' such as _installedDrive, _userFormat, _songToOpen and _licenseExpired, and folder paths need
' getUserPath to run first. Option Compare Text makes the string =, <> and InStr tests below
' ignore case.
Option Compare Text

Imports System.IO
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop

Partial Public Class myHome

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup order matters. The version check runs first, and then the connection and fields are
    ''' set up before the history fix and the license check. getUserPath runs before the song list
    ''' is built, and the menu ticks are set from values the earlier calls loaded.
    ''' </summary>
    Private Sub myHome_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ''Checks version and warns if you are out of date


        Try
            Dim latestVersion As String

            ' The download overwrites the local update file each time. Any failure here, such as
            ' no network or no write access to the folder, falls to the empty Catch, so the
            ' version check is skipped without a message.
            Using myDownloadLib As New System.Net.WebClient

                'get latest version from web

                If _BIT = "64bit" Then
                    myDownloadLib.DownloadFile("https://www.vendor.example/PHSF64bit/Update/Update.txt", "C:\Program Files (x86)\PHSF\Update.txt")
                Else
                    myDownloadLib.DownloadFile("https://www.vendor.example/PHSF/Update/Update.txt", "C:\Program Files (x86)\PHSF\Update.txt")
                End If
            End Using

            ' The whole file content is compared with _SSVersion, so the file must hold exactly
            ' the version text. Under Option Compare Text the match ignores case.
            latestVersion = System.IO.File.ReadAllText("C:\Program Files (x86)\PHSF\Update.txt", System.Text.Encoding.UTF8)

            ' Both branches delete the downloaded file, so it never stays on disk after the check.
            ' Only a mismatch shows the update message and PictureBox1.
            If _SSVersion = latestVersion Then
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Update.txt") Then
                    System.IO.File.Delete("C:\Program Files (x86)\PHSF\Update.txt")
                End If
            Else
                If _SSVersion <> latestVersion Then
                    If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Update.txt") Then
                        System.IO.File.Delete("C:\Program Files (x86)\PHSF\Update.txt")
                    End If
                    MsgBox("Update to version " & latestVersion & " will proceed once you click the Update button", MsgBoxStyle.Information, "Song Solution Worship Planner Update Available")
                    PictureBox1.Visible = True
                End If
            End If
        Catch
        End Try

        Me.Height = My.Settings.myHomeHeight
        Me.Width = My.Settings.myHomeWidth

        Me.Text = "Song Solution Worship Planner Version " & _SSVersion


        getConnection()
        AddFields()

        'fix dates
        Try
            ' The flag is set and saved before fixHistory runs, so the fix is tried once. If
            ' fixHistory throws, the empty Catch swallows it, and the saved flag stops a retry on
            ' later starts.
            If My.Settings.fixDateCol = False Then
                My.Settings.fixDateCol = True
                My.Settings.Save()
                fixHistory()
            End If
        Catch

        End Try


        'check registration
        getlicense()

        lblnumVerses.Text = ""

        ' Only the license value that matches this marker gets the six-month period. Every other
        ' value gets the twelve-month period below.
        If _license = "lairTeerF" Then
            ' When the stored install date still equals this fixed default, it is rewritten to
            ' today. The free period then counts from the first run.
            If _installDate = "04/04/2018" Then
                UpdateInstallDate()
                _installDate = Today.ToShortDateString
            End If

            ' The period counts from the install date. Free mode starts once today is strictly
            ' past the day six months on, so on that exact day the full version still applies.
            If _installDate.AddMonths(6) < Today Then
                _licenseExpired = True

                Me.Text = "Song Solution Worship Planner  Version " & _SSVersion & " FREE VERSION "
                btnSubscribe.Visible = True
                My.Settings.darkMode = False
                My.Settings.Save()

            End If
        Else
            If _installDate.AddMonths(11) <= Today Then
                Me.Text = Me.Text & "  ***********Less Than One Month Left On This License Period Then FREE MODE will engage.***********"
            End If
            If _installDate.AddMonths(12) < Today Then
                _licenseExpired = True

                Me.Text = "Song Solution Worship Planner  Version " & _SSVersion & " FREE VERSION "
                btnSubscribe.Visible = True
                ' Dark mode is switched off and saved at once, so the next start also opens in the
                ' light theme.
                My.Settings.darkMode = False
                My.Settings.Save()

            End If
        End If

        getUserPath()

        DTP1.Value = Today

        ' PerformClick runs Button6's handler during load, even though the button is hidden at the
        ' end of this method.
        Button6.PerformClick()

        ' Only "0" and "1" change the prompt menu ticks. Any other value leaves both items as set
        ' in the designer.
        If _numberPrompt = "0" Then
            OffToolStripMenuItem1.Checked = True
            OnToolStripMenuItem1.Checked = False
        End If
        If _numberPrompt = "1" Then
            OffToolStripMenuItem1.Checked = False
            OnToolStripMenuItem1.Checked = True
        End If


        ' Setting the text to "A-Z" makes the click below take Button5's ascending branch. That
        ' branch fills the list A to Z and leaves the label reading "Z-A".
        Button5.Text = "A-Z"
        Button5.PerformClick()

        If _key = False Then
            NoToolStripMenuItem.Checked = True
        End If
        If _key = True Then
            YesToolStripMenuItem.Checked = True
        End If

        RTB1.Font = My.Settings.rtbFont

        If My.Settings.lyricsSong > 0 Then
            btnThemSearch.Visible = True
        End If

        setBitVersion()
        CalendarChange()
        Button6.Visible = False

    End Sub
    ''' <summary>
    ''' With _licenseExpired True, this only shows the notice and marks the title and subscribe
    ''' button. With it False, it disables the listed buttons and menu items and sets the same
    ''' title.
    ''' </summary>
    Private Sub freeMode()
        If _licenseExpired = True Then
            MsgBox("This is a Full Version feature only.  Please Subscribe to unlock this feature.", MsgBoxStyle.Information, "Song Solution Full Version Feature")
            Me.Text = "Song Solution Worship Planner  Version " & _SSVersion & " FREE VERSION "
            btnSubscribe.Visible = True

            Exit Sub
        Else
            cmdProjector.Enabled = False
            cmdFirstLast.Enabled = False
            ReportsToolStripMenuItem.Enabled = False
            IndexAllSongsToWordToolStripMenuItem.Enabled = False
            IndexSelectedSongToolStripMenuItem.Enabled = False
            AddWordToIndexToolStripMenuItem.Enabled = False
            cmdIndexAll.Enabled = False
            cmdIndexSingle.Enabled = False
            IndexLyricsToolStripMenuItem.Enabled = False
            btnThemSearch.Enabled = False
            cmdYouTube.Enabled = False
            cmdPlay.Enabled = False
            PlayerToolStripMenuItem.Enabled = False

            DarkToolStripMenuItem.Enabled = False


            RecycleToolStripMenuItem.Enabled = False
            cmdFirstLast.Enabled = False
            cmdRecycle.Enabled = False
            ArcToolStripMenuItem.Enabled = False
            ChevronToolStripMenuItem.Enabled = False
            DiamondToolStripMenuItem.Enabled = False
            BevelToolStripMenuItem.Enabled = False
            LightningBoltToolStripMenuItem.Enabled = False
            OctagonToolStripMenuItem.Enabled = False
            StarToolStripMenuItem.Enabled = False
            WaveToolStripMenuItem.Enabled = False
            OnlineSearchToolStripMenuItem.Enabled = False
            CreatedShowDisplayToolStripMenuItem.Enabled = False
            Me.Text = "Song Solution Worship Planner  Version " & _SSVersion & " FREE VERSION "
            btnSubscribe.Visible = True
        End If
    End Sub
    Private Sub cmdSelected_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelected.Click

        ' With no selection, SelectedItem is Nothing, and VB compares Nothing equal to an empty
        ' string, so this also catches an empty choice.
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        Else


            ' getSongToOpen fills _songToOpen from the current selection. If that file is missing,
            ' nothing happens and no message is shown.
            getSongToOpen()

            If File.Exists(_songToOpen) Then

                Try
                    Process.Start(_songToOpen)
                Catch ex As Exception
                    MsgBox("Cannot open " & _songToOpen & " - " & ex.Message, , "Song Solution")
                End Try

            End If
        End If

    End Sub
    Private Sub cmdPreview_Click(sender As System.Object, e As System.EventArgs) Handles cmdPreview.Click
        'rebuild song to open
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        Else

            'get song to open

            getSongToOpen()

            If File.Exists(_songToOpen) Then

                Try
                    ' The file is first opened with its default program. The PowerPoint automation
                    ' below then opens the same file a second time to run it as a slideshow.
                    Process.Start(_songToOpen)
                Catch ex As Exception
                    MsgBox("Cannot open " & _songToOpen & " - " & ex.Message, , "Song Solution")
                End Try


                Dim ppApp As PowerPoint.Application = Nothing
                Try
                    ppApp = New PowerPoint.Application
                    ppApp.Visible = True
                    ppApp.WindowState = PowerPoint.PpWindowState.ppWindowMinimized

                    Dim myPre As PowerPoint.Presentation
                    ' The arguments open the file editable, under its own name and with a window.
                    ' That window is minimized because ppApp's window state was set just before.
                    myPre = ppApp.Presentations.Open(_songToOpen, MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
                    _slideCount = myPre.Slides.Count
                    With myPre.SlideShowSettings
                        .StartingSlide = 1
                        .EndingSlide = _slideCount
                        .Run()
                    End With

                    ' This loop pumps form messages until the user closes every slideshow window,
                    ' so the form keeps painting while it waits.
                    While ppApp.SlideShowWindows.Count >= 1
                        Application.DoEvents()
                    End While

                    ' Marking the file as saved lets Close run without a save prompt, so edits
                    ' made during the show are thrown away.
                    myPre.Saved = True
                    myPre.Close()
                    myPre = Nothing
                    ppApp.Quit()
                    ppApp = Nothing


                Catch ex As Exception
                    MsgBox("Cannot open " & _songToOpen & " - " & ex.Message, , "Song Solution")
                    ' PowerPoint is quit here only if it was started, so a failed Open does not
                    ' leave a hidden instance running.
                    If ppApp IsNot Nothing Then ppApp.Quit()
                End Try

            Else
                MsgBox(ComboBox1.SelectedItem.ToString & " not found in your song files or cannot be opened.  You may need to install your PowerPoint slides on your local hard drive.", , "Song Not Found")


            End If
        End If


    End Sub
    Private Sub cmdFull_Click(sender As System.Object, e As System.EventArgs) Handles cmdFull.Click
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        End If
        'get song number
        Try

            Dim mySongTitle = ComboBox1.SelectedItem.ToString

            Dim myFolder As String

            Dim myPath As String
            ' The subfolder is the first character of the title. For "Be Still" the path is
            ' <drive>/tph_<format>/FullSong/B/Be Still.ppt, and the .pptx name is tried next. If
            ' neither file exists, or the title is empty, an exception leads to the not-found
            ' message.
            myFolder = _installedDrive & "/tph_" & _userFormat & "/FullSong" & "/" & mySongTitle.Substring(0, 1)
            myPath = myFolder & "/" & mySongTitle & ".ppt"

            If File.Exists(myPath) Then
                Process.Start(myPath)
            Else
                myPath = myFolder & "/" & mySongTitle & ".pptx"
                Process.Start(myPath)

            End If
        Catch ex As Exception

            MsgBox("Full Song Not Found In This Collection - " & ex.Message, , "Song Not Found")

        End Try
    End Sub
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click

        ' Resume Next lets every cleanup step below run even when an image or file is missing or
        ' locked.
        On Error Resume Next

        If File.Exists("C:\Program Files (x86)\PHSF\Key1.jpg") Then
            PBKey.Image = System.Drawing.Bitmap.FromFile("C:\Program Files (x86)\PHSF\Key1.jpg")
            PBKey.Image.Dispose()
        End If


        _totalSlideCount = 50
        _totalSlides = 50
        hidePBKey2()
        If File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then
            PBKey.Image.Dispose()
        End If

        PBKey.Visible = False

        lblPBkey.Visible = False

        Dim myFile As System.IO.FileInfo
        myFile = New System.IO.FileInfo("C:\Program Files (x86)\PHSF\Key.jpg")
        If myFile.Exists Then
            myFile.Delete()
        End If


        ' End stops the program at once, so all cleanup has to come before it.
        deleteMyFiles()
        End
        deleteMyFiles()

    End Sub
    ''' <summary>
    ''' The button's label names the order this click will produce, and the label flips after each
    ''' run. Song names come from file names in one folder per letter, plus an "Amen" folder.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click

        Dim i As String
        Dim s As String
        getUserPath()
        _userFormat2 = "/tph_" & _userFormat & "/"
        ' Each folder's files are taken in name order, as Windows lists them, or reversed for Z-A.
        If Button5.Text = "Z-A" Then
            ComboBox1.Items.Clear()
            Dim ext As String
            ext = ".ppt"
            s = _installedDrive
            Dim alphanum As Char()
            Dim line As String
            alphanum = "ZYWVUTSRPONMLKJIHGFEDCB".ToCharArray()

            For Each c As Char In alphanum
                i = CStr(c)
                On Error Resume Next
                ' Only folders named by the letters in the string above are read. Errors such as a
                ' missing folder do not stop the loop, so the list just lacks that folder's songs.
                For Each j As String In Directory.GetFiles(s & _userFormat2 & i & "/").OrderByDescending(Function(f) f, StringComparer.OrdinalIgnoreCase)
                    ' ".pptx" files are left out because ".ppt" does not contain ".pptx".
                    If ext.Contains(IO.Path.GetExtension(j).ToLower()) Then
                        ' The title comes from stripping the folder prefix, then "_<format>.ppt",
                        ' then ".ppt". For example, <drive>/tph_wide/B/Be Still_wide.ppt becomes
                        ' "Be Still".
                        line = Replace(j, _installedDrive & "/tph_" & _userFormat & "/" & i & "/", "")
                        line = Replace(line, "_" & _userFormat & ".ppt", "")
                        line = Replace(line, ".ppt", "")
                        ' The first folder that holds a title wins, so a title in two folders is
                        ' listed once. An entry that still contains the drive text had its prefix
                        ' left on, so it is removed again.
                        If ComboBox1.Items.Contains(line) = False Then
                            ComboBox1.Items.Add(line)
                            If InStr(line, _installedDrive) Then
                                ComboBox1.Items.Remove(line)
                            End If
                        End If
                    End If
                Next j

            Next c
            'do first the first 2 folders here
            i = "Amen"
            On Error Resume Next
            ' The descending list adds the Amen folder and then the A folder after the other
            ' letters, so those two come last in Z-A order.
            For Each j As String In Directory.GetFiles(s & _userFormat2 & i & "/").OrderByDescending(Function(f) f, StringComparer.OrdinalIgnoreCase)
                If ext.Contains(IO.Path.GetExtension(j).ToLower()) Then
                    line = Replace(j, _installedDrive & "/tph_" & _userFormat & "/" & i & "/", "")
                    line = Replace(line, "_" & _userFormat & ".ppt", "")
                    line = Replace(line, ".ppt", "")
                    If ComboBox1.Items.Contains(line) = False Then
                        ComboBox1.Items.Add(line)
                        If InStr(line, _installedDrive) Then
                            ComboBox1.Items.Remove(line)
                        End If
                    End If
                End If
            Next j
            On Error Resume Next
            i = "A"
            s = _installedDrive

            For Each j As String In Directory.GetFiles(s & _userFormat2 & i & "/").OrderByDescending(Function(f) f, StringComparer.OrdinalIgnoreCase)
                If ext.Contains(IO.Path.GetExtension(j).ToLower()) Then
                    line = Replace(j, _installedDrive & "/tph_" & _userFormat & "/" & i & "/", "")
                    line = Replace(line, "_" & _userFormat & ".ppt", "")
                    line = Replace(line, ".ppt", "")
                    If ComboBox1.Items.Contains(line) = False Then
                        ComboBox1.Items.Add(line)
                        If InStr(line, _installedDrive) Then
                            ComboBox1.Items.Remove(line)
                        End If
                    End If
                End If
            Next j

            Button5.Text = "A-Z"
        Else


            ComboBox1.Items.Clear()

            Dim ext As String
            ext = ".ppt"
            s = _installedDrive

            On Error GoTo ERRHNXT
            'do first the first 2 folders here
            i = "A"

            On Error Resume Next
            ' Sorting uses ordinal case-insensitive comparison, not numeric order, so "Song 10"
            ' comes before "Song 2".
            For Each j As String In Directory.GetFiles(s & _userFormat2 & i & "/").OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase)
                Dim line As String
                If ext.Contains(IO.Path.GetExtension(j).ToLower()) Then
                    line = Replace(j, _installedDrive & "/tph_" & _userFormat & "/" & i & "/", "")
                    line = Replace(line, "_" & _userFormat & ".ppt", "")
                    line = Replace(line, ".ppt", "")
                    If ComboBox1.Items.Contains(line) = False Then
                        ComboBox1.Items.Add(line)
                        If InStr(line, _installedDrive) Then
                            ComboBox1.Items.Remove(line)
                        End If
                    End If
                End If
            Next j
            i = "Amen"
            On Error Resume Next
            ' For A-Z the A folder is read first and then Amen, before the remaining letters.
            For Each j As String In Directory.GetFiles(s & _userFormat2 & i & "/").OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase)
                Dim line As String
                If ext.Contains(IO.Path.GetExtension(j).ToLower()) Then
                    line = Replace(j, _installedDrive & "/tph_" & _userFormat & "/" & i & "/", "")
                    line = Replace(line, "_" & _userFormat & ".ppt", "")
                    line = Replace(line, ".ppt", "")
                    If ComboBox1.Items.Contains(line) = False Then
                        ComboBox1.Items.Add(line)
                        If InStr(line, _installedDrive) Then
                            ComboBox1.Items.Remove(line)
                        End If
                    End If
                End If
            Next j
            Dim alphanum As Char()


            alphanum = "BCDEFGHIJKLMNOPRSTUVWYZ".ToCharArray()

            For Each c As Char In alphanum
                i = CStr(c)
                On Error Resume Next
                For Each j As String In Directory.GetFiles(s & _userFormat2 & i & "/").OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase)
                    Dim line As String
                    If ext.Contains(IO.Path.GetExtension(j).ToLower()) Then
                        line = Replace(j, _installedDrive & "/tph_" & _userFormat & "/" & i & "/", "")
                        line = Replace(line, "_" & _userFormat & ".ppt", "")
                        line = Replace(line, ".ppt", "")
                        If ComboBox1.Items.Contains(line) = False Then
                            ComboBox1.Items.Add(line)
                            If InStr(line, _installedDrive) Then
                                ComboBox1.Items.Remove(line)
                            End If
                        End If
                    End If
                Next j

            Next c

            Button5.Text = "Z-A"

            Exit Sub
' This label is reached only through the On Error GoTo handler. A normal run leaves at the Exit
' Sub above.
ERRHNXT:
            MsgBox("Path incorrect.  Please check your installation path and try again.", MsgBoxStyle.Exclamation, "Path Error!")

        End If

    End Sub
    Private Sub cmdBlank_Click(sender As System.Object, e As System.EventArgs) Handles cmdBlank.Click

        'open blank

        Dim myPath As String
        Try

            ' A .ppt blank file is preferred, with .pptx as the fallback. If neither exists,
            ' Process.Start throws, and the message asks for the blank file.
            myPath = _installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.ppt"
            If File.Exists(myPath) Then
                Process.Start(myPath)
            Else
                myPath = _installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.pptx"
                Process.Start(myPath)

            End If
        Catch ex As Exception

            MsgBox("Check your installation path.  Make sure you have a blank Powerpoint Presentation in the folder named Blank_Presentation with the extention of ppt." & ex.Message, , "Song Solution")

        End Try
    End Sub
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click

        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        Else


            ' A user still shown as the placeholder is replaced by _userName as soon as a song is
            ' added.
            If ComboBox2.Text = "Choose User" Then
                ComboBox2.Text = _userName
            End If


            ' selectedSongs and RTB1 grow together. Each pick adds the title to the list and a
            ' "number - title" line to the text box.
            selectedSongs.Items.Add(ComboBox1.SelectedItem.ToString)

            _songTitle = ComboBox1.SelectedItem.ToString

            ' getSongNumber looks up _songTitle and sets _songNumber.
            getSongNumber()

            ' A number of "0", an empty string or Nothing (which equals "" in VB) is shown as
            ' "000". For example, song 12 gives "12 - Be Still", and an unnumbered song gives "000
            ' - Be Still".
            If _songNumber = "0" Then
                _songNumber = "000"
            End If
            If _songNumber = "" Then
                _songNumber = "000"
            End If

            If RTB1.TextLength = 0 Then

                OldText = ""

                RTB1.Text = _songNumber & " - " & ComboBox1.SelectedItem.ToString
                RTB1.SelectionStart = RTB1.TextLength
                RTB1.ScrollToCaret()
            Else
                RTB1.Text = RTB1.Text & vbNewLine & _songNumber & " - " & ComboBox1.SelectedItem.ToString
                OldText = RTB1.Text
                RTB1.SelectionStart = RTB1.TextLength
                RTB1.ScrollToCaret()
            End If
            ' Both fields are reset to Nothing so stale values do not carry into the next lookup.
            _songNumber = Nothing
            _songTitle = Nothing


        End If


    End Sub
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click

        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        Else
            ' remSelected does the removal. This handler only checks for a selection and then
            ' scrolls RTB1 to its end.
            remSelected()

            RTB1.SelectionStart = RTB1.TextLength
            RTB1.ScrollToCaret()
        End If

    End Sub
    Private Sub cmdCopy_Click(sender As System.Object, e As System.EventArgs) Handles cmdCopy.Click

        RTB1.SelectAll()
        RTB1.Copy()

    End Sub
    Private Sub cmdClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdClear.Click

        _emergencyText = ""

        OldText = ""
        RTB1.Text = ""
        selectedSongs.Items.Clear()
        cmdRecycle.Visible = False
        Button6.Visible = False
        _songTitle = Nothing
        _songKey = Nothing
        _startNote = Nothing

        _recycle = False
        ' Clearing also resets the working date and AM/PM from the current controls, so the next
        ' plan starts from what the form now shows.
        _workingDate = DTP1.Value
        If RBAM.Checked = True Then
            _workingAMPM = "AM"
        Else
            _workingAMPM = "PM"
        End If

        ' _selSongList needs at least 101 elements, because indexes 0 through 100 are blanked.
        For i = 0 To 100
            _selSongList(i) = ""

        Next i

    End Sub
    Private Sub cmdGenerate_Click(sender As System.Object, e As System.EventArgs) Handles cmdGenerate.Click

        _songTitle = Nothing
        ' getPositions runs before the empty check, so it runs even when nothing has been
        ' selected.
        getPositions()
        If selectedSongs.Items.Count = 0 Then
            MsgBox("No Songs Have Been Selected!", , "Song Solution")
            ComboBox1.Focus()
            Exit Sub
        End If

        generateShow()

        ' The song count is taken after generateShow, from the list as it stands then.
        _numSongs = selectedSongs.Items.Count

    End Sub

End Class
