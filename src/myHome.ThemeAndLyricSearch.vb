' Handles song and theme lookup, lyric word search, and lyric index editing against an OleDb
' database, and pulls lyric text out of PowerPoint slide files. Every query shares the one SQLConn
' and SQLCMD, and most routines close the connection before opening it. Results pass between
' routines through fields such as _selSongID, _themeID, _selTheme, _findTheme and _selThemeSong,
' so a caller must set the field that a lookup reads. The usual path is: open the theme panel,
' pick a theme to list its songs, pick a song, load its slide text into RTB2, trim it by selecting
' text, and save it as the encoded deepIndex. Option Compare Text makes the = and <> string tests
' in this file ignore case.
Option Compare Text

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.PowerPoint
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop.PowerPoint.Shape
Imports System.Data.OleDb
Imports System.String


Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the title held in _selThemeSong into a song ID in _selSongID, reading only the first
    ''' matching row. Closing SQLConn first lets it be opened again even if another routine left it
    ''' open, because Open on an already open connection throws.
    ''' </summary>
    Public Sub getThemeSongID()
        Dim sql As String
        Try
            sql = "SELECT songID FROM songs WHERE songTitle = ?"
            SQLConn.Close()
            SQLCMD = New OleDbCommand(sql, SQLConn)
            ' _selThemeSong must hold a title before this is called. If no song matches, Item
            ' throws and _selSongID is set to 0, which no song has, with no message.
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = _selThemeSong
            SQLConn.Open()
            Dim RDR = SQLCMD.ExecuteReader
            RDR.Read()
            _selSongID = RDR.Item(0)
            SQLConn.Close()
        Catch ex As Exception
            _selSongID = 0
            SQLConn.Close()
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Turns the theme name in _selTheme into _themeID. If the name is not found, the user is told
    ''' to add the theme, and _themeID keeps whatever value it held before; cmdWordSearch goes on to
    ''' use that value.
    ''' </summary>
    Private Sub getThemeID()
        Dim sql As String


        Try
            SQLConn.Close()
            sql = "SELECT themeID FROM themes WHERE theme = ?"
            SQLCMD = New OleDbCommand(sql, SQLConn)
            SQLCMD.Parameters.Add("@theme", OleDbType.VarChar).Value = _selTheme
            SQLConn.Open()
            Dim RDR = SQLCMD.ExecuteReader()
            RDR.Read()
            _themeID = RDR.Item(0)
            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Cannot find index for " & _selTheme & " Please go to Edit - Add Theme to add and save the desired search parameter." & "-" + ex.Message, MsgBoxStyle.OkOnly, "Song Solution")
            SQLConn.Close()
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Refills themeComboBox in theme order. The list is cleared first, so opening the theme panel
    ''' again does not add duplicates.
    ''' </summary>
    Private Sub getThemes()
        Dim sql As String
        themeComboBox.Items.Clear()
        Try
            sql = "SELECT * FROM themes ORDER BY theme ASC"
            SQLConn.Close()
            SQLCMD = New OleDbCommand(sql, SQLConn)
            SQLConn.Open()
            Dim RDR = SQLCMD.ExecuteReader()
            While RDR.Read()
                ' Item(1) is the second column of SELECT *, so the list shows whatever that column
                ' holds in the themes table.
                themeComboBox.Items.Add(RDR.Item(1))
            End While

            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Cannot find index for " & _selTheme & " Please go to Edit - Add Theme to add and save the desired search parameter." & "-" + ex.Message, MsgBoxStyle.OkOnly, "Song Solution")
            SQLConn.Close()
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Inserts _findTheme as a new theme row. It is reached from checkTheme only after no duplicate
    ''' was found.
    ''' </summary>
    Public Sub addNewTheme()
        Dim sql As String

        sql = "INSERT INTO themes (theme) VALUES (?)"
        SQLConn.Close()
        Try
            SQLConn.Open()
            SQLCMD = New OleDbCommand(sql, SQLConn)
            SQLCMD.Parameters.Add("@theme", OleDbType.VarChar).Value = _findTheme
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Failed adding theme '" & _findTheme & "' to database " & ex.Message)
            SQLConn.Close()
            ' Exit Sub skips the success message and leaves _findTheme set, so the same text can
            ' be tried again.
            Exit Sub
        Finally
            ' A Finally block runs on the Exit Sub path too, so the connection is closed on both
            ' outcomes. Closing it a second time has no effect.
            SQLConn.Close()
        End Try
        ' This runs only after a successful insert, and _findTheme is cleared for the next entry.
        MsgBox(_findTheme & " added to your database", MsgBoxStyle.OkOnly, "Successful Theme Entry")
        _findTheme = Nothing

    End Sub

    ''' <summary>
    ''' Checks whether _findTheme already exists and, if not, adds it. Apostrophes are stripped
    ''' first, so "Lord's" is checked and stored as "Lords". Because of Option Compare Text, a
    ''' stored "Grace" blocks a new "grace". A failed query falls through the Catch to addNewTheme
    ''' as well.
    ''' </summary>
    Private Sub checkTheme()
        _findTheme = Strings.Replace(_findTheme, "'", "")
        Dim storedTheme As String
        Dim sql As String
        sql = "SELECT theme FROM themes WHERE theme = ?"
        Try
            SQLConn.Close()
            SQLCMD = New OleDbCommand(sql, SQLConn)
            SQLCMD.Parameters.Add("@theme", OleDbType.VarChar).Value = _findTheme
            SQLConn.Open()
            Dim RDR = SQLCMD.ExecuteReader()
            ' Any returned row that equals the new theme ends the routine before addNewTheme can
            ' run.
            While RDR.Read
                storedTheme = CStr(RDR.Item(0))
                If storedTheme = _findTheme Then
                    MsgBox(storedTheme & " is already in your list.", MsgBoxStyle.OkOnly, "Song Solution - Checking For Index Item")
                    SQLConn.Close()
                    Exit Sub
                End If
            End While
            SQLConn.Close()
        Catch ex As Exception
            SQLConn.Close()
        Finally
        End Try
        addNewTheme()
    End Sub

    ''' <summary>
    ''' Enter or Right arrow clicks Button8, and Ctrl+Z or Left arrow clicks Button9. This lets the
    ''' song list be driven from the keyboard.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.Button8.PerformClick()
        End If
        If e.KeyCode = Keys.Right Then
            Me.Button8.PerformClick()
        End If
        If e.KeyCode = Keys.Z AndAlso e.Modifiers = Keys.Control Then
            Me.Button9.PerformClick()
        End If

        If e.KeyCode = Keys.Left Then
            Me.Button9.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Same lookup and update as btnUpdateLyrics_Click_2. This version writes RTB2's text to
    ''' deepIndex unchanged, without the encodeIndex step.
    ''' </summary>
    Private Sub btnUpdateLyrics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim _selSongTitle As String
        _selSongTitle = ComboBox1.SelectedItem.ToString
        Dim _selSongQuery As String
        Try
            _selSongQuery = "SELECT songID FROM songs WHERE songTitle = ?"
            SQLCMD = New OleDbCommand(_selSongQuery, SQLConn)
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = _selSongTitle
            SQLConn.Open()
            Dim RDR = SQLCMD.ExecuteReader
            RDR.Read()
            _selSongID = RDR.Item(0)
            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Cannot find index for " & _selSongTitle + "-" + ex.Message, MsgBoxStyle.OkOnly, "Song Solution")
            SQLConn.Close()
            Exit Sub
        Finally
        End Try
        SQLConn.Close()

        ' Only the numeric ID is joined into the SQL text. The lyric text goes in as a parameter.
        Dim updateIndex As String = "UPDATE songs SET deepIndex = ?  WHERE songID = " & _selSongID
        SQLConn.Open()
        SQLCMD = New OleDbCommand(updateIndex, SQLConn)
        SQLCMD.Parameters.Add("@deepIndex", OleDbType.LongVarWChar).Value = RTB2.Text
        SQLCMD.ExecuteNonQuery()
        SQLConn.Close()

    End Sub

    ''' <summary>
    ''' Runs only while _addingSongs is False. _priorSongID is taken at entry, so a number typed in
    ''' edit mode is saved to the song that was selected when the change began.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If _addingSongs = False Then
            Dim _priorSongID = CStr(_selSongID)
            lblnumVerses.Text = ""
            If SlideBox.Visible = True Then
                SlideBox.Visible = False
            End If
            ' When btnSearch2 is hidden, the theme panel is open, so the new song's slides are
            ' loaded into RTB2 at once through btnLyrics.
            If btnSearch2.Visible = False Then
                Me.Label7.Visible = False
                Label7.Text = ""
                btnLyrics.PerformClick()
            End If

            If ComboBox1.SelectedItem = "" Then
                Exit Sub
            Else
                If wordPanel.Visible = True Then
                    _selThemeSong = ComboBox1.SelectedItem.ToString
                End If
                songUse.Items.Clear()
                ' These six service items have no usage history, so getSongUse is skipped for
                ' them. Because of Option Compare Text, the match ignores case.
                If ComboBox1.SelectedItem <> "Prayer" AndAlso ComboBox1.SelectedItem <> "Collection" AndAlso ComboBox1.SelectedItem <> "Welcome and Announcements" AndAlso ComboBox1.SelectedItem <> "Scripture Reading" AndAlso ComboBox1.SelectedItem <> "Lords Supper" AndAlso ComboBox1.SelectedItem <> "Sermon" Then
                    getSongUse()
                End If
                _songTitle = ComboBox1.SelectedItem.ToString
                ' A checked chkBoxNumber means the user is editing a song number. For example,
                ' with song ID 12 held and "345" typed, picking another song runs UPDATE songs SET
                ' songNumber='345' WHERE songID = 12, then clears the box.
                If chkBoxNumber.Checked = True Then
                    If txtNumber.Text <> "" Then
                        Try
                            'open connection to DB
                            SQLConn.Open()
                            ' The number is stored as text, which matches the quoted comparison
                            ' used in searchNumber.
                            SQLCMD = New OleDbCommand("UPDATE songs Set songNumber=? WHERE songID = " & _priorSongID, SQLConn)
                            SQLCMD.Parameters.Add("@songNumber", OleDbType.VarChar).Value = txtNumber.Text
                            SQLCMD.ExecuteNonQuery()
                            SQLConn.Close()
                        Catch ex As Exception
                            SQLConn.Close()
                        Finally
                            SQLConn.Close()
                        End Try
                    End If
                    chkBoxNumber.Checked = False
                    getSongNumber()
                    ' The looked-up number is shown, and the per-song fields are cleared before
                    ' the key preview is hidden.
                    txtNumber.Text = _songNumber
                    _songTitle = Nothing
                    _songKey = Nothing
                    _startNote = Nothing
                    If My.Settings.multiSlidePreview = False Then
                        hidePBKey()
                    Else
                        hidePBKey2()
                    End If
                Else
                    getSongNumber()
                    txtNumber.Text = _songNumber
                    _songTitle = Nothing
                    _songKey = Nothing
                    _startNote = Nothing
                    If My.Settings.multiSlidePreview = False Then
                        hidePBKey()
                    Else
                        hidePBKey2()
                    End If
                    ' _sameSong is reset only on the normal branch, not after a number edit.
                    _sameSong = False
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Looks up a song by the number in txtNumber. Non-numeric text makes CInt throw, and the outer
    ''' empty Catch ignores it. Numbers outside 0 to 5000 do nothing. For example, "0042" becomes 42
    ''' and is matched as songNumber = '42'.
    ''' </summary>
    Private Sub searchNumber()

        ComboBox1.Text = ""
        Try


            Dim _songNum As Integer
            _songNum = CInt(txtNumber.Text)

            If _songNum >= 0 AndAlso _songNum <= 5000 Then
                SQLConn.Close()
                Try

                    SQLConn.Close()

                    Dim sql As String
                    ' _songNum is an Integer, so its text can only contain digits and a minus sign
                    ' before it goes into the quoted literal.
                    sql = "SELECT songTitle FROM songs WHERE songNumber = '" & _songNum.ToString & "'"
                    SQLCMD = New OleDbCommand(sql, SQLConn)
                    SQLConn.Open()
                    Dim RDR = SQLCMD.ExecuteReader()
                    RDR.Read()
                    ' If no song has that number, Item throws. The inner Catch then leaves
                    ' ComboBox1.Text empty.
                    ComboBox1.Text = RDR.Item(0)
                    SQLConn.Close()

                Catch ex As Exception
                    SQLConn.Close()
                Finally
                    SQLConn.Close()
                End Try
                ' Runs whether or not a title was found.
                Call getSongUse()


            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Searching is skipped while chkBoxNumber is checked, so typing a new number for a song does
    ''' not jump to another song.
    ''' </summary>
    Private Sub txtNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumber.TextChanged
        If chkBoxNumber.Checked = False Then
            Call searchNumber()
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole number so that typing replaces it.
    ''' </summary>
    Private Sub txtNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumber.Click
        txtNumber.SelectAll()
    End Sub
    ''' <summary>
    ''' Closes the lyric-editing panel and restores the normal layout. Button5's text is set to
    ''' "A-Z" before it is clicked, so the click runs that mode.
    ''' </summary>
    Private Sub btnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHide.Click
        txtSearch.Text = ""
        searchPanel.Visible = False
        btnThemSearch.Visible = True
        btnSearch2.Visible = True
        Panel2.Visible = False
        cmdCompare.Visible = False
        btnUpdateLyrics.Visible = False
        btnLyrics.Visible = False
        cmdChoose.Visible = True
        Label3.Visible = True
        RTB1.Visible = True
        RTB2.Visible = False
        txtNumber.Visible = True
        chkBoxNumber.Visible = True
        RTB2.Text = ""
        Button5.Text = "A-Z"
        Button5.PerformClick()
    End Sub
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        btnSearch2.PerformClick()
    End Sub
    ''' <summary>
    ''' Searches the encoded deepIndex column for the typed words and lists matching titles in
    ''' ComboBox1.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ComboBox1.Items.Clear()

        Dim strSngName As String
        txtSearch.Text = Strings.Replace(txtSearch.Text, "'", "")
        Dim newSearch As String
        Dim newLtr As String
        Dim newSngWd As String
        Dim strSrch As String
        newSearch = txtSearch.Text
        ' Each character is shifted up two character codes; for example, "love" becomes "nqxg".
        ' newSngWd starts as Nothing, which concatenation treats as empty. An empty search gives
        ' "%%", which matches every non-null deepIndex.
        For Each ltr In newSearch
            newLtr = ltr
            newSngWd = newSngWd & Chr(Asc(newLtr) + 2)
        Next
        strSrch = "%" & newSngWd & "%"
        Dim strComSearch As String

        strComSearch = "SELECT songTitle, deepIndex FROM songs WHERE deepIndex LIKE ?"



        Try
            SQLConn.Close()

            SQLCMD = New OleDbCommand(strComSearch, SQLConn)
            SQLCMD.Parameters.Add("@deepIndex", OleDbType.VarChar).Value = strSrch
            SQLConn.Open()
            Dim currentSearch As Integer

            Dim RDR = SQLCMD.ExecuteReader()

            ' Reads up to 3000 rows. When the rows run out, Read returns False, Item then throws,
            ' and the empty Catch ends the loop. The count label therefore reflects the rows
            ' actually read.
            For currentSearch = 1 To 3000
                RDR.Read()
                strSngName = RDR.Item("songTitle")
                ComboBox1.Items.Add(strSngName)
                lblSongsCounted.Text = ComboBox1.Items.Count & " songs found"
            Next

        Catch ex As Exception
        End Try
        lblSongsCounted.Text = ComboBox1.Items.Count & " songs found"

        SQLConn.Close()
        ' Right-aligns the label inside the search box. For example, with a box width of 300 and a
        ' label width of 80, Left is 300 - 104 = 196.
        lblSongsCounted.Left = txtSearch.Width - (lblSongsCounted.Width * 1.3)
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSearch.PerformClick()
        End If
    End Sub

    Private Sub btnSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSrch.Click
        txtSearch.Text = ""
        lblSongsCounted.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the theme panel, loads the theme list, and sizes the panel to RTB1's width.
    ''' </summary>
    Private Sub btnSearch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch2.Click
        wordPanel.Visible = True
        getThemes()
        btnSearch2.Visible = False
        btnThemSearch.Visible = False
        keyBox.Visible = False
        wordPanel.Width = RTB1.Width
        txtNumber.Visible = False
        chkBoxNumber.Visible = False
        themeComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Removes the text selected in RTB2 from the whole box. RTB2_MouseUp has just copied that
    ''' selection into txtReplace. String.Replace removes every copy in one pass, so the next
    ''' IndexOf normally returns -1 and the loop ends. With no selection, nothing changes.
    ''' </summary>
    Private Sub cleanRTB()
        'remove unwanted text
        Dim replaceText As String
        replaceText = ""
        If RTB2.SelectedText.Length > 0 Then
            Dim pattern As String = txtReplace.Text
            Dim matchPosition As Integer = RTB2.Text.IndexOf(RTB2.SelectedText)
            While matchPosition < RTB2.Text.Length And matchPosition >= 0
                RTB2.SelectionStart = matchPosition
                RTB2.SelectionLength = pattern.Length
                ' Setting Text replaces the selection set just above, so those two lines do not
                ' affect the result.
                RTB2.Text = RTB2.Text.Replace(pattern, replaceText)
                On Error Resume Next
                matchPosition = RTB2.Text.IndexOf(pattern, matchPosition + 1)
            End While
        End If
    End Sub
    ''' <summary>
    ''' Each mouse-up in RTB2 removes every copy of the selected text, then saves the result through
    ''' btnUpdateLyrics. A plain click with no selection still saves.
    ''' </summary>
    Private Sub RTB2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RTB2.MouseUp
        txtReplace.Text = RTB2.SelectedText
        Call cleanRTB()
        btnUpdateLyrics.PerformClick()
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        txtSearch.Text = ""
    End Sub

    Private Sub cmdCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompare.Click
        Dim strSongTitle As String = ""
        Dim strFolder As String = ""
        RTB2.Text = ""
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        End If
        strSongTitle = ComboBox1.SelectedItem.ToString
        ' The presentation path is drive\tph_<format>\<first letter>\<title>.ppt, and 16x9 adds a
        ' suffix, e.g. "Amazing Grace" gives ...\tph_16x9\A\Amazing Grace_16x9.ppt.
        strFolder = strSongTitle.Substring(0, 1)
        If _userFormat = "16x9" Then
            _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & strFolder & "/" & strSongTitle & "_" & _userFormat & ".ppt"
        Else
            _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & strFolder & "/" & strSongTitle & ".ppt"
        End If

        If Not IO.File.Exists(_selThemeSong) Then
            MsgBox(strSongTitle & " not found in your song files or cannot be opened.  You may need to install your PowerPoint slides on your local hard drive.", , "Song Not Found")
            Exit Sub
        End If

        ' Starts a new PowerPoint instance, makes it visible, and then minimizes it while the
        ' slides are read.
        Dim myApp As New Microsoft.Office.Interop.PowerPoint.Application()
        Dim myPre As Microsoft.Office.Interop.PowerPoint.Presentation = myApp.Presentations.Open(_selThemeSong, MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
        myApp.Visible = MsoTriState.msoTrue
        myApp.WindowState = PpWindowState.ppWindowMinimized
        ' _selThemeSong is set back from the file path to the plain title, so later lookups such
        ' as getThemeSongID receive a title.
        _selThemeSong = ComboBox1.SelectedItem.ToString
        Dim objSlide As Slide
        Dim objShape As Microsoft.Office.Interop.PowerPoint.Shape
        Dim lyrics As String
        lyrics = ""
        ' Edition suffixes are removed so that credit lines naming the base title are matched. For
        ' example, "Holy-SFP" becomes "Holy".
        strSongTitle = Strings.Replace(strSongTitle, "-SFP", "")
        strSongTitle = Strings.Replace(strSongTitle, "-GSC", "")
        strSongTitle = Strings.Replace(strSongTitle, "-Pftl", "")
        Try
            ' ActivePresentation is the one just opened, since this PowerPoint instance was
            ' created by this routine.
            For Each objSlide In myApp.ActivePresentation.Slides
                For Each objShape In objSlide.Shapes

                    If objShape.HasTextFrame Then
                        If objShape.TextFrame.HasText Then
                            If InStr(objShape.TextFrame.TextRange.Text, "SollaLin.com", CompareMethod.Text) = 0 Then
                                If InStr(objShape.TextFrame.TextRange.Text, "Words and Music by", CompareMethod.Text) = 0 Then
                                    If InStr(objShape.TextFrame.TextRange.Text, "Words & Music by", CompareMethod.Text) = 0 Then
                                        If InStr(objShape.TextFrame.TextRange.Text, "Words by", CompareMethod.Text) = 0 Then
                                            If InStr(objShape.TextFrame.TextRange.Text, "Words:", CompareMethod.Text) = 0 Then
                                                If InStr(objShape.TextFrame.TextRange.Text, "c - " & strSongTitle, CompareMethod.Text) = 0 Then
                                                    If InStr(objShape.TextFrame.TextRange.Text, "C - " & strSongTitle, CompareMethod.Text) = 0 Then
                                                        If InStr(objShape.TextFrame.TextRange.Text, "copyright", CompareMethod.Text) = 0 Then
                                                            If InStr(objShape.TextFrame.TextRange.Text, "Copyright", CompareMethod.Text) = 0 Then
                                                                lyrics = lyrics & vbNewLine & objShape.TextFrame.TextRange.Text
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                Next
            Next
        Catch
        End Try


        ' Removes the verse labels "1." through "7." before the lone digits are removed below.
        lyrics = Strings.Replace(lyrics, "1.", "")
        lyrics = Strings.Replace(lyrics, "2.", "")
        lyrics = Strings.Replace(lyrics, "3.", "")
        lyrics = Strings.Replace(lyrics, "4.", "")
        lyrics = Strings.Replace(lyrics, "5.", "")
        lyrics = Strings.Replace(lyrics, "6.", "")
        lyrics = Strings.Replace(lyrics, "7.", "")
        lyrics = Strings.Replace(lyrics, "C - " & strSongTitle, "")
        lyrics = Strings.Replace(lyrics, "'", "")
        lyrics = Strings.Replace(lyrics, "''", "")
        RTB2.Text = lyrics
        ' Removes the digits 1 through 9 wherever they appear, including any inside the lyric
        ' lines.
        RTB2.Text = RTB2.Text.Replace("1", "")
        RTB2.Text = RTB2.Text.Replace("2", "")
        RTB2.Text = RTB2.Text.Replace("3", "")
        RTB2.Text = RTB2.Text.Replace("4", "")
        RTB2.Text = RTB2.Text.Replace("5", "")
        RTB2.Text = RTB2.Text.Replace("6", "")
        RTB2.Text = RTB2.Text.Replace("7", "")
        RTB2.Text = RTB2.Text.Replace("8", "")
        RTB2.Text = RTB2.Text.Replace("9", "")
        RTB2.Text = RTB2.Text.Replace("10", "")
        RTB2.Text = RTB2.Text.Replace("c - " & strSongTitle, "")
        ' Removes every hyphen, including those inside words.
        RTB2.Text = RTB2.Text.Replace("-", "")
        ' Closes the presentation and quits the PowerPoint instance started above.
        myPre.Close()
        myApp.Quit()
        RTB2.SelectionStart = 1

    End Sub

    ''' <summary>
    ''' Saves RTB2's text as the encoded deepIndex of the selected song in two steps: title to song
    ''' ID, then the update. "Update Complete" appears only when both steps succeed.
    ''' </summary>
    Private Sub btnUpdateLyrics_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateLyrics.Click
        Dim _selSongTitle As String = ""
        Try
            _selSongTitle = ComboBox1.SelectedItem.ToString
            Dim _selSongQuery As String
            _selSongQuery = "SELECT songID FROM songs WHERE songTitle = ?"
            SQLCMD = New OleDbCommand(_selSongQuery, SQLConn)
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = _selSongTitle
            SQLConn.Open()
            Dim RDR = SQLCMD.ExecuteReader
            RDR.Read()
            _selSongID = RDR.Item(0)
            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Cannot find index for " & _selSongTitle + "-" + ex.Message, MsgBoxStyle.OkOnly, "Song Solution")
            SQLConn.Close()
            Exit Sub
        Finally
        End Try
        SQLConn.Close()

        ' The song ID comes from the title lookup above; a failed lookup has already left.
        Dim updateIndex As String = "UPDATE songs SET deepIndex = ?  WHERE songID = " & _selSongID
        Try
            SQLConn.Open()
            SQLCMD = New OleDbCommand(updateIndex, SQLConn)
            ' LongVarWChar is used so lyrics longer than a short text field can be stored in
            ' deepIndex, encoded as the lyric search looks for them.
            SQLCMD.Parameters.Add("@deepIndex", OleDbType.LongVarWChar).Value = encodeIndex(RTB2.Text)
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Cannot save the index - " & ex.Message, , "Song Solution")
            SQLConn.Close()
            Exit Sub
        Finally
        End Try
        Me.Label7.Visible = True
        Me.Label7.Text = "Update Complete"
    End Sub

    ''' <summary>
    ''' The lyrics button reuses cmdCompare_Click to load the slides.
    ''' </summary>
    Private Sub btnLyrics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLyrics.Click
        cmdCompare_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Lists the songs linked to the chosen theme through the songsByTheme join. If no theme is
    ''' selected, SelectedItem is Nothing, ToString throws, and the list stays empty.
    ''' </summary>
    Private Sub cmdWordSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWordSearch.Click
        'search for themes.
        ComboBox1.Items.Clear()
        Try


            _selTheme = themeComboBox.SelectedItem.ToString
            getThemeID()
            SQLConn.Close()
            Dim strThemeSearch As String
            ' _themeID comes from getThemeID and is joined into the SQL text as a number.
            strThemeSearch = "SELECT songs.songTitle FROM songsByTheme INNER JOIN songs ON songsByTheme.songID = songs.songID WHERE songsByTheme.themeID = " & _themeID
            SQLCMD = New OleDbCommand(strThemeSearch, SQLConn)
            SQLConn.Open()


            Dim RDR = SQLCMD.ExecuteReader
            Dim i As Integer
            ' Uses the same up-to-3000-rows pattern as btnSearch_Click; the Catch below ends the
            ' loop once the rows run out.
            For i = 1 To 3000
                RDR.Read()
                Dim temp As String = RDR.Item("songTitle")
                ComboBox1.Items.Add(RDR.Item("songTitle"))
            Next
        Catch
        End Try

        ' Picks singular or plural wording for the count.
        If ComboBox1.Items.Count = 1 Then
            Label7.Text = "1 Song Found"

        Else
            Label7.Text = ComboBox1.Items.Count.ToString & " Songs Found"
        End If
        Label7.Visible = True
        SQLConn.Close()
        ' Right-aligns the count label inside the theme box, in the same way as lblSongsCounted
        ' but with a factor of 1.2.
        Label7.Left = themeComboBox.Width - (Label7.Width * 1.2)

    End Sub

    ''' <summary>
    ''' Closes the theme panel, shows the number and key controls again, and relists songs A-Z
    ''' through Button5.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        wordPanel.Visible = False
        btnSearch2.Visible = True
        btnThemSearch.Visible = True
        Panel2.Visible = False
        Label7.Visible = False
        keyBox.Visible = True
        txtNumber.Visible = True
        chkBoxNumber.Visible = True
        Button5.Text = "A-Z"
        Button5.PerformClick()
    End Sub

    ''' <summary>
    ''' Picking a theme runs the theme search at once.
    ''' </summary>
    Private Sub themeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles themeComboBox.SelectedIndexChanged
        cmdWordSearch.PerformClick()
    End Sub

End Class
