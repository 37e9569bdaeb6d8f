Option Compare Text

Imports System.Data.OleDb

Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the shared song fields before frmSong is created. A new song starts from the selected
    ''' title, or from an empty string when nothing is selected.
    ''' </summary>
    Private Sub AddSongToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddSongToolStripMenuItem.Click
        _addingNewSong = True
        _newSong = If(ComboBox1.SelectedItem Is Nothing, "", ComboBox1.SelectedItem.ToString)
        _songTitle = _newSong
        Dim f As New frmSong
        f.Show()
    End Sub

    ''' <summary>
    ''' One handler serves five controls, and the sender decides which of the three change flags is
    ''' set.
    ''' </summary>
    Private Sub UpdateSongToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateSongToolStripMenuItem.Click, EditSongVersesToolStripMenuItem.Click, EditSongFirstLineToolStripMenuItem.Click, cmdFirstLine.Click, cmdNumber.Click
        ' No selection is caught here as well, because Nothing compares equal to an empty string
        ' in VB string comparison.
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        End If
        ' frmSong focuses the box that the flag names.
        _addingNewSong = False
        ' Each of the three flags is reassigned on every call, so none carries over from an
        ' earlier click. At most one flag ends up True, and UpdateSongToolStripMenuItem leaves all
        ' three False.
        _chgNumberVerses = sender Is EditSongVersesToolStripMenuItem
        _chgFirstLine = sender Is cmdFirstLine OrElse sender Is EditSongFirstLineToolStripMenuItem
        _chgSongNumber = sender Is cmdNumber
        _newSong = ComboBox1.SelectedItem.ToString
        ' frmSong's slide preview shows _songTitle.
        _songTitle = _newSong
        Dim f As New frmSong
        f.Show()
    End Sub

    Private Sub EditSongTitleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditSongTitleToolStripMenuItem.Click
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        End If
        Dim oldTitle As String = ComboBox1.SelectedItem.ToString
        ' The current title is offered as the default answer. Cancel or a cleared box returns an
        ' empty string, which the next line treats as no change.
        Dim newTitle As String = InputBox("Enter the new title for " & oldTitle & ".", "Edit Song Title", oldTitle)
        If newTitle = "" Then Exit Sub
        Try
            ' The shared connection is closed before it is opened, so Open does not fail when an
            ' earlier path left it open.
            SQLConn.Close()
            SQLConn.Open()
            SQLCMD = New OleDbCommand("UPDATE songs SET songTitle = ? WHERE songTitle = ?", SQLConn)
            ' OleDb binds ? placeholders by position, not by name, so the new title must be added
            ' before the old one. Every row whose title equals the old title is renamed.
            SQLCMD.Parameters.Add("@newTitle", OleDbType.VarChar).Value = newTitle
            SQLCMD.Parameters.Add("@oldTitle", OleDbType.VarChar).Value = oldTitle
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Cannot save the song title - " & ex.Message, , "Song Solution")
            SQLConn.Close()
        End Try
    End Sub

    Private Sub AddUserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddUserToolStripMenuItem.Click
        Dim newUser As String = InputBox("Enter the name of the new user.", "Add User")
        If newUser = "" Then Exit Sub
        Try
            SQLConn.Close()
            SQLConn.Open()
            SQLCMD = New OleDbCommand("INSERT INTO users (userName) VALUES (?)", SQLConn)
            SQLCMD.Parameters.Add("@userName", OleDbType.VarChar).Value = newUser
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
            ' The name reaches ComboBox2 only after the INSERT succeeds, so a failed save leaves
            ' the list unchanged.
            ComboBox2.Items.Add(newUser)
        Catch ex As Exception
            MsgBox("Cannot save the user - " & ex.Message, , "Song Solution")
            SQLConn.Close()
        End Try
    End Sub

    Private Sub DeleteUserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteUserToolStripMenuItem.Click
        Dim oldUser As String = ComboBox2.Text
        ' Text typed into the combo box that is not one of its items is refused, so only a listed
        ' user can be deleted.
        If ComboBox2.Items.Contains(oldUser) = False Then
            MsgBox("Please Select a user!", , "Song Solution - No User Identified")
            Exit Sub
        End If
        If MsgBox("Delete the user " & oldUser & "?", MsgBoxStyle.YesNo, "Song Solution - Delete User") = MsgBoxResult.No Then Exit Sub
        Try
            SQLConn.Close()
            SQLConn.Open()
            SQLCMD = New OleDbCommand("DELETE FROM users WHERE userName = ?", SQLConn)
            SQLCMD.Parameters.Add("@userName", OleDbType.VarChar).Value = oldUser
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
            ComboBox2.Items.Remove(oldUser)
            ComboBox2.Text = "Choose User"
            ' "0" is the value ChangeSavedUserToolStripMenuItem_Click treats as having no user
            ' selected.
            _userID = "0"
        Catch ex As Exception
            MsgBox("Cannot delete the user - " & ex.Message, , "Song Solution")
            SQLConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs one statement against the plan of DTP1's date and service, whose date and AM flag are
    ''' its last two parameters.
    ''' </summary>
    Private Sub changeShownPlan(sql As String, ParamArray firstValues() As Object)
        ' Exceptions are not caught here. Each caller's Catch reports them and closes the
        ' connection.
        SQLConn.Close()
        SQLConn.Open()
        SQLCMD = New OleDbCommand(sql, SQLConn)
        ' Placeholders are positional, so firstValues must fill the ? marks that come before the
        ' WHERE clause, in order. For cmdChangeDate these are the new date and new AM flag, and
        ' the shown plan's date and flag fill the third and fourth marks.
        For Each v In firstValues
            SQLCMD.Parameters.AddWithValue("@value", v)
        Next
        ' .Date binds midnight of the chosen day, dropping the picker's time of day.
        SQLCMD.Parameters.Add("@usedDate", OleDbType.Date).Value = DTP1.Value.Date
        SQLCMD.Parameters.Add("@AM", OleDbType.Boolean).Value = RBAM.Checked
        SQLCMD.ExecuteNonQuery()
        SQLConn.Close()
    End Sub

    Private Sub ChangeSavedUserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeSavedUserToolStripMenuItem.Click
        If _userID = "0" Then
            MsgBox("Please Select a user!", , "Song Solution - No User Identified")
            Exit Sub
        End If
        Try
            ' _userID is held as a string and converted to an integer for the userID column.
            changeShownPlan("UPDATE servicePlan SET userID = ? WHERE usedDate = ? AND AM = ?", CInt(_userID))
            MsgBox("Plan saved for " & ComboBox2.Text, , "Song Solution")
        Catch ex As Exception
            MsgBox("Cannot change the user of this plan - " & ex.Message, , "Song Solution")
            SQLConn.Close()
        End Try
        ' Runs whether or not the update succeeded, so the display reloads from the database
        ' either way.
        CalendarChange()
    End Sub

    Private Sub DeleteWorshipPlanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteWorshipPlanToolStripMenuItem.Click
        If MsgBox("Delete the worship plan of " & DTP1.Value.ToShortDateString & " and its song history?", MsgBoxStyle.YesNo, "Song Solution - Delete Worship Plan") = MsgBoxResult.No Then Exit Sub
        Try
            ' Two separate statements run one after the other. If the history delete fails, the
            ' servicePlan row has already been removed.
            changeShownPlan("DELETE FROM servicePlan WHERE usedDate = ? AND AM = ?")
            changeShownPlan("DELETE FROM history WHERE usedDate = ? AND AM = ?")
        Catch ex As Exception
            MsgBox("Cannot delete this plan - " & ex.Message, , "Song Solution")
            SQLConn.Close()
        End Try
        CalendarChange()
    End Sub

    Private Sub ChangeServiceDateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeServiceDateToolStripMenuItem.Click
        ' The change panel opens on the date currently shown.
        DTPChange.Value = DTP1.Value
        GBDate.Visible = True
        GBDate.BringToFront()
    End Sub

    Private Sub cmdChangeDate_Click(sender As Object, e As EventArgs) Handles cmdChangeDate.Click
        Try
            ' Both statements still find the plan by DTP1 and RBAM, which keep the old date and
            ' service until after the updates.
            changeShownPlan("UPDATE servicePlan SET usedDate = ?, AM = ? WHERE usedDate = ? AND AM = ?", DTPChange.Value.Date, RBAM2.Checked)
            changeShownPlan("UPDATE history SET usedDate = ?, AM = ? WHERE usedDate = ? AND AM = ?", DTPChange.Value.Date, RBAM2.Checked)
        Catch ex As Exception
            MsgBox("Cannot move this plan - " & ex.Message, , "Song Solution")
            SQLConn.Close()
        End Try
        ' The panel closes and the controls move to the new slot even when the update failed.
        GBDate.Visible = False
        ' The controls are copied only after the updates because changeShownPlan reads RBAM for
        ' its WHERE clause. Copying earlier would aim both statements at the target slot instead.
        RBAM.Checked = RBAM2.Checked
        RBPM.Checked = RBPM2.Checked
        DTP1.Value = DTPChange.Value
        CalendarChange()
    End Sub

    Private Sub cmdLeave_Click(sender As Object, e As EventArgs) Handles cmdLeave.Click
        GBDate.Visible = False
    End Sub

    Private Sub cmdChoose_Click(sender As Object, e As EventArgs) Handles cmdChoose.Click
        If selectedSongs.SelectedItem = "" Then
            MsgBox("Please select a song from the Presentation Songs.", , "No Song Selected")
            Exit Sub
        End If
        _songTitle = selectedSongs.SelectedItem.ToString
        getSongNumber()
        songLbl.Text = selectedSongs.SelectedItem.ToString
        chkTheBoxes()
        ' Enables the verse boxes up to _songVerses as it stands after getSongNumber and
        ' chkTheBoxes. A song with 4 verses enables chk1 to chk4 and disables chk5 to chk10. A
        ' value of 0 disables all ten, and anything above 10 enables all ten.
        Dim verseBoxes() As CheckBox = {chk1, chk2, chk3, chk4, chk5, chk6, chk7, chk8, chk9, chk10}
        For v = 1 To 10
            verseBoxes(v - 1).Enabled = v <= _songVerses
        Next
        Panel1.Visible = True
        Panel1.BringToFront()
    End Sub

    Private Sub cmdHide_Click(sender As Object, e As EventArgs) Handles cmdHide.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Switches the form into search mode: the search panel, Panel2 and the lyrics buttons appear,
    ''' RTB2 replaces RTB1, and the selection and number controls are hidden.
    ''' </summary>
    Private Sub btnThemSearch_Click(sender As Object, e As EventArgs) Handles btnThemSearch.Click
        searchPanel.Visible = True
        searchPanel.BringToFront()
        btnThemSearch.Visible = False
        btnSearch2.Visible = False
        Panel2.Visible = True
        cmdCompare.Visible = True
        btnUpdateLyrics.Visible = True
        btnLyrics.Visible = True
        cmdChoose.Visible = False
        Label3.Visible = False
        RTB1.Visible = False
        RTB2.Visible = True
        txtNumber.Visible = False
        chkBoxNumber.Visible = False
    End Sub

    Private Sub cmdProjector_Click(sender As Object, e As EventArgs) Handles cmdProjector.Click
        ' With an expired license, freeMode runs instead of opening the projector group.
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If
        ' cmdHx asks for a past date while DTPShow still holds today.
        DTPShow.Value = Today
        lblToday.Text = Today.Day.ToString
        GB4Show.Visible = True
        GB4Show.BringToFront()
    End Sub

    Private Sub cmdPlay_Click(sender As Object, e As EventArgs) Handles cmdPlay.Click
        Try
            ' Hands _songLink to the shell, which opens it with whatever program is associated
            ' with it.
            Process.Start(_songLink)
        Catch ex As Exception
            MsgBox("Cannot open " & _songLink & " - " & ex.Message, , "Song Solution")
        End Try
        ' The preview is clicked even when starting the link failed.
        If My.Settings.playerShow = True Then
            cmdPreview.PerformClick()
        End If
    End Sub

    Private Sub PlayerOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlayerOnlyToolStripMenuItem.Click, PlayAndShowToolStripMenuItem.Click
        ' The setting is True only for the Play And Show item and is saved at once. The hover
        ' handler is then reused to refresh both check marks.
        My.Settings.playerShow = sender Is PlayAndShowToolStripMenuItem
        My.Settings.Save()
        PlayerToolStripMenuItem_MouseHover(sender, e)
    End Sub

    Private Sub PlayerToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles PlayerToolStripMenuItem.MouseHover
        ' Exactly one of the two items is checked, always matching the saved setting.
        PlayAndShowToolStripMenuItem.Checked = My.Settings.playerShow
        PlayerOnlyToolStripMenuItem.Checked = Not My.Settings.playerShow
    End Sub

    Private Sub cmdYouTube_Click(sender As Object, e As EventArgs) Handles cmdYouTube.Click
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        End If
        Dim searchFor As String = ComboBox1.SelectedItem.ToString
        If My.Settings.youTube = True Then
            searchFor = searchFor & " acapella"
        End If
        Try
            ' EscapeDataString makes the title safe inside the query string. With the acapella
            ' setting, "Amazing Grace" becomes "Amazing%20Grace%20acapella".
            Process.Start("https://www.youtube.com/results?search_query=" & Uri.EscapeDataString(searchFor))
        Catch ex As Exception
            MsgBox("Cannot open the web search - " & ex.Message, , "Song Solution")
        End Try
    End Sub

    Private Sub AcapellaOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AcapellaOnlyToolStripMenuItem.Click, AllToolStripMenuItem.Click
        ' Uses the same pattern as the player setting: the sender picks the value, it is saved,
        ' and both check marks are set from it.
        My.Settings.youTube = sender Is AcapellaOnlyToolStripMenuItem
        My.Settings.Save()
        AcapellaOnlyToolStripMenuItem.Checked = My.Settings.youTube
        AllToolStripMenuItem.Checked = Not My.Settings.youTube
    End Sub

    Private Sub SelectedSongToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectedSongToolStripMenuItem.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If
        If ComboBox1.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        End If
        ' setUpDeepIndex runs before the extraction that the next comment describes.
        setUpDeepIndex()
        ' cmdCompare's extraction leaves the song's lyrics, without its credit lines, in RTB2, and
        ' _selThemeSong holding the title again. A song whose file is missing has been reported
        ' there, keeps its path in _selThemeSong and gets no index.
        cmdCompare_Click(sender, e)
        ' Under Option Compare Text this comparison ignores case. A mismatch means the song file
        ' was missing, so nothing is written.
        If _selThemeSong <> ComboBox1.SelectedItem.ToString Then Exit Sub
        Try
            SQLConn.Close()
            SQLConn.Open()
            SQLCMD = New OleDbCommand("UPDATE songs SET deepIndex = ? WHERE songTitle = ?", SQLConn)
            ' The extracted lyrics are encoded and stored as long text against the selected title.
            SQLCMD.Parameters.Add("@deepIndex", OleDbType.LongVarWChar).Value = encodeIndex(RTB2.Text)
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = ComboBox1.SelectedItem.ToString
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
            MsgBox(ComboBox1.SelectedItem.ToString & " indexed.", , "Song Solution")
        Catch ex As Exception
            MsgBox("Cannot save the index - " & ex.Message, , "Song Solution")
            SQLConn.Close()
        End Try
        ' RTB2 is cleared whether or not the save succeeded.
        RTB2.Text = ""
    End Sub

    Private Sub EncryptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EncryptToolStripMenuItem.Click
        encryptIndex()
    End Sub

    Private Sub UpdateDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateDatabaseToolStripMenuItem.Click
        ' The DBUpdate setting is set before AddFields runs, and the completion message appears
        ' after it returns.
        My.Settings.DBUpdate = True
        AddFields()
        MsgBox("Database Update Complete", MsgBoxStyle.Information, "Song Solution")
    End Sub

    ''' <summary>
    ''' Shows RTB2's report the way the other reports do: frmReport, or Word.
    ''' </summary>
    Private Sub showReport(totalResults As Integer)
        ' Allows 45 lines per page. CInt rounds half to even: 100 results give 2.22, so 2 pages,
        ' and 67 give 1.49, so 1 page. Max keeps at least 1 page, so 0 or 20 results still give 1.
        _numberOfPages = Math.Max(1, CInt(totalResults / 45))
        _Report = True
        ' The whole report is placed on the clipboard before either output path runs.
        RTB2.SelectAll()
        RTB2.Copy()
        If _useWord = False Then
            Dim frm As New frmReport()
            frm.Show()
        Else
            _mySongLeaderList = RTB2.Text
            printMe()
        End If
        ' Reset after both paths. On the frmReport path it was never set.
        _mySongLeaderList = Nothing
    End Sub

    Private Sub SongsMissingFromDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SongsMissingFromDatabaseToolStripMenuItem.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If
        ' The whole library is listed first, as cmdIndexAll does.
        Button5.Text = "A-Z"
        Button5.PerformClick()
        Dim totalResults As Integer = 0
        RTB2.Text = ""
        ' Each title in ComboBox1 is looked up separately, and a title with no songs row is
        ' counted as missing. A lookup that throws is skipped silently and is not counted.
        For Each songFile In ComboBox1.Items
            Try
                SQLConn.Close()
                SQLCMD = New OleDbCommand("SELECT songID FROM songs WHERE songTitle = ?", SQLConn)
                SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = songFile.ToString
                SQLConn.Open()
                If SQLCMD.ExecuteReader.Read = False Then
                    RTB2.Text = RTB2.Text & " " & vbNewLine & songFile.ToString
                    totalResults = totalResults + 1
                End If
                SQLConn.Close()
            Catch ex As Exception
                SQLConn.Close()
            End Try
        Next
        ' The count header is prepended only after the loop, when the total is known.
        RTB2.Text = totalResults.ToString & " Song Files Missing From The Database" & vbNewLine & RTB2.Text
        showReport(totalResults)
    End Sub

    Private Sub UserReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserReportToolStripMenuItem.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If
        Dim totalResults As Integer = 0
        RTB2.Text = ""
        Try
            SQLConn.Close()
            ' Counts how many history rows each song has for the named user, listing the most used
            ' songs first.
            SQLCMD = New OleDbCommand("SELECT songs.songTitle, COUNT(*) AS 'Times Used'" & _
                                      " FROM (songs INNER JOIN history ON songs.songID = history.songID)" & _
                                      " INNER JOIN users ON history.userID = users.userID" & _
                                      " WHERE users.userName = ?" & _
                                      " GROUP BY songs.songTitle" & _
                                      " ORDER BY COUNT(*) DESC", SQLConn)
            ' The user is matched by the name in ComboBox2, not by _userID.
            SQLCMD.Parameters.Add("@userName", OleDbType.VarChar).Value = ComboBox2.Text
            SQLConn.Open()
            Dim SQLRead As OleDbDataReader = SQLCMD.ExecuteReader
            Do While SQLRead.Read
                RTB2.Text = RTB2.Text & " " & vbNewLine & SQLRead.Item(0).ToString & " - " & SQLRead.Item(1).ToString
                totalResults = totalResults + 1
            Loop
            SQLConn.Close()
        Catch ex As Exception
            ' After a failure, any rows already read stay in RTB2 and the report is still shown.
            MsgBox(ex.Message, , "Song Solution")
            SQLConn.Close()
        End Try
        RTB2.Text = totalResults.ToString & " Songs Used By " & ComboBox2.Text & vbNewLine & RTB2.Text
        showReport(totalResults)
    End Sub

    Private Sub AddLicenseCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddLicenseCodeToolStripMenuItem.Click
        enterLicense()
    End Sub

    Private Sub PurchaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PurchaseToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("https:\\www.songstore.example\ss_purchase.html")
        Catch ex As Exception
            MsgBox("Cannot open the purchase page - " & ex.Message, , "Song Solution")
        End Try
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Try
            Process.Start("C:\Program Files (x86)\PHSF\PHSF_Updater.exe")
            ' The form closes only after the updater has started, so a failed start leaves the
            ' program open.
            Me.Close()
        Catch ex As Exception
            MsgBox("Cannot start the update - " & ex.Message, , "Song Solution Worship Planner Update")
        End Try
    End Sub

    Private Sub NotifyIcon_Click(sender As Object, e As EventArgs) Handles NotifyIcon.Click
        Me.Show()
        ' Restores a minimized window before activating it, so a click on the tray icon brings the
        ' form back into view.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Activate()
    End Sub

End Class
