Option Compare Text
Imports System.DirectoryServices
Imports System.Data.OleDb
Imports System.Object


Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    Private Sub CalendarChange() Handles RBAM.Click, RBPM.Click

        'Used to change the view when the Absense calendar is being used
        'Save the current setlist
        'Save the emergency setlist
        Dim dateText, newText As String

        dateText = DTP1.Value.ToShortDateString
        newText = ""

        ' OldText is taken only while no past plan is being viewed, as in the song-use view, so
        ' Button6 brings back the working plan as the user left it. Only a call made while the
        ' counter is 0 copies the plan into _emergencyText.
        If Button6.Visible = False Then

            OldText = RTB1.Text

        End If

        If _calendarChange = 0 Then

            If _emergencyText = "" Then

                _emergencyText = RTB1.Text

            End If
            _calendarChange = _calendarChange + 1

        End If

        RTB1.Text = ""
        Try


            Dim bAM As Boolean, sAMPM As String

            If RBAM.Checked = True Then
                bAM = True
                sAMPM = "AM"
            Else
                bAM = False
                sAMPM = "PM"
            End If

            SQLConn.Close()

            SQLCMD = New OleDb.OleDbCommand( _
            "SELECT userID, svcPlan, usedDate, serviceID FROM servicePlan WHERE usedDate = #" & dateText & "# AND AM = " & bAM, SQLConn)
            SQLConn.Open()

            Dim r As OleDbDataReader
            Dim i As Integer = 0


            r = SQLCMD.ExecuteReader


            While r.Read

                _userIDHx = r(0)
                newText = r(1)
                DTP1.Value = r(2)
                _serviceID = r(3)

                If i = 1 Then
                    sAMPM = "PM"
                End If

                RTB1.Text = RTB1.Text & vbNewLine & vbNewLine & _
                "This " & sAMPM & " Worship plan was saved by hxText on: " & _
                DTP1.Value & vbNewLine & vbNewLine & _
                newText & vbNewLine & vbNewLine & _
                "Do NOT make changes if you plan to Recycle!"

                i += 1

            End While

            SQLConn.Close()
            getHxUser()

            If _userNameHx <> "" Then

                ' Every "hxText" placeholder is replaced, ignoring case.
                RTB1.Text = Replace(RTB1.Text, "hxText", _userNameHx, 1, , CompareMethod.Text)
                RTB1.SelectionStart = RTB1.TextLength
                RTB1.ScrollToCaret()

            End If

        Catch ex As Exception
            MsgBox("Cannot load the Worship Plan for this date - " & ex.Message, , "Song Solution")
            SQLConn.Close()

        Finally

        End Try

        saveSongList()

        ' The return button appears only for past dates, and the recycle button only when a plan
        ' was found.
        If DTP1.Value < Today() Then
            Button6.Visible = True
        End If

        If RTB1.Text <> "" Then
            cmdRecycle.Visible = True
        End If

    End Sub

    Private Sub RecycleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecycleToolStripMenuItem.Click, cmdRecycle.Click

        recycleSongs()

    End Sub

    Private Sub recycleSongs()

        ' When the license has expired, freeMode runs instead of any recycling.
        If _licenseExpired = True Then

            freeMode()
            Exit Sub

        Else

            Dim newText As String
            Dim addThis As String

            ' This flag tells Button6 not to put the old plan back over the reused songs.
            _recycle = True

            selectedSongs.Items.Clear()
            newText = ""

            Try

                For h = 4 To Me.RTB1.Lines.Length - 3

                    'Put the RTB1 line into a string

                    addThis = RTB1.Lines(h) & If(h < RTB1.Lines.Length - 1, Environment.NewLine, "")

                    newText = newText & addThis


                    'Remove the enumerated links in the list of songs
                    ' Only the number before the first " - " is stripped, so "45 - Psalm 23" keeps
                    ' the digits of its title.
                    Dim numbered() As String = Split(addThis, " - ", 2)
                    If numbered.Length = 2 AndAlso IsNumeric(numbered(0)) Then addThis = numbered(1)

                    'Remove the static service plan items

                    'Welcome and Announcements
                    If InStr(addThis, "Welcome and Announcements" & " - " & "Welcome and Announcements", CompareMethod.Text) <> 0 Then

                        addThis = Replace(addThis, " - " & "Welcome and Announcements", "")

                    End If

                    'Prayer
                    If InStr(addThis, "Prayer" & " - " & "Prayer") <> 0 Then

                        addThis = Replace(addThis, " - " & "Prayer", "")

                    End If

                    'Lords Supper

                    If InStr(addThis, "Lords Supper" & " - " & "Lords Supper", CompareMethod.Text) <> 0 Then

                        addThis = Replace(addThis, " - " & "Lords Supper", "")

                    End If

                    'Collection
                    If InStr(addThis, "Collection" & " - " & "Collection", CompareMethod.Text) <> 0 Then

                        addThis = Replace(addThis, " - " & "Collection", "")

                    End If

                    'Sermon
                    If InStr(addThis, "Sermon" & " - " & "Sermon", CompareMethod.Text) <> 0 Then

                        addThis = Replace(addThis, " - " & "Sermon", "", 1, , CompareMethod.Text)


                    End If


                    If InStr(addThis, "Scripture Reading" & " - " & "Scripture Reading") <> 0 Then

                        addThis = Replace(addThis, " - " & "Scripture Reading", "")

                    End If

                    'Resource = NIB and On Screen

                    If InStr(addThis, "NIB" & " - ") <> 0 Then

                        addThis = Replace(addThis, "NIB" & " - ", "")

                    End If

                    If InStr(addThis, "On Screen" & " - ") <> 0 Then

                        addThis = Replace(addThis, "On Screen" & " - ", "")

                    End If

                    'Remove line feeds
                    addThis = Replace(addThis, Environment.NewLine, "")

                    Try

                        SQLConn.Close()

                        ' Only lines whose cleaned text exactly matches a stored song title
                        ' survive. With no match, r(0) throws, addThis becomes empty and the line
                        ' is dropped.
                        Dim srchStmt As String = "SELECT songTitle FROM songs WHERE songTitle = ?"

                        SQLCMD = New OleDb.OleDbCommand(srchStmt, SQLConn)
                        SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = addThis
                        SQLConn.Open()
                        Dim r As OleDbDataReader
                        r = SQLCMD.ExecuteReader()

                        r.Read()
                        addThis = r(0)
                        SQLConn.Close()

                    Catch ex As Exception

                        addThis = ""

                    End Try

                    If addThis <> "" Then


                        selectedSongs.Items.Add(addThis)

                    End If

                Next

            Catch ex As Exception

            End Try

            ' The box is left holding only the plan text, without the header and footer, so a
            ' later save stores the reused plan alone.
            RTB1.Text = newText

        End If

    End Sub

    Sub getHxUser()

        Try


            SQLConn.Close()

            SQLCMD = New OleDb.OleDbCommand("Select userName FROM users WHERE userID =" & _userIDHx, SQLConn)
            SQLConn.Open()

            Dim r As OleDbDataReader
            r = SQLCMD.ExecuteReader()

            While r.Read

                _userNameHx = r(0)

            End While

            SQLConn.Close()

        Catch ex As Exception

        Finally


        End Try

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click, SaveToolStripMenuItem.Click

        Dim checkDate As Integer

        ' DayOfWeek 0 is Sunday. On a Sunday checkDate stays 0, which is not MsgBoxResult.No, so
        ' the save goes ahead without asking.
        If Not DTP1.Value.DayOfWeek = DayOfWeek.Sunday Then

            checkDate = MsgBox("The Date you have selected Is Not a SUNDAY.  Is this what you want to do?", MsgBoxStyle.YesNo, "Song Solution - Day Of Week Chosen Is Not Sunday")

        End If

        If checkDate = MsgBoxResult.No Then

            MsgBox("Save Canceled", , "Song Solution Action Canceled")
            GoTo TheEnd

        Else

            Try


                SQLConn.Close()

                ' "0" in _userID means no user has been chosen.
                If _userID = "0" Then

                    MsgBox("Please Select a user!", , "Song Solution - No User Identified")
                    ComboBox2.Focus()
                    GoTo TheEnd
                Else

                    If RTB1.Text = "" Then

                        MsgBox("No entries have been made.  There Is Nothing To save.", MsgBoxStyle.Information, "Nothing To Save")
                        GoTo TheEnd

                    Else

                        Dim bAM As Boolean

                        If RBAM.Checked = True Then
                            bAM = True
                        Else
                            bAM = False
                        End If



                        SQLConn.Close()

                        Dim insertQuery As String = "INSERT INTO servicePlan (userID, svcPlan, usedDate, AM) VALUES (?, ?, ?, ?)"

                        SQLConn.Open()

                        SQLCMD = New OleDbCommand(insertQuery, SQLConn)
                        With SQLCMD.Parameters
                            .Add("@userID", OleDbType.VarChar).Value = _userID
                            .Add("@svcPlan", OleDbType.VarChar).Value = RTB1.Text
                            .Add("@svcDate", OleDbType.Date).Value = DTP1.Value.ToShortDateString
                            .Add("@AM", OleDbType.Boolean).Value = bAM
                        End With

                        SQLCMD.ExecuteNonQuery()
                        SQLConn.Close()

                        ''Tells the user that they have been added
                        MsgBox("Plan Saved for " & ComboBox2.Text, , "Song Solution")

                    End If
                End If

            Catch ex As Exception

                MsgBox("Cannot save Service Plan to Database - " & ex.Message, , "Song Solution")

            Finally


            End Try

        End If

        ' This runs after every save attempt, including one whose insert failed. The GoTo exits
        ' for a cancel, a missing user and an empty plan skip it, so song history is written only
        ' when a save was tried.
        getSongID()

TheEnd:

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

        ' Mono raises this with no selection while the chosen user is removed.
        If ComboBox2.SelectedItem Is Nothing Then Exit Sub
        _userName = ComboBox2.SelectedItem.ToString
        ' The chosen user is kept in settings so it carries over to the next run.
        My.Settings.lastUser = _userName
        My.Settings.Save()

        getUserID()

    End Sub

    Private Sub remSelected()
        ''Removes the selected song title from the dropdown list

        Dim rmvStr As String

        Try

            If ComboBox1.SelectedItem.ToString = "" Then

                MsgBox("Please select the song that you want removed from the dropdown list.", , "Song Selection Needed")
                GoTo TheEnd

            Else

                _songTitle = ComboBox1.SelectedItem.ToString

                getSongNumber()

                ' A song number of "0", or none, is written in the plan as "000", so the removal
                ' text must use the same form.
                If _songNumber = "0" Or _songNumber = "" Then
                    _songNumber = "000"
                End If

                rmvStr = vbLf & _songNumber & " - " & ComboBox1.SelectedItem.ToString

                ' Removing with the preceding line feed first avoids leaving an empty line.
                ' Otherwise the song is the first line and goes with its trailing line feed, and
                ' the bare removal covers a plan holding only this song. Mono's RichTextBox keeps the
                ' CR LF line ends the plan was written with, where Windows gives LF alone.
                RTB1.Text = RTB1.Text.Replace(vbCrLf, vbLf)
                If InStr(RTB1.Text, rmvStr, CompareMethod.Text) <> 0 Then

                    selectedSongs.FindString(_songTitle)
                    selectedSongs.Items.Remove(_songTitle)
                    RTB1.Text = Replace(RTB1.Text, rmvStr, "", 1, , CompareMethod.Text)

                Else

                    rmvStr = _songNumber & " - " & ComboBox1.SelectedItem.ToString & vbLf
                    selectedSongs.FindString(_songTitle)
                    selectedSongs.Items.Remove(_songTitle)
                    RTB1.Text = Replace(RTB1.Text, rmvStr, "", 1, , CompareMethod.Text)

                    rmvStr = _songNumber & " - " & ComboBox1.SelectedItem.ToString
                    RTB1.Text = Replace(RTB1.Text, rmvStr, "", 1, , CompareMethod.Text)

                End If

            End If

        Catch ex As Exception

        Finally

        End Try

TheEnd:

    End Sub

    Sub getSongID()

        Dim listCount As Integer = selectedSongs.Items.Count
        Dim songTitle As String


        For i = 0 To listCount - 1
            songTitle = selectedSongs.Items(i).ToString

            Try

                SQLConn.Close()

                Dim srchStmt As String = "SELECT songID FROM songs WHERE songTitle = ?"
                SQLCMD = New OleDb.OleDbCommand(srchStmt, SQLConn)
                SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = songTitle
                SQLConn.Open()
                Dim r As OleDbDataReader
                r = SQLCMD.ExecuteReader()

                r.Read()
                ' A title with no match makes r(0) throw, and the catch skips saveHx, so that song
                ' gets no history row.
                _selSongID = r(0)
                SQLConn.Close()

                saveHx()

            Catch ex As Exception
                SQLConn.Close()

            Finally

            End Try

        Next

    End Sub

    Sub getLyrics()
        'Get Lyrics from the currently selected song
        Dim songTitle As String
        Dim ret As String

        ret = ""

        songTitle = ComboBox1.SelectedItem.ToString

        Try


            Dim myLyricQuery As String = "SELECT songID FROM songs WHERE songTitle = ?"

            SQLConn.Close()

            SQLCMD = New OleDb.OleDbCommand(myLyricQuery, SQLConn)
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = songTitle
            SQLConn.Open()
            Dim r As OleDbDataReader
            r = SQLCMD.ExecuteReader()

            r.Read()
            ' If no title matches, _selSongID keeps its previous value and the lyric query below
            ' uses that ID.
            _selSongID = r(0)
            SQLConn.Close()

        Catch ex As Exception
            SQLConn.Close()

        Finally

        End Try

        Try
            SQLConn.Close()

            Dim lyricQuery As String = "SELECT deepIndex FROM songs WHERE songID =" & _selSongID
            SQLCMD = New OleDb.OleDbCommand(lyricQuery, SQLConn)
            SQLConn.Open()
            Dim r As OleDbDataReader
            r = SQLCMD.ExecuteReader()

            r.Read()
            ret = r(0)
            SQLConn.Close()

        Catch ex As Exception
        End Try

        RTB2.Text = ret

        'Replacing charcters to make the lyrics neater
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
        RTB2.Text = RTB2.Text.Replace("c - " & songTitle, "")
        RTB2.Text = RTB2.Text.Replace("-", "")
        RTB2.Text = RTB2.Text.Replace("C " & songTitle, "")
        RTB2.Text = RTB2.Text.Replace("c " & songTitle, "")

        Try

            RTB2.Find(txtSearch.Text)

            Dim sString As String = txtSearch.Text

            For o = 0 To RTB2.TextLength - 1

                ' When the term is absent, IndexOf returns -1 and setting SelectionStart throws.
                ' The catch leaves the lyrics without bold.
                RTB2.SelectionStart = RTB2.Text.IndexOf(sString)
                RTB2.SelectionLength = sString.Length
                RTB2.SelectionFont = New Font(RTB2.Font, FontStyle.Bold)
                RTB2.SelectionStart = 0
                RTB2.SelectionLength = 0
            Next

        Catch ex As Exception

        End Try

    End Sub

    Sub saveHx()
        'Save the songs that are put into the list

        Dim dateText As String
        Dim saveAMPMHx As Integer

        'Actually saving to the history list 

        'Service Date and Time

        dateText = DTP1.Value.ToShortDateString

        If RBAM.Checked Then
            ' The history table takes the AM flag as 1 or 0.
            saveAMPMHx = 1
        Else
            saveAMPMHx = 0
        End If

        Try

            'Actually saving to the history list
            Dim saveHxList As String = "INSERT INTO history (songID, usedDate, userID, AM) VALUES (" & _
                _selSongID & ", '" & dateText & "', " & _
                _userID & ", " & saveAMPMHx & ")"

            SQLConn.Open()

            SQLCMD = New OleDbCommand(saveHxList, SQLConn)
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()

        Catch ex As Exception

            ''Tells the user that they have been added
            MsgBox("Could not save song use history. - " & ex.Message, , "Song Solution")

        Finally


        End Try

    End Sub

    Sub saveIndex()

        Dim indexWord As String = InputBox("Please enter the word you wish to add.", "Enter New Index Term")
        If indexWord = "" Then Exit Sub

        Try

            SQLConn.Close()

            Dim insertQuery As String = "INSERT INTO themes (theme) VALUES (?)"

            SQLConn.Open()
            SQLCMD = New OleDbCommand(insertQuery, SQLConn)
            SQLCMD.Parameters.Add("@theme", OleDbType.VarChar).Value = indexWord
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()

        Catch ex As Exception

            ''Tells the user that they have been added
            MsgBox("Could not save index word. - " & ex.Message, , "Song Solution")

        Finally
            SQLConn.Close()


        End Try

    End Sub

    Private Sub getSongUse()

        'Get Song Use and Songs could be played from within the application
        'The history list does not have to change, but the other list does when this procedure is called.

        Dim mySong As String

        ' With Option Compare Text and late binding, a missing selection compares equal to an
        ' empty string, so having no selection also shows this message.
        If ComboBox1.SelectedItem = "" Then

            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub

        End If

        mySong = ComboBox1.SelectedItem.ToString
        _mySongUse = ""

        Try

            Dim myLyricQuery As String = "SELECT songID FROM songs WHERE songTitle = ?"

            SQLCMD = New OleDb.OleDbCommand(myLyricQuery, SQLConn)
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = mySong
            SQLConn.Open()
            Dim r As OleDbDataReader
            r = SQLCMD.ExecuteReader()

            r.Read()
            _selSongID = r(0)
            SQLConn.Close()

        Catch ex As Exception
            SQLConn.Close()

        Finally

        End Try

        songUse.Items.Clear()
        SQLConn.Close()

        Try

            Dim songHxQuery As String = "SELECT history.usedDate, users.userName  FROM (users INNER JOIN history ON users.userID=history.userID) WHERE history.songID = " & _selSongID & " ORDER BY history.usedDate ASC"

            SQLCMD = New OleDb.OleDbCommand(songHxQuery, SQLConn)
            SQLConn.Open()

            Dim r As OleDbDataReader
            r = SQLCMD.ExecuteReader()

            While r.Read()

                ' Only the date part of the stored date-time is kept. songUse_SelectedIndexChanged
                ' splits the entry on "-" to get the date back, so the date text must contain no
                ' hyphen.
                _mySongUse = r(0).ToString.[Split](" ")(0)
                _userNameSongHx = r(1).ToString
                songUse.Items.Add(_mySongUse & "-" & _userNameSongHx)

            End While
            SQLConn.Close()

        Catch ex As Exception
        Finally
            SQLConn.Close()

        End Try

        _mySongUse = Nothing

        SQLConn.Close()

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub songUse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles songUse.SelectedIndexChanged

        Dim servicedate, newText As String

        newText = ""

        ' OldText is taken only while no past plan is being viewed, so Button6 brings back the
        ' working plan rather than a viewed one.
        If Button6.Visible = False Then

            OldText = RTB1.Text

        End If

        Try

            SQLConn.Close()
            servicedate = songUse.SelectedItem.ToString.[Split]("-")(0)

            ' Only the date is matched, so the morning and evening plans for that day are both
            ' appended.
            SQLCMD = New OleDb.OleDbCommand("SELECT userID, svcPlan, usedDate FROM servicePlan WHERE usedDate = #" & servicedate & "#", SQLConn)
            SQLConn.Open()

            Dim r2 As OleDbDataReader
            r2 = SQLCMD.ExecuteReader

            While r2.Read

                _userIDHx = r2(0)
                newText = newText + vbNewLine & vbNewLine & r2(1)

            End While

            SQLConn.Close()
            ' The header names the user from the last matching row.
            getHxUser()

            ' The footer is the one CalendarChange writes, which recycleSongs stops before.
            RTB1.Text = "This Worship plan was saved by " & _userNameHx & " for: " & servicedate _
            & vbNewLine & vbNewLine & newText & vbNewLine & vbNewLine & "Do NOT make changes if you plan to Recycle!"

        Catch ex As Exception
            MsgBox("Cannot find a record on this date." & ex.Message, , "No Worship Plan Exists")
            SQLConn.Close()
        End Try

        saveSongList()
        Button6.Visible = True
        cmdRecycle.Visible = True

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' A nonzero counter stops CalendarChange from copying the plan again.
        _calendarChange = 3
        cmdRecycle.Visible = False

        If _workingAMPM = "AM" Then
            RBAM.Checked = True
        Else
            RBPM.Checked = True
        End If

        DTP1.Value = _workingDate
        selectedSongs.Enabled = True
        Button12.Enabled = True
        cmdUp.Enabled = True

        Button6.Visible = False

        _Report = False

        ' After a recycle, the reused songs and plan text stay in place. Otherwise the saved plan
        ' text and song list come back.
        If _recycle = False Then


            'set the songlist to the _songlist.  Must get working date and AM PM variables as well

            RTB1.Text = OldText

            selectedSongs.Items.Clear()

            ' _selSongList is read up to index 100 and stops at the first empty slot. Each slot is
            ' cleared as it is copied, so the list is restored only once.
            For i = 0 To 100

                If _selSongList(i) = Nothing Then Exit Sub

                selectedSongs.Items.Add(_selSongList(i))
                _selSongList(i) = Nothing

            Next

        End If

        _recycle = False

    End Sub

    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        ' move the selected song in the selected list box up one

        Dim movedSong, pushedSong As String

        ' movedSong is the name of the first song in the Presentation Songs list.  _songTitle is the second song in the list.

        If selectedSongs.SelectedItem = "" Then
            MsgBox("Please select a song from the Presentation Songs to move.", , "No song selected.")
            Exit Sub
        End If

        If selectedSongs.SelectedIndex > 0 Then

            Dim z As Integer = selectedSongs.SelectedIndex - 1
            selectedSongs.Items.Insert(z, selectedSongs.SelectedItem)
            ' The old entry is now two below the copy. Mono's ListBox does not move the selection
            ' down with the insert, so it is removed by its place, not by SelectedIndex.
            selectedSongs.Items.RemoveAt(z + 2)
            ' Keeps the moved song selected at its new position.
            selectedSongs.SelectedIndex = z

        Else
            ' The first song cannot move up, so its plan line stays where it is.
            Exit Sub
        End If

        songLbl.Text = selectedSongs.SelectedItem.ToString
        movedSong = selectedSongs.SelectedItem.ToString
        _songTitle = movedSong
        getSongNumber()
        ' Missing or zero song numbers appear as "000" in the plan text, so the line built here
        ' must match.
        If _songNumber = "" Then
            _songNumber = "000"
        End If
        If _songNumber = "0" Then
            _songNumber = "000"
        End If
        movedSong = _songNumber & " - " & _songTitle
        _songNumber = " "
        ' The song just pushed down is selected to build its plan line, and the selection goes
        ' back to the moved song afterwards.
        selectedSongs.SelectedIndex = selectedSongs.SelectedIndex + 1
        pushedSong = selectedSongs.SelectedItem.ToString
        _songTitle = pushedSong
        getSongNumber()
        If _songNumber = "" Then
            _songNumber = "000"
        End If
        If _songNumber = "0" Then
            _songNumber = "000"
        End If
        pushedSong = _songNumber & " - " & _songTitle
        ' pushedSong is the song that sat above the moved one in the plan. Its line is blanked to
        ' a bare line feed, then the moved song's line is rewritten as itself followed by that
        ' song, so the two lines swap. The double line feed left behind is then removed.
        ' String.Replace is case-sensitive, unlike the VB Replace calls that pass
        ' CompareMethod.Text. The line ends are first made LF, as Windows' RichTextBox
        ' gives them and Mono's does not.
        RTB1.Text = RTB1.Text.Replace(vbCrLf, vbLf)
        RTB1.Text = RTB1.Text.Replace(pushedSong, vbLf)
        RTB1.Text = RTB1.Text.Replace(movedSong, "New Text" & vbCrLf & pushedSong)
        RTB1.Text = RTB1.Text.Replace("New Text", movedSong)
        RTB1.Text = RTB1.Text.Replace(vbLf & vbLf, "")
        selectedSongs.SelectedIndex = selectedSongs.SelectedIndex - 1

        cmdYouTube.Visible = False
        cmdPlay.Visible = False

    End Sub


End Class
