' Indexes theme words against songs held in an OleDb database and shows preview pictures of a
' song's key or slides on the main form. Theme words live in themes, song links in songsByTheme,
' and songs are found by matching a transformed form of the word against deepIndex with LIKE. A
' lookup that finds no row is detected by the exception thrown when a column is read after a
' failed Read, and the Catch branch then inserts the missing row. Shared fields such as _selTheme,
' _themeID, _selSongID and _selThemeExists carry state between these routines and the helpers they
' call. The preview routines load Key.jpg or numbered Temp pictures into PBKey, and the hide and
' close routines dispose the image and close _myFileStream before the files are deleted. Option
' Compare Text makes the VB string comparisons here case-insensitive.
Option Compare Text

Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Links the chosen theme to every song listed in ComboBox1, one song at a time. An expired
    ''' license diverts to freeMode, and a missing theme stops with a message. After confirmation,
    ''' each song's pair is checked in songsByTheme and only missing pairs are saved through
    ''' saveOneTheme.
    ''' </summary>
    Private Sub cmdIndexAll_Click(sender As Object, e As EventArgs) Handles cmdIndexAll.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        Else
        End If
        ' With no theme chosen, SelectedItem is Nothing and the test is true, so the later
        ' ToString calls on it are never reached.
        If themeComboBox.SelectedItem = Nothing Then
            MsgBox("Please select a term from the list.  Cannot perform this action without a term to search.", , "Song Solution")
            Exit Sub
        End If
        ' Button5 is relabelled and clicked before the item count is taken, so the loop walks
        ' whatever list ComboBox1 holds after that click.
        Button5.Text = "A-Z"
        Button5.PerformClick()
        Dim myResponse As MsgBoxResult = MsgBox("WARNING!" _
                                                   + vbNewLine + vbNewLine + "This will index '" + themeComboBox.SelectedItem.ToString + "' " +
                                            " to all available songs enetered into your database.  It may be a lenghty process that will open, search within and close each song in succession.   " +
                                            "It could take several hours to perform.  You will not be able to perform any other operation until this is complete.  PowerPoint may become unresponsive and delay finishing without your input." + vbNewLine +
                                                   "                                         Continue?", MsgBoxStyle.YesNo,
                                                   "Song Solution - Index One Word Against All Songs")
        Dim continueChk As Boolean = True
        If myResponse = MsgBoxResult.Yes Then
            Try
                _selTheme = themeComboBox.SelectedItem.ToString
                Dim counter As Integer = 0
                Dim comboBoxCount As Integer = ComboBox1.Items.Count

                ComboBox1.SelectedIndex = counter
                ' Runs once, before the loop, because the query below reads _themeID for every
                ' song.
                getThemeID()

                For counter = 0 To comboBoxCount - 1
                    ComboBox1.SelectedIndex = counter

                    ' The title is placed in _selThemeSong before getThemeSongID runs; the query
                    ' then uses _selSongID.
                    _selThemeSong = ComboBox1.SelectedItem.ToString

                    getThemeSongID()
                    RTB2.Text = RTB2.Text + vbNewLine

                    Dim getThemeCMD As String
                    ' Closed first so the Open below does not fail on a connection that earlier
                    ' code left open.
                    SQLConn.Close()
                    Try
                        getThemeCMD = "SELECT themeID, songID FROM songsByTheme WHERE themeID = ? AND songID = ?"
                        SQLCMD = New OleDb.OleDbCommand(getThemeCMD, SQLConn)
                        With SQLCMD.Parameters
                            .Add("@themeID", OleDb.OleDbType.Integer).Value = _themeID
                            .Add("@songID", OleDb.OleDbType.Integer).Value = _selSongID
                        End With
                        SQLConn.Open()
                        Dim getThemeReader As OleDb.OleDbDataReader
                        getThemeReader = SQLCMD.ExecuteReader
                        ' If the pair is absent, Read returns False and Item(0) throws, so the
                        ' Catch block is the path for a song not yet linked; an already linked
                        ' song moves straight on.
                        getThemeReader.Read()
                        Dim getThemeInt As Integer = getThemeReader.Item(0)
                        SQLConn.Close()
                    Catch ex As Exception
                        SQLConn.Close()
                        ' The index and title are set again before saveOneTheme so the save
                        ' applies to this iteration's song.
                        ComboBox1.SelectedIndex = counter
                        _selThemeSong = ComboBox1.SelectedItem.ToString
                        saveOneTheme()
                        continueChk = False
                    Finally
                        SQLConn.Close()
                    End Try
                    continueChk = True
                Next

            Catch ex As Exception
                ' An error outside the per-song Try, such as one raised by getThemeSongID, ends
                ' the whole run here; songs linked so far stay linked.
                MsgBox(ex.Message, , "Song Solution")
            End Try
        Else
            MsgBox("Indexing Action Cancelled", , "Song Solution")
        End If
    End Sub

    Private Sub cmdIndexSingle_Click(sender As Object, e As EventArgs) Handles cmdIndexSingle.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        Else
        End If
        Try
            ' If either list has no selection, ToString on Nothing throws and the Catch shows the
            ' selection message instead of a prompt; an error raised inside saveOneTheme also
            ' lands there.
            Dim myResponse As MsgBoxResult = MsgBox("This will index " & themeComboBox.SelectedItem.ToString _
                       & "  to " & ComboBox1.SelectedItem.ToString & " Continue?", MsgBoxStyle.YesNo,
                               "Song Solution - Index Word Against Selected Song")
            If myResponse = MsgBoxResult.Yes Then
                saveOneTheme()
            Else
                MsgBox("Indexing Action Cancelled", , "Song Solution")
            End If
        Catch
            MsgBox("Please make sure you have selected a song and a word to index! New words must be added under Tools - Add Word To Index before attempting this action.", , "Song Solution - Selection Needed")
        End Try
    End Sub


    ''' <summary>
    ''' Makes the text in txtSearch a theme and links it to every song whose deepIndex contains a
    ''' shifted form of that text. Quotes are stripped, the theme row is inserted if absent,
    ''' getThemeID runs, then matching songs are listed in ComboBox1 and each missing songsByTheme
    ''' pair is inserted. An empty search box leaves ComboBox1 cleared and does nothing else.
    ''' </summary>
    Public Sub createThemeFromSearch()
        Dim myTextChar As String
        Dim newtext As String
        Dim lookForSomeText As String

        ComboBox1.Items.Clear()
        If txtSearch.Text = "" Then Exit Sub
        ' Single quotes are removed from both the box and _selTheme, so don't is stored and
        ' searched as dont.
        txtSearch.Text = Replace(txtSearch.Text, "'", "")
        _selTheme = Replace(txtSearch.Text, "'", "")

        'First check to see if this theme already exists
        SQLConn.Close()

        Try
            SQLCMD = New OleDb.OleDbCommand("SELECT theme FROM themes WHERE theme = ?", SQLConn)
            SQLCMD.Parameters.Add("@theme", OleDb.OleDbType.VarChar).Value = _selTheme
            SQLConn.Open()

            Dim SQLDR As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
            SQLDR.Read()
            ' A missing theme makes Read return False and SQLDR(0) throw, which the Catch turns
            ' into _selThemeExists = False and so into the insert below.
            _selTheme = SQLDR(0)
            SQLConn.Close()
            _selThemeExists = True
        Catch ex As Exception
            _selThemeExists = False
        Finally
            SQLConn.Close()
        End Try

        'If theme was not already found add it to the database
        If _selThemeExists = False Then
            Dim sqlAddTheme = "INSERT INTO themes (theme) VALUES (?)"

            SQLConn.Close()
            Try
                SQLConn.Open()
                SQLCMD = New OleDb.OleDbCommand(sqlAddTheme, SQLConn)
                SQLCMD.Parameters.Add("@theme", OleDb.OleDbType.VarChar).Value = _selTheme
                SQLCMD.ExecuteNonQuery()
                SQLConn.Close()
            Catch ex As Exception
                MsgBox("Failed adding theme '" & _selTheme & "' to database " & ex.Message)
                SQLConn.Close()
                ' On a failed insert the method stops before getThemeID, so no songs are searched
                ' or linked.
                Exit Sub
            Finally
                SQLConn.Close()
            End Try
            ' _selThemeExists is True on both paths from here; inside the song loop the Catch sets
            ' it False when a song has no link row.
            _selThemeExists = True
            Label7.Text = _selTheme + " Added"
        End If

        getThemeID()

        For Each c In txtSearch.Text
            myTextChar = c

            ' Each character's code is raised by two, so love becomes nqxg; the LIKE pattern below
            ' is built from this shifted text.
            newtext = newtext & Chr(Asc(myTextChar) + 2)

        Next

        ' The % on each side turns the match into a substring search; with the example above the
        ' pattern is %nqxg%.
        lookForSomeText = "%" & newtext & "%"

        Dim sqlSearchTheme = "SELECT songID, songTitle, deepIndex FROM songs WHERE deepIndex LIKE ?"

        Try
            SQLConn.Close()
            SQLCMD = New OleDb.OleDbCommand(sqlSearchTheme, SQLConn)
            SQLCMD.Parameters.Add("@deepIndex", OleDb.OleDbType.VarChar).Value = lookForSomeText
            SQLConn.Open()
            Dim SQLDR As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
            Dim counterTest As Integer
            ' At most 3000 rows are taken. Once Read returns False, reading songID throws and the
            ' outer Catch ends the loop, so the number of matching songs decides where it stops.
            For counterTest = 1 To 3000
                SQLDR.Read()

                _selSongID = SQLDR.Item("songID")

                Dim foundTitle As String = SQLDR.Item("songTitle")
                ComboBox1.Items.Add(foundTitle)
                ' SQLConn still carries the open songs reader, so the link check and insert run on
                ' SQLConn2.
                SQLConn2.Close()
                Try

                    Dim sqlGetSongTheme = "SELECT songID, themeID FROM songsByTheme WHERE songID = ? AND themeID = ?"

                    SQLConn2.Close()
                    SQLCMD = New OleDb.OleDbCommand(sqlGetSongTheme, SQLConn2)
                    With SQLCMD.Parameters
                        .Add("@songID", OleDb.OleDbType.Integer).Value = _selSongID
                        .Add("@themeID", OleDb.OleDbType.Integer).Value = _themeID
                    End With
                    SQLConn2.Open()

                    Dim SQLDR2 As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
                    SQLDR2.Read()
                    ' Succeeds only if the pair exists; otherwise SQLDR2(0) throws and the Catch
                    ' marks the song as unlinked. On success _selSongID is rewritten with the song
                    ' ID it already held.
                    _selSongID = SQLDR2(0)
                    SQLConn2.Close()
                Catch ex As Exception
                    _selThemeExists = False
                    SQLConn2.Close()
                Finally
                    SQLConn2.Close()
                End Try


                If _selThemeExists = False Then
                    Try

                        SQLConn2.Close()

                        Dim sqlSaveSongTheme = "INSERT INTO songsByTheme (songID, themeID) VALUES (?, ?)"
                        SQLConn2.Open()
                        SQLCMD = New OleDb.OleDbCommand(sqlSaveSongTheme, SQLConn2)
                        With SQLCMD.Parameters
                            .Add("@songID", OleDb.OleDbType.VarChar).Value = _selSongID
                            .Add("@themeID", OleDb.OleDbType.VarChar).Value = _themeID
                        End With
                        SQLCMD.ExecuteNonQuery()
                        SQLConn2.Close()
                        _selThemeExists = True
                    Catch ex As Exception
                        MsgBox("Cannot save Theme by Song to Database - " & ex.Message, , "Song Solution")
                        SQLConn2.Close()
                    Finally
                    End Try
                End If
            Next counterTest
        Catch
            ' Running past the last row, or any other error in the search, lands here and closes
            ' SQLConn, leaving ComboBox1 holding the titles added so far.
            SQLConn.Close()
        End Try
    End Sub

    Private Sub cmdTextThemeSearch_Click(sender As Object, e As EventArgs) Handles cmdTextThemeSearch.Click
        createThemeFromSearch()
        ' getThemes runs after createThemeFromSearch, which may have inserted a new theme row.
        getThemes()
    End Sub

    ''' <summary>
    ''' Repeats the createThemeFromSearch steps for every theme already in the themes table, linking
    ''' each to the songs whose deepIndex contains it. The theme list stays open on SQLConn3 while
    ''' SQLConn runs the theme check and song search and SQLConn2 runs the link checks and inserts,
    ''' so the three readers never share a connection. Each theme is written into txtSearch and
    ''' Button10's text while it is processed.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click


        Dim lookForSomeText As String

        Dim sqlSearchTheme = "SELECT theme FROM themes"
        SQLCMD = New OleDb.OleDbCommand(sqlSearchTheme, SQLConn3)
        SQLConn3.Open()
        Dim SQLDR As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
        Dim counter As Integer
        ' The outer For makes one pass: the Do While reads every theme, and the Exit For below
        ' leaves after it.
        For counter = 1 To 616
            Do While SQLDR.Read()
                txtSearch.Text = SQLDR.Item(0)
                Button10.Text = txtSearch.Text
                ComboBox1.Items.Clear()
                ' A theme stored as an empty string stops the whole run, with SQLConn3 closed
                ' first.
                If txtSearch.Text = "" Then
                    SQLConn3.Close()
                    Exit Sub
                End If
                txtSearch.Text = Replace(txtSearch.Text, "'", "")
                _selTheme = Replace(txtSearch.Text, "'", "")

                'First check to see if this theme already exists
                SQLConn.Close()

                Try
                    SQLCMD = New OleDb.OleDbCommand("SELECT theme FROM themes WHERE theme = ?", SQLConn)
                    SQLCMD.Parameters.Add("@theme", OleDb.OleDbType.VarChar).Value = _selTheme
                    SQLConn.Open()

                    Dim ExistsDR As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
                    ExistsDR.Read()
                    ' A theme read from the table is found here unless removing quotes changed it;
                    ' in that case the quote-free text is inserted below as a new theme.
                    _selTheme = ExistsDR(0)
                    SQLConn.Close()
                    _selThemeExists = True
                Catch ex As Exception
                    _selThemeExists = False
                Finally
                    SQLConn.Close()
                End Try

                'If theme was not already found add it to the database
                If _selThemeExists = False Then
                    Dim sqlAddTheme = "INSERT INTO themes (theme) VALUES (?)"

                    SQLConn.Close()
                    Try
                        SQLConn.Open()
                        SQLCMD = New OleDb.OleDbCommand(sqlAddTheme, SQLConn)
                        SQLCMD.Parameters.Add("@theme", OleDb.OleDbType.VarChar).Value = _selTheme
                        SQLCMD.ExecuteNonQuery()
                        SQLConn.Close()
                    Catch ex As Exception
                        MsgBox("Failed adding theme '" & _selTheme & "' to database " & ex.Message)
                        SQLConn.Close()
                    Finally
                        SQLConn.Close()
                    End Try
                    ' Unlike createThemeFromSearch, a failed insert does not end the method; the
                    ' run goes on to getThemeID and the song search for this theme.
                    _selThemeExists = True
                    Label7.Text = _selTheme + " Added"
                End If

                getThemeID()

                'Add a space to each side of the search text, encode it as deepIndex is stored, and a % on each end.
                lookForSomeText = "%" & encodeIndex(" " & txtSearch.Text & " ") & "%"
                Dim sqlSearchTheme2 = "SELECT songID, songTitle, deepIndex FROM songs WHERE deepIndex LIKE ?"

                Try
                    SQLConn.Close()
                    SQLCMD = New OleDb.OleDbCommand(sqlSearchTheme2, SQLConn)
                    SQLCMD.Parameters.Add("@deepIndex", OleDb.OleDbType.VarChar).Value = lookForSomeText
                    SQLConn.Open()
                    Dim SQLDR2 As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
                    Dim counterTest As Integer
                    ' Up to 2000 songs per theme. Running past the last row throws on the songID
                    ' read, the Catch below ends this theme's search, and the Do While moves on to
                    ' the next theme.
                    For counterTest = 1 To 2000
                        SQLDR2.Read()

                        _selSongID = SQLDR2.Item("songID")

                        Dim foundTitle As String = SQLDR2.Item("songTitle")
                        ComboBox1.Items.Add(foundTitle)
                        SQLConn2.Close()
                        Try

                            Dim sqlGetSongTheme = "SELECT songID, themeID FROM songsByTheme WHERE songID = ? AND themeID = ?"

                            SQLConn2.Close()
                            SQLCMD = New OleDb.OleDbCommand(sqlGetSongTheme, SQLConn2)
                            With SQLCMD.Parameters
                                .Add("@songID", OleDb.OleDbType.Integer).Value = _selSongID
                                .Add("@themeID", OleDb.OleDbType.Integer).Value = _themeID
                            End With
                            SQLConn2.Open()

                            Dim SQLDR3 As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
                            SQLDR3.Read()
                            _selSongID = SQLDR3(0)
                            SQLConn2.Close()
                        Catch ex As Exception
                            _selThemeExists = False
                            SQLConn2.Close()
                        Finally
                            SQLConn2.Close()
                        End Try

                        If _selThemeExists = False Then
                            Try

                                SQLConn2.Close()

                                Dim sqlSaveSongTheme = "INSERT INTO songsByTheme (songID, themeID) VALUES (?, ?)"
                                SQLConn2.Open()
                                SQLCMD = New OleDb.OleDbCommand(sqlSaveSongTheme, SQLConn2)
                                With SQLCMD.Parameters
                                    .Add("@songID", OleDb.OleDbType.VarChar).Value = _selSongID
                                    .Add("@themeID", OleDb.OleDbType.VarChar).Value = _themeID
                                End With
                                SQLCMD.ExecuteNonQuery()
                                SQLConn2.Close()
                                _selThemeExists = True
                            Catch ex As Exception
                                MsgBox("Cannot save Theme by Song to Database - " & ex.Message, , "Song Solution")
                                SQLConn2.Close()
                            Finally
                            End Try
                        End If
                    Next counterTest
                Catch
                    SQLConn.Close()
                End Try
            Loop
            ' The reader has given every theme and its connection is closed, so there is no next pass.
            SQLConn3.Close()
            Exit For
        Next counter

    End Sub


    Private Sub AddWordToIndexToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddWordToIndexToolStripMenuItem.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        Else
        End If
        ' InputBox returns an empty string both for a blank entry and for Cancel, so either case
        ' ends at the check below without touching the index.
        _findTheme = InputBox("You may add a word to your index here.  If you leave this blank nothing will be added.", "Add New Word To Index")
        If _findTheme = "" Then
            MsgBox("Input Cancelled", , "Song Solution - Index Entry Cancelled")
            Exit Sub
        End If
        ' The word reaches checkTheme through _findTheme, and getThemes runs afterwards.
        checkTheme()
        getThemes()
    End Sub

    Private Sub IndexSelectedSongToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IndexSelectedSongToolStripMenuItem.Click
        ' The menu items reuse the button handlers, so the license and selection checks there
        ' apply to them as well.
        cmdIndexSingle.PerformClick()
    End Sub

    Private Sub IndexAllSongsToWordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IndexAllSongsToWordToolStripMenuItem.Click
        cmdIndexAll.PerformClick()
    End Sub

    ''' <summary>
    ''' Refills ComboBox1 with the songs in the chosen key. Choosing Key, matched case-insensitively
    ''' under Option Compare Text, falls back to the full A-Z list through Button5.
    ''' </summary>
    Private Sub keyBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles keyBox.SelectedIndexChanged
        ComboBox1.Items.Clear()
        If keyBox.SelectedItem.ToString = "Key" Then
            Button5.Text = "A-Z"
            Button5.PerformClick()

        Else
            Try
                SQLConn.Close()
                Dim mySongCMD As String = "SELECT songTitle FROM songs WHERE songKey LIKE ?"
                SQLCMD = New OleDb.OleDbCommand(mySongCMD, SQLConn)
                ' Appending % makes a prefix match: choosing G gives the pattern G%, which matches
                ' every songKey that starts with G.
                SQLCMD.Parameters.Add("@songKey", OleDb.OleDbType.VarChar).Value = keyBox.SelectedItem.ToString + "%"
                SQLConn.Open()
                Dim mySongReader As OleDb.OleDbDataReader = SQLCMD.ExecuteReader

                Dim counter As Integer = 1
                Dim mySongTitle As String
                ' Reads up to 3000 titles. After the last row the Item read throws and the Catch
                ' closes the connection, which is how the loop normally ends.
                For counter = 1 To 3000
                    mySongReader.Read()
                    mySongTitle = mySongReader.Item("songTitle")

                    ComboBox1.Items.Add(mySongReader.Item("songTitle"))
                Next counter

            Catch
                SQLConn.Close()
            End Try
        End If
    End Sub

    Private Sub PBKey_Click(sender As Object, e As EventArgs) Handles PBKey.Click
        ' Each click toggles between actual size and stretched to fit the box.
        If PBKey.SizeMode = PictureBoxSizeMode.Normal Then
            PBKey.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            PBKey.SizeMode = PictureBoxSizeMode.Normal
        End If
        Exit Sub
    End Sub

    Private Sub lblPBkey_Click(sender As Object, e As EventArgs) Handles lblPBkey.Click
        ' Closes the preview with the routine for the current mode; hidePBKey2 handles the
        ' multi-slide mode, which uses the Temp pictures and the open stream.
        SlideBox.Visible = False
        If My.Settings.multiSlidePreview = False Then
            hidePBKey()
        Else
            hidePBKey2()
        End If
    End Sub

    Private Sub myHome_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' On Error Resume Next lets every cleanup step run even if an earlier one fails, for
        ' example when PBKey holds no image.
        On Error Resume Next
        If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then
            ' The image is disposed before Key.jpg is deleted below, because Image.FromFile keeps
            ' the file locked while the image is alive.
            PBKey.Image.Dispose()
        End If
        If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Update.txt") Then
            System.IO.File.Delete("C:\Program Files (x86)\PHSF\Update.txt")
        End If
        PBKey.Visible = False
        lblPBkey.Visible = False
        Dim keyFile As New System.IO.FileInfo("C:\Program Files (x86)\PHSF\Key.jpg")
        If keyFile.Exists Then
            keyFile.Delete()
        End If
        deleteMyFiles()

    End Sub

    ''' <summary>
    ''' Shows a preview picture of the selected song. With multi-slide preview off it displays
    ''' Key.jpg; with it on, it loads the numbered Temp pictures and then shows Key1.jpg. _sameSong
    ''' chooses between a full path that calls showKey2 and keeps Key1.jpg's stream open, and a
    ''' repeat path that skips showKey2 and closes the stream right after loading.
    ''' </summary>
    Private Sub cmdKeySig_Click(sender As Object, e As EventArgs) Handles cmdKeySig.Click
        ' The slide shown before is replaced, so its stream is closed and its file can be deleted.
        If _myFileStream IsNot Nothing Then _myFileStream.Close()
        deleteMyFiles()
        ' With no selection, SelectedItem is Nothing, which VB compares equal to an empty string,
        ' so the message shows and nothing else runs.
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song from the list of available songs.", , "No Song Selected")
            Return
        End If

        _songTitle = ComboBox1.SelectedItem.ToString

        If _sameSong = False Then
            If My.Settings.multiSlidePreview = False Then
                showKey()

                ' If Key.jpg is absent after showKey, PBKey keeps its previous state, but the
                ' close label is still shown.
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then
                    PBKey.Image = Image.FromFile("C:\Program Files (x86)\PHSF\Key.jpg")
                    PBKey.Visible = True
                End If
                lblPBkey.Visible = True
            Else
                showKey2()
                loadSlides()
                ' loadSlides has already cycled through the numbered pictures, so reopening
                ' Key1.jpg here leaves the first slide on screen.
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Temp\Key1.jpg") Then

                    ' The file is opened read-only; the image needs the stream open while it is
                    ' shown, so the stream is closed where the image is disposed or replaced. The
                    ' song form and the projector may write their own slide pictures over it meanwhile.
                    _myFileStream = New System.IO.FileStream("C:\Program Files (x86)\PHSF\Temp\Key1.jpg", System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                    PBKey.Image = Image.FromStream(_myFileStream)
                    PBKey.Visible = True
                    SlideBox.Visible = True
                End If
            End If
        Else
            If _sameSong = True Then
                If My.Settings.multiSlidePreview = False Then
                    showKey()

                    If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then
                        PBKey.Image = Image.FromFile("C:\Program Files (x86)\PHSF\Key.jpg")
                        PBKey.Visible = True
                    End If
                Else
                    loadSlides()

                    If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Temp\Key1.jpg") Then
                        ' Here the stream is closed and cleared straight after loading, so
                        ' hidePBKey2 and the next click find no stream left to close.
                        _myFileStream = New System.IO.FileStream("C:\Program Files (x86)\PHSF\Temp\Key1.jpg", System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        PBKey.Image = Image.FromStream(_myFileStream)
                        _myFileStream.Close()
                        _myFileStream = Nothing
                        PBKey.Visible = True
                        SlideBox.Visible = True
                    End If
                    PBKey.Visible = True
                    SlideBox.Visible = True
                End If
            End If


        End If

        killPP()
        Return
        If My.Settings.multiSlidePreview = False Then
            If ComboBox1.SelectedItem = "" Then
                MsgBox("Please select a song from the list of available songs.", , "No Song Selected")

            Else
                On Error Resume Next
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then
                    If PBKey.Visible = True Then
                        PBKey.Image.Dispose()
                    End If

                End If
                _songTitle = ComboBox1.SelectedItem.ToString

                showKey()
                lblPBkey.Visible = True
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then
                    PBKey.Image = Image.FromFile("C:\Program Files (x86)\PHSF\Key.jpg")
                End If
                PBKey.Visible = True
                _songTitle = Nothing
            End If
        Else
            _songTitle = ComboBox1.SelectedItem.ToString
            showKey2()
            loadSlides()
        End If

    End Sub

    ''' <summary>
    ''' Hides the single-picture preview. Disposing the image first releases Key.jpg; for the same
    ''' song the file is kept, and for another song it is deleted. The empty Catch means a failed
    ''' dispose or delete may leave the preview on screen with no message.
    ''' </summary>
    Public Sub hidePBKey()
        PBKey.SizeMode = PictureBoxSizeMode.Normal
        If _sameSong = True Then
            If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then
                PBKey.Image.Dispose()
            End If
            PBKey.Visible = False
            lblPBkey.Visible = False
        Else
            Try
                If PBKey.Visible = True Then
                    If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then
                        PBKey.Image.Dispose()
                    End If
                    PBKey.Visible = False
                    lblPBkey.Visible = False
                    Dim keyFile As New System.IO.FileInfo("C:\Program Files (x86)\PHSF\Key.jpg")
                    keyFile.Delete()
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hides the multi-slide preview. While SlideBox is showing, the image is disposed and
    ''' _myFileStream closed so the Temp pictures are no longer held. A different song then has its
    ''' boxes hidden and deleteMyFiles run. The second block, reached on every call, hides the boxes
    ''' for the same song and runs deleteMyFiles again for a different one.
    ''' </summary>
    Public Sub hidePBKey2()
        PBKey.SizeMode = PictureBoxSizeMode.Normal
        If SlideBox.Visible = True Then
            PBKey.Image.Dispose()
            If _myFileStream IsNot Nothing Then _myFileStream.Close()
            PBKey.Image = Nothing
        End If
        If _sameSong = False Then
            SlideBox.Visible = False
            PBKey.Visible = False
            PBKey.Image = Nothing
            lblPBkey.Visible = False
            deleteMyFiles()
        End If


        PBKey.Image = Nothing
        If _sameSong = True Then
            SlideBox.Visible = False
            PBKey.Visible = False
            lblPBkey.Visible = False

        Else
            PBKey.Image = Nothing
            deleteMyFiles()
        End If


    End Sub
    ''' <summary>
    ''' Makes sure the Temp folder exists, then loads each KeyN.jpg from 1 to _totalSlides that is
    ''' present into PBKey in turn, closing each stream after loading. PBKey ends on the
    ''' highest-numbered picture found: with _totalSlides at 3 and Key2.jpg missing, it shows
    ''' Key3.jpg.
    ''' </summary>
    Private Sub loadSlides()
        If System.IO.Directory.Exists("C:\Program Files (x86)\PHSF\Temp") = False Then
            System.IO.Directory.CreateDirectory("C:\Program Files (x86)\PHSF\Temp")
        End If

        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song from the list of available songs.", , "No Song Selected")
        Else
            On Error Resume Next
            lblPBkey.Visible = True
            Dim counter As Integer

            For counter = 1 To _totalSlides
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" + counter.ToString + ".jpg") Then

                    _myFileStream = New System.IO.FileStream("C:\Program Files (x86)\PHSF\Temp\Key" + counter.ToString + ".jpg", System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    PBKey.Image = Image.FromStream(_myFileStream)
                    _myFileStream.Close()
                    PBKey.Visible = True
                    SlideBox.Visible = True
                End If
            Next counter

            PBKey.Visible = True
            lblPBkey.Visible = False
            _songTitle = Nothing
            SlideBox.Visible = True
            ' If no picture existed, _myFileStream may be Nothing here; On Error Resume Next lets
            ' the method continue past this Close.
            _myFileStream.Close()
            _myFileStream = Nothing

        End If
    End Sub

    Private Sub txtNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumber.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next song and stops at the last one: with 5 items at index 4
            ' nothing changes, and with no selection (index -1) the first song is chosen.
            If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then ComboBox1.SelectedIndex = ComboBox1.SelectedIndex + 1

        End If
    End Sub

    Private Sub Label4_DoubleClick(sender As Object, e As EventArgs) Handles Label4.DoubleClick
    End Sub

    Private Sub BuildFileStructureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuildFileStructureToolStripMenuItem.Click
        buildMyFolders()
    End Sub
End Class
