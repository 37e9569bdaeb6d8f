' Builds two search indexes for songs stored as PowerPoint files in a per-format folder, driving
' PowerPoint through Office Interop and writing through the shared OleDb connection SQLConn.
' saveThemes and saveOneTheme open song presentations, search slide text for a theme's word, and
' add a songsByTheme row linking song and theme when no such row exists; saveThemes covers every
' song in ComboBox1 against theme IDs 350 to 501, while saveOneTheme covers only the selected song
' and the theme picked in themeComboBox. getSongText, reached from the All Songs menu item,
' gathers the lyric text of each song into songs.deepIndex and stores its position in
' My.Settings.lyricsSong so an interrupted run can resume. The methods share form fields:
' _selThemeSong first holds the file path and is then reset to the bare title before
' getThemeSongID runs, and later queries read _selSongID, _themeID and _selTheme. Option Compare
' Text makes the = string tests here, such as the format check, case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Net.Mail
Imports System.DirectoryServices
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint
Imports Microsoft.Win32

Partial Public Class myHome

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Links every song in ComboBox1 to every theme whose word appears in its slides, and leaves
    ''' the titles of matching presentations in selectedSongs.
    ''' </summary>
    Sub saveThemes()
        Dim songCount As Integer = ComboBox1.Items.Count
        Dim f As Integer
        Dim i As Integer
        ' Cleared first so selectedSongs lists only the songs matched in this run.
        selectedSongs.Items.Clear()
        For i = 0 To songCount - 1
            ' Each song is selected in turn so that its title can be read from SelectedItem.
            ComboBox1.SelectedIndex = i
            Dim songTitle As String = ComboBox1.SelectedItem.ToString
            ' The first character of the title names the subfolder. An empty title makes Substring
            ' throw here, outside the Try, which ends the whole run.
            Dim folderLetter As String = songTitle.Substring(0, 1)
            If _userFormat = "16x9" Then
                ' Example: title "Amazing Grace" in format 16x9 gives <drive>/tph_16x9/A/Amazing
                ' Grace_16x9.ppt; in format 4x3 the else branch gives <drive>/tph_4x3/A/Amazing
                ' Grace.ppt.
                _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & songTitle & "_" & _userFormat & ".ppt"
            Else
                _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & songTitle & ".ppt"
            End If
            ' A failure anywhere for this song, such as a missing file, lands in the Catch at the
            ' end, which closes the connection and moves on to the next song.
            Try
                Dim ppApp As PowerPoint.Application = New PowerPoint.Application
                Dim ppPres As PowerPoint.Presentation
                ' The arguments open the file with ReadOnly false, Untitled false and WithWindow
                ' true; the window is then minimised.
                ppPres = ppApp.Presentations.Open(_selThemeSong, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue)
                ppApp.Visible = Microsoft.Office.Core.MsoTriState.msoTrue
                ppApp.WindowState = PowerPoint.PpWindowState.ppWindowMinimized
                ' From here on _selThemeSong holds the bare title, not the path.
                _selThemeSong = songTitle
                getThemeSongID() 'id=0 on first of set
                ' Theme IDs 350 to 501 are tried one by one, so 152 lookups are done for every
                ' song.
                For f = 350 To 501
                    Try
                        Dim SqlString As String = "SELECT themeID, theme FROM themes WHERE themeID = " & f
                        SQLCMD = New OleDbCommand(SqlString, SQLConn)
                        SQLConn.Open()
                        Dim SQLResults As OleDbDataReader = SQLCMD.ExecuteReader
                        ' An ID with no theme, or a failed lookup, is passed over, so the slide
                        ' scan below never runs with the previous theme.
                        If SQLResults.Read() = False Then
                            SQLConn.Close()
                            Continue For
                        End If
                        ' _selTheme becomes the word searched for in the slides, and _themeID
                        ' equals f for the rest of this pass.
                        _themeID = SQLResults.Item(0)
                        _selTheme = SQLResults.Item(1)
                        SQLConn.Close()
                    Catch ex As Exception
                        ' _selTheme in this message still holds the word from the previous theme,
                        ' because the failed lookup never assigned it.
                        MsgBox("Cannot find index for " & _selTheme & " Please go to Tools - Add Word To Index to add and save the desired search parameter.-" & ex.Message, , "Song Solution")
                        SQLConn.Close()
                        Continue For
                    End Try
                    Label7.Text = _themeID & " - " & _selTheme
                    ' The slide and shape variables are untyped, so these loops use late binding
                    ' on the COM objects.
                    For Each objslide In ppApp.ActivePresentation.Slides
                        For Each objShape In objslide.Shapes
                            If objShape.HasTextFrame = True Then
                                Dim oSearchRange As PowerPoint.TextRange
                                oSearchRange = objShape.TextFrame.TextRange
                                ' With only the word given, Find uses its default settings (no
                                ' case match, no whole-word match), so a theme word also matches
                                ' inside longer words.
                                Dim fndTextRange = oSearchRange.Find(_selTheme)
                                Do While Not fndTextRange Is Nothing
                                    With fndTextRange
                                        ' The next search begins after Start + Length - 1.
                                        ' Example: a hit at Start 5 with Length 4 makes the next
                                        ' search look after character 8.
                                        fndTextRange = oSearchRange.Find(_selTheme, .Start + .Length - 1)
                                    End With
                                    Dim done As Boolean = False
                                    Try
                                        ' A row already linking this theme and song is what marks
                                        ' the pair as done.
                                        Dim SqlString As String = "SELECT themeSongsID FROM songsBytheme WHERE themeID = " & f & " AND songID = " & _selSongID
                                        SQLCMD = New OleDbCommand(SqlString, SQLConn)
                                        SQLDA = New OleDbDataAdapter(SQLCMD)
                                        SQLDataSet = New DataSet
                                        SQLDA.Fill(SQLDataSet)
                                        SQLConn.Open()
                                        Dim SQLResults As OleDbDataReader = SQLCMD.ExecuteReader
                                        SQLResults.Read()
                                        ' When no row exists, Read returns False and reading
                                        ' Item(0) throws; the empty Catch then leaves done as
                                        ' False, so the insert below runs.
                                        Dim key As String = SQLResults.Item(0)
                                        done = True
                                        SQLConn.Close()
                                    Catch ex As Exception
                                    End Try
                                    Label7.Text = _themeID & " - " & _selTheme
                                    Try
                                        ' A song already linked to this theme is not linked again.
                                        If done = True Then Exit Try
                                        SQLConn.Close()
                                        ' OleDb binds the ? placeholders by position, so the
                                        ' parameters must be added in the order songID, then
                                        ' themeID.
                                        Dim sqlset As String = "INSERT INTO songsByTheme (songID, themeID) VALUES (?, ?)"
                                        SQLConn.Open()
                                        SQLCMD = New OleDbCommand(sqlset, SQLConn)
                                        With SQLCMD.Parameters
                                            .Add("@songID", OleDbType.VarChar).Value = _selSongID
                                            ' _themeID was read from the row for f, so the link
                                            ' stores the same ID that the lookup used.
                                            .Add("@themeID", OleDbType.VarChar).Value = _themeID
                                        End With
                                        SQLCMD.ExecuteNonQuery()
                                        SQLConn.Close()
                                    Catch ex As Exception
                                        MsgBox("Cannot save Theme by Song to Database - " & ex.Message, , "Song Solution")
                                        SQLConn.Close()
                                    End Try
                                    ' The title comes from the presentation's file name. Example:
                                    ' "Amazing Grace_16x9.ppt" becomes "Amazing Grace_16x9", so
                                    ' the format suffix stays in the list.
                                    Dim title As String = Replace(ppApp.ActivePresentation.Name, ".ppt", "")
                                    ' A song can match many times across shapes and themes, but it
                                    ' is listed once.
                                    If selectedSongs.Items.Contains(title) = False Then
                                        selectedSongs.Items.Add(title)
                                    End If

                                Loop
                            End If
                        Next
                    Next
                Next
                ' The presentation is closed and PowerPoint quit for every song that got this far,
                ' before the next song opens a new application.
                ppPres.Close()
                ppApp.Quit()
            Catch
                SQLConn.Close()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Indexes only the song selected in ComboBox1 against the theme selected in themeComboBox, and
    ''' reports when it finishes.
    ''' </summary>
    Sub saveOneTheme()
        Dim songTitle As String = ComboBox1.SelectedItem.ToString
        Dim folderLetter As String = songTitle.Substring(0, 1)
        ' done starts as True and becomes False only when the link lookup below finds no row.
        Dim done As Boolean = True
        If _userFormat = "16x9" Then
            _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & songTitle & "_" & _userFormat & ".ppt"
        Else
            _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & songTitle & ".ppt"
        End If
        Try
            Dim ppApp As PowerPoint.Application = New PowerPoint.Application
            Dim ppPres As PowerPoint.Presentation
            ppPres = ppApp.Presentations.Open(_selThemeSong, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue)
            ppApp.Visible = Microsoft.Office.Core.MsoTriState.msoTrue
            ppApp.WindowState = PowerPoint.PpWindowState.ppWindowMinimized
            _selThemeSong = songTitle
            getThemeSongID() 'id=0 on first of set
            ' With no theme selected, SelectedItem is Nothing and this line throws into the outer
            ' Catch, which shows no message.
            _selTheme = themeComboBox.SelectedItem.ToString
            getThemeID()
            Try
                SQLConn.Close()
                ' Reads the ID and word again for the _themeID set by getThemeID, so _selTheme
                ' takes the stored spelling of the theme.
                Dim SqlString As String = "SELECT themeID, theme FROM themes WHERE themeID = " & _themeID
                SQLCMD = New OleDbCommand(SqlString, SQLConn)
                SQLConn.Open()
                Dim SQLResults As OleDbDataReader = SQLCMD.ExecuteReader
                SQLResults.Read()
                _themeID = SQLResults.Item(0)
                _selTheme = SQLResults.Item(1)
                SQLConn.Close()
            Catch ex As Exception
                MsgBox("Cannot find index for " & _selTheme & " Please go to Edit - Add Theme to add And save the desired search parameter.-" & ex.Message, , "Song Solution")
                SQLConn.Close()
            End Try

            For Each objslide As PowerPoint.Slide In ppApp.ActivePresentation.Slides
                For Each objShape As PowerPoint.Shape In objslide.Shapes
                    If objShape.HasTextFrame Then
                        Dim oSearchRange As PowerPoint.TextRange
                        oSearchRange = objShape.TextFrame.TextRange
                        ' The first search matches whole words only, without case, starting from
                        ' the beginning of the shape text; the follow-up search below uses Find's
                        ' defaults instead.
                        Dim fndTextRange As PowerPoint.TextRange = oSearchRange.Find(_selTheme, 0, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue)
                        Do While Not fndTextRange Is Nothing
                            With fndTextRange
                                fndTextRange = oSearchRange.Find(_selTheme, .Start + .Length - 1)
                            End With
                            Try
                                SQLConn.Close()
                                Dim SqlString As String = "SELECT themeSongsID FROM songsBytheme WHERE themeID = " & _themeID & " AND songID = " & _selSongID
                                SQLCMD = New OleDbCommand(SqlString, SQLConn)
                                SQLConn.Open()
                                Dim SQLResults As OleDbDataReader = SQLCMD.ExecuteReader
                                SQLResults.Read()
                                Dim key As Integer = SQLResults.Item(0)
                                SQLConn.Close()
                                ' An existing link means nothing is left to do for this song, so
                                ' the jump skips every remaining shape and slide and goes straight
                                ' to closing.
                                GoTo closePresentation
                            Catch ex As Exception
                                ' Reaching this Catch is the normal "no link yet" path: Item(0)
                                ' throws when Read found no row.
                                done = False
                                SQLConn.Close()
                            End Try
                            If done = False Then
                                Try
                                    SQLConn.Close()
                                    Dim sqlset As String = "INSERT INTO songsByTheme (songID, themeID) VALUES (?, ?)"
                                    SQLConn.Open()
                                    SQLCMD = New OleDbCommand(sqlset, SQLConn)
                                    With SQLCMD.Parameters
                                        .Add("@songID", OleDbType.VarChar).Value = _selSongID
                                        .Add("@themeID", OleDbType.VarChar).Value = _themeID
                                    End With
                                    SQLCMD.ExecuteNonQuery()
                                    SQLConn.Close()
                                Catch ex As Exception
                                    MsgBox("Cannot save Theme by Song to Database - " & ex.Message, , "Song Solution")
                                    SQLConn.Close()
                                End Try
                                ' Set back to True after the insert attempt. The next hit repeats
                                ' the lookup; once the new row is found, the jump above ends the
                                ' scan.
                                done = True
                            End If
                        Loop
                    End If
                Next
            Next
' Reached either by the jump or after every slide is scanned; the completion message shows only
' when no exception occurred earlier.
closePresentation:
            ppPres.Close()
            ppApp.Quit()
            MsgBox("Indexing of " & themeComboBox.SelectedItem.ToString & " and " & ComboBox1.SelectedItem.ToString & "completed.", , "Song Solution - Single Song Index Operation")
        Catch
            SQLConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deep indexing runs only while the license is current and the ccli setting is longer than six
    ''' characters (seven or more).
    ''' </summary>
    Private Sub AllSongsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllSongsToolStripMenuItem.Click
        If _licenseExpired = True Then
            freeMode()
        Else
            If Len(My.Settings.ccli) > 6 Then
                killPP()
                getSongText()
            Else
                MsgBox("Valid CCLi Entry Needed", , "Song Solution")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds songs.deepIndex for every song from the saved resume point onward, showing progress
    ''' in PB1 and lblPB.
    ''' </summary>
    Sub getSongText()
        ' Repeats the license check, so a direct call is gated the same way as the menu item.
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If
        'read through entire tph_4x3 index folder for all songs for inclusion in deep index
        If MsgBox("This routine will perform a deep index of all the songs in your tph_4x3 or tph_16x9 folder." & vbCrLf & _
                  "This will be performed for phrase searching only.  The results may vary between supplier of your song files. " & vbCrLf & _
                  "This may take two or more hours to run and will likely disrupt any other computer use.  If it fails or locks up it may be resumed later." & vbCrLf & _
                  "Do you wish to continue?", MsgBoxStyle.YesNo, "Song Solution - Preparing For Deep Indexing") = MsgBoxResult.Yes Then
            Panel4.Visible = True
            ' PB1.Value is later set to the song index f, which runs from 0 to Count - 1 and so
            ' stays within this maximum.
            PB1.Maximum = ComboBox1.Items.Count
            PB1.Value = 0
            'save currently selected songs list
            If selectedSongs.Items.Count > 0 Then
                OldText = RTB1.Text
                ' _emergencyText is set only while it is empty, so an earlier saved copy is not
                ' overwritten.
                If _emergencyText = "" Then : _emergencyText = RTB1.Text : End If
                saveSongList()
                Button6.Visible = True
            End If
            setUpDeepIndex()
            _addingSongs = True
            SQLConn.Close()
            ' A value above 0 is the index of the last song finished by an interrupted run.
            Dim start As Integer = My.Settings.lyricsSong
            If start > 0 Then
                'give choice to continue or restart
                If MsgBox("Your last Index effort was interrupted. Choose YES to Start from where the effort ended or," & vbCrLf & _
                       "NO to Restart from the beginning of your list", MsgBoxStyle.YesNo, "Song Solution - Previous Deep Indexing Interrupted") = MsgBoxResult.No Then
                    start = 0
                End If
                ' Only a restart clears the index; resuming keeps the songs already indexed.
                If start = 0 Then deleteDeepIndex()
                ' Called again after a possible deleteDeepIndex, so the index is set up again
                ' before any song is written.
                setUpDeepIndex()
            End If
            'start index routine here
            Dim finish As Integer = ComboBox1.Items.Count - 1
            Dim f As Integer
            Dim selLetter As String = ""
            Dim selSongName As String = ""
            Dim deep As String = ""
            selectedSongs.Items.Clear()
            For f = start To finish
                PB1.Value = f
                lblPB.Text = f.ToString & " of " & finish.ToString
                lblPB.Refresh()
                ' DoEvents lets the form repaint and handle input during the long run.
                Application.DoEvents()
                ' / gives a Double. Example: with finish 200, f = 91 gives 0.455 and a white
                ' label, while f = 92 gives 0.46 and the bar's colour. With a single song, 0/0 is
                ' NaN, the test is False, and the label takes the bar's colour.
                If f / finish <= 0.455 Then : lblPB.BackColor = Color.White : Else : lblPB.BackColor = PB1.ForeColor : End If
                ComboBox1.SelectedIndex = f
                selSongName = ComboBox1.SelectedItem.ToString
                RTB1.Text = "Indexing: " & selSongName
                selLetter = selSongName.Substring(0, 1)
                If _userFormat = "16x9" Then
                    _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & selLetter & "/" & selSongName & "_" & _userFormat & ".ppt"
                Else
                    _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & selLetter & "/" & selSongName & ".ppt"
                End If
                Try
                    deep = ""
                    Dim App As PowerPoint.Application = New PowerPoint.Application
                    Dim pres As PowerPoint.Presentation
                    ' When the file is missing, pres stays Nothing; ActivePresentation then throws
                    ' in the inner Try, deep stays empty, the UPDATE stores an empty index for the
                    ' current _selSongID, and pres.Close throws into the outer Catch after the
                    ' position has been saved.
                    If System.IO.File.Exists(_selThemeSong) Then
                        pres = App.Presentations.Open(_selThemeSong, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue)
                    End If
                    App.Visible = Microsoft.Office.Core.MsoTriState.msoTrue
                    App.WindowState = PowerPoint.PpWindowState.ppWindowMinimized
                    ' The bare title replaces the path before getThemeSongID runs.
                    _selThemeSong = ComboBox1.SelectedItem.ToString
                    getThemeSongID() 'id=0 on first of set
                    deep = ""
                    ' The suffix tags are removed so that the "c - " and "C - " filters below use
                    ' the title without them. Example: "Holy-SFP" is tested as "c - Holy".
                    selSongName = Replace(selSongName, "-SFP", "")
                    selSongName = Replace(selSongName, "-GSC", "")
                    selSongName = Replace(selSongName, "-PftL", "")
                    Try
                        For Each objSlide As PowerPoint.Slide In App.ActivePresentation.Slides
                            For Each objShape As PowerPoint.Shape In objSlide.Shapes
                                If objShape.HasTextFrame Then
                                    If objShape.TextFrame.HasText Then
                                        Dim oSearchRange As PowerPoint.TextRange
                                        oSearchRange = objShape.TextFrame.TextRange
                                        ' A shape is skipped whole if its text contains any of
                                        ' these markers. CompareMethod.Text makes each test
                                        ' case-insensitive, so the capitalised pairs match the
                                        ' same text.
                                        If InStr(objShape.TextFrame.TextRange.Text, "SollaLin.com", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "c - " & selSongName, CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "C - " & selSongName, CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "copyright", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "Copyright", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "1 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "2 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "3 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "4 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "5 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "6 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "7 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "8 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "9 - ", CompareMethod.Text) = 0 _
                                        AndAlso InStr(objShape.TextFrame.TextRange.Text, "10 - ", CompareMethod.Text) = 0 Then
                                            ' Each kept shape's text is added after a line break,
                                            ' so a non-empty deep starts with vbCrLf.
                                            deep = deep & vbCrLf & objShape.TextFrame.TextRange.Text
                                        End If
                                    End If
                                End If
                            Next
                        Next
                    Catch
                    End Try
                    deep = Replace(deep, "c - " & selSongName, "") 'remove copyright
                    deep = Replace(deep, "1 - " & selSongName, "") 'remove copyright
                    deep = Replace(deep, "2 - " & selSongName, "") 'remove copyright
                    deep = Replace(deep, "3 - " & selSongName, "") 'remove copyright
                    deep = Replace(deep, "4 - " & selSongName, "") 'remove copyright
                    deep = Replace(deep, "5 - " & selSongName, "") 'remove copyright
                    deep = Replace(deep, "6 - " & selSongName, "") 'remove copyright
                    deep = Replace(deep, "7 - " & selSongName, "") 'remove copyright
                    ' Every "1." through "7." is removed wherever it occurs. Example: "Verse 1.
                    ' Amazing" becomes "Verse  Amazing".
                    deep = Replace(deep, "1.", "") 'remove numbers
                    deep = Replace(deep, "2.", "") 'remove numbers
                    deep = Replace(deep, "3.", "") 'remove numbers
                    deep = Replace(deep, "4.", "") 'remove numbers
                    deep = Replace(deep, "5.", "") 'remove numbers
                    deep = Replace(deep, "6.", "") 'remove numbers
                    deep = Replace(deep, "7.", "") 'remove numbers
                    deep = Replace(deep, "C - " & selSongName, "") 'remove week of worship info
                    ' Apostrophes are stripped from the stored text. Example: "don't" is stored as
                    ' "dont".
                    deep = Replace(deep, "'", "")
                    deep = Replace(deep, "''", "")

                    ' RTB2 shows the cleaned text; when deep is empty, it keeps the previous
                    ' song's text.
                    If Len(deep) > 0 Then
                        If Len(deep) < 36 Then ' short songs older songs without full lyrics
                            RTB2.Text = deep
                        Else
                            RTB2.Text = deep
                        End If
                    End If
                    'save to song record here
                    SQLConn.Close()
                    Try
                        ' The ? placeholders are bound by position, so deepIndex must be added
                        ' before songID.
                        Dim SqlString As String = "UPDATE songs SET deepIndex = ?  WHERE songID = ?"
                        SQLConn.Open()
                        SQLCMD = New OleDbCommand(SqlString, SQLConn)
                        With SQLCMD.Parameters
                            .AddWithValue("@deepIndex", deep)
                            .AddWithValue("@songID", _selSongID)
                        End With
                        SQLCMD.ExecuteNonQuery()
                        SQLConn.Close()
                    Catch ex As Exception
                        MsgBox("Cannot save the index of " & ComboBox1.SelectedItem.ToString & " - " & ex.Message, , "Song Solution")
                        SQLConn.Close()
                    End Try
                    ' Progress is saved after the update and before pres.Close. A song whose Close
                    ' fails is still recorded as finished. The last song ends the run, so it is
                    ' set back to 0 and the next run is not taken as interrupted.
                    My.Settings.lyricsSong = If(f = finish, 0, f)
                    My.Settings.Save()
                    ' This runs only after the position is saved, so a failure here or earlier in
                    ' the song is swallowed by the empty Catch and the loop moves on.
                    pres.Close()
                    deep = ""
                Catch
                End Try
            Next
            Panel4.Visible = False
            ' Runs only after the loop finishes, not on the cancel branch.
            encryptIndex()
        Else
            MsgBox("Deep Index Canceled", MsgBoxStyle.Information, "Song Solution")
            PB1.Visible = False
        End If

        ' These steps run whether the user confirmed or cancelled: the adding flag is cleared,
        ' cmdClear is clicked and killPP is called.
        _addingSongs = False
        cmdClear.PerformClick()
        killPP()
    End Sub

End Class
