Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Imports System.Net

Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    Private Sub myHome_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' The saved window state, centering and dark mode are applied at the first activation
        ' only, so a window the user has since sized, moved or recoloured stays as it is.
        Static activatedBefore As Boolean
        ' Each of the three updater files is downloaded only when it is missing from the install
        ' folder. Any exception from a download is swallowed by the empty Catch, so activation
        ' carries on, and the next activation tries again because the File.Exists checks run every
        ' time.
        Try
            If File.Exists("C:\Program Files (x86)\PHSF\PHSF_Updater.exe") Then
            Else
                Using Client As New WebClient
                    ' Under Option Compare Text this test ignores case. Any value other than
                    ' "64bit" takes the second download source.
                    If _BIT = "64bit" Then
                        Client.DownloadFile("https://www.updater.example/PHSF64bit/Update/PHSF_Updater.exe", "C:\Program Files (x86)\PHSF\PHSF_Updater.exe")
                    Else
                        Client.DownloadFile("https://www.updater.example/PHSF/Update/PHSF_Updater.exe", "C:\Program Files (x86)\PHSF\PHSF_Updater.exe")
                    End If
                End Using
            End If
            If File.Exists("C:\Program Files (x86)\PHSF\PHSF_Updater.exe.manifest") Then
            Else
                Using Client As New WebClient
                    If _BIT = "64bit" Then
                        Client.DownloadFile("https://www.updater.example/PHSF64bit/Update/PHSF_Updater.exe.manifest", "C:\Program Files (x86)\PHSF\PHSF_Updater.exe.manifest")
                    Else
                        Client.DownloadFile("https://www.updater.example/PHSF/Update/PHSF_Updater.exe.manifest", "C:\Program Files (x86)\PHSF\PHSF_Updater.exe.manifest")
                    End If
                End Using
            End If
            If File.Exists("C:\Program Files (x86)\PHSF\PHSF_Updater.application") Then
            Else
                Using Client As New WebClient
                    If _BIT = "64bit" Then
                        Client.DownloadFile("https://www.updater.example/PHSF64bit/Update/PHSF_Updater.application", "C:\Program Files (x86)\PHSF\PHSF_Updater.application")
                    Else
                        Client.DownloadFile("https://www.updater.example/PHSF/Update/PHSF_Updater.application", "C:\Program Files (x86)\PHSF\PHSF_Updater.application")
                    End If
                End Using
            End If
        Catch ex As Exception
        End Try

        ' Activated fires each time the form regains focus. The menu check marks below are
        ' therefore re-synced from settings on every activation, while the window state is applied
        ' only once. A saved Minimized value matches neither branch, so neither screen item
        ' changes.
        If Not activatedBefore Then Me.WindowState = My.Settings.userScreen
        If My.Settings.userScreen = FormWindowState.Normal Then
            FullScreenToolStripMenuItem1.Checked = False
            NormalToolStripMenuItem1.Checked = True
            If Not activatedBefore Then Me.CenterToScreen()
        ElseIf My.Settings.userScreen = FormWindowState.Maximized Then
            FullScreenToolStripMenuItem1.Checked = True
            NormalToolStripMenuItem1.Checked = False
        End If

        ' networkDB is only read here to show which database item is checked; the two items always
        ' end up with opposite marks.
        If My.Settings.networkDB = False Then
            UseLocalDatabaseToolStripMenuItem.Checked = True
            UseNetworkDatabaseToolStripMenuItem.Checked = False
        Else
            UseLocalDatabaseToolStripMenuItem.Checked = False
            UseNetworkDatabaseToolStripMenuItem.Checked = True
        End If

        If My.Settings.playerShow = True Then
            PlayAndShowToolStripMenuItem.Checked = True
            PlayerOnlyToolStripMenuItem.Checked = False
        Else
            PlayerOnlyToolStripMenuItem.Checked = True
            PlayAndShowToolStripMenuItem.Checked = False
        End If

        ' DarkMode runs once, but the Dark and Light marks are refreshed from the setting on every
        ' activation.
        If My.Settings.darkMode = True Then
            If Not activatedBefore Then DarkMode()
            DarkToolStripMenuItem.Checked = True
            LightToolStripMenuItem.Checked = False
        Else
            DarkToolStripMenuItem.Checked = False
            LightToolStripMenuItem.Checked = True
        End If

        ' These five checks only ever set a mark and never clear one. getDisplaySetting, called at
        ' the end, then sets the whole group from slideHeight for the values it recognises.
        If My.Settings.slideHeight = 800 Then
            X600ToolStripMenuItem.Checked = True
        End If
        If My.Settings.slideHeight = 768 Then
            X768ToolStripMenuItem1.Checked = True
        End If
        If My.Settings.slideHeight = 900 Then
            X900ToolStripMenuItem1.Checked = True
        End If
        If My.Settings.slideHeight = 1024 Then
            X1024ToolStripMenuItem1.Checked = True
        End If
        If My.Settings.slideHeight = 25 Then
            MyDisplayToolStripMenuItem1.Checked = True
        End If

        ' The saved rtbFont is applied to selectedSongs first, and the other two controls copy it
        ' from there, so all three share one font.
        selectedSongs.Font = My.Settings.rtbFont
        songUse.Font = selectedSongs.Font
        ComboBox1.Font = selectedSongs.Font
        getDisplaySetting()
        activatedBefore = True
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ' End skips the Closing handler, so the item exits the way the Exit button does, which
        ' clears the preview files first.
        cmdClose_Click(sender, e)
    End Sub

    Private Sub FontToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles FontToolStripMenuItem.Click
        ' Show(x, y) takes screen coordinates, while Left and Top are relative to RTB1's parent.
        ' Where the menu appears therefore depends on where the form sits on screen.
        RTB1.ContextMenuStrip.Show(RTB1.Left + 200, RTB1.Top + 250)
    End Sub

    Private Sub NormalToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles NormalToolStripMenuItem1.Click
        ' Only the setting and the marks change here. The window itself is not resized, because
        ' Activated applies userScreen only on the first activation, so the choice takes effect at
        ' the next start.
        My.Settings.userScreen = FormWindowState.Normal
        My.Settings.Save()
        FullScreenToolStripMenuItem1.Checked = False
        NormalToolStripMenuItem1.Checked = True
    End Sub

    Private Sub FullScreenToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles FullScreenToolStripMenuItem1.Click
        My.Settings.userScreen = FormWindowState.Maximized
        My.Settings.Save()
        FullScreenToolStripMenuItem1.Checked = True
        NormalToolStripMenuItem1.Checked = False
    End Sub

    ''' <summary>
    ''' Clears all five size items, so each size handler can then check just its own item and leave
    ''' exactly one marked.
    ''' </summary>
    Private Sub UncheckScreenSize()
        X600ToolStripMenuItem.Checked = False
        X768ToolStripMenuItem1.Checked = False
        X1024ToolStripMenuItem1.Checked = False
        X900ToolStripMenuItem1.Checked = False
        MyDisplayToolStripMenuItem1.Checked = False
    End Sub

    Private Sub X600ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles X600ToolStripMenuItem.Click
        ' Each size item saves a width and height pair: 800x600, 1024x768, 1280x1024 or 1600x900.
        ' Activated and getDisplaySetting later pick the checked item from slideHeight alone.
        My.Settings.slideWidth = 800
        My.Settings.slideHeight = 600
        My.Settings.Save()
        UncheckScreenSize()
        X600ToolStripMenuItem.Checked = True
    End Sub

    Private Sub X768ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles X768ToolStripMenuItem1.Click
        My.Settings.slideWidth = 1024
        My.Settings.slideHeight = 768
        My.Settings.Save()
        UncheckScreenSize()
        X768ToolStripMenuItem1.Checked = True
    End Sub

    Private Sub X1024ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles X1024ToolStripMenuItem1.Click
        My.Settings.slideWidth = 1280
        My.Settings.slideHeight = 1024
        My.Settings.Save()
        UncheckScreenSize()
        X1024ToolStripMenuItem1.Checked = True
    End Sub

    Private Sub X900ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles X900ToolStripMenuItem1.Click
        My.Settings.slideWidth = 1600
        My.Settings.slideHeight = 900
        My.Settings.Save()
        UncheckScreenSize()
        X900ToolStripMenuItem1.Checked = True
    End Sub

    Private Sub MyDisplayToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles MyDisplayToolStripMenuItem1.Click
        ' This item stores 25 for both width and height. It is recognised elsewhere only by a
        ' slideHeight of 25.
        My.Settings.slideWidth = 25
        My.Settings.slideHeight = 25
        My.Settings.Save()
        UncheckScreenSize()
        MyDisplayToolStripMenuItem1.Checked = True
    End Sub

    'take care of the tool menu controls
    Private Sub PrintingPreferenceToolStripMenuItem_MouseHover(sender As Object, e As System.EventArgs)
        If _useWord = True Then
            WordToolStripMenuItem.Checked = True
            ReportToolStripMenuItem1.Checked = False
        Else
            RedToolStripMenuItem1.Checked = True
            WordToolStripMenuItem.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' _useWord is the flag the report and leader-list methods read, and My.Settings keeps it
    ''' across runs. The check marks are not changed here; the hover handler refreshes them from the
    ''' setting.
    ''' </summary>
    Private Sub WordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordToolStripMenuItem.Click
        _useWord = True
        My.Settings.useWord = True
        My.Settings.Save()
    End Sub

    Private Sub ReportToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ReportToolStripMenuItem1.Click
        _useWord = False
        My.Settings.useWord = False
        My.Settings.Save()
    End Sub

    Private Sub X3ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles X3ToolStripMenuItem1.Click
        Dim userFormat As String = "4x3"
        ' The connection is closed first because Open throws on a connection that is already open.
        ' With no WHERE clause, every userSettings row gets the new format, including row ID 1
        ' that getUserPath reads.
        Try
            SQLConn.Close()
            Dim setupDB As String = "UPDATE userSettings SET userFormat='" & userFormat & "'"
            SQLConn.Open()
            SQLCMD = New OleDb.OleDbCommand(setupDB, SQLConn)
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
            ' _userFormat changes only if the UPDATE succeeds. It selects the tph_4x3 or tph_16x9
            ' folder, and for 16x9 it adds the "_16x9" file suffix used when building slide paths.
            _userFormat = userFormat
            MsgBox("Settings Update to 4x3 Slide Format Successful", , "Song Solution")
        Catch ex As Exception
            MsgBox("Updating Settings " & ex.Message, , "Update Format Information")
        Finally

        End Try
        ' These marks move even when the UPDATE failed, so the menu can then show a format that
        ' _userFormat does not hold.
        X3ToolStripMenuItem1.Checked = True
        X9ToolStripMenuItem1.Checked = False
    End Sub

    Private Sub X9ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles X9ToolStripMenuItem1.Click
        Dim userFormat As String = "16x9"
        Try
            SQLConn.Close()
            Dim setupDB As String = "UPDATE userSettings SET userFormat='" & userFormat & "'"
            SQLConn.Open()
            SQLCMD = New OleDb.OleDbCommand(setupDB, SQLConn)
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
            _userFormat = userFormat
            MsgBox("Settings Update to 16x9 Slide Format Successful", , "Song Solution")
        Catch ex As Exception
            MsgBox("Updating Settings " & ex.Message, , "Update Format Information")
        Finally

        End Try
        X3ToolStripMenuItem1.Checked = False
        X9ToolStripMenuItem1.Checked = True
    End Sub

    Private Sub OffToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles OffToolStripMenuItem1.Click
        ' The prompt flag is stored as the strings "0" and "1". getSongNumber skips the
        ' missing-number prompt when _numberPrompt equals 0. updatePrompt is called after the new
        ' value is set.
        getUserID()
        OffToolStripMenuItem1.Checked = True
        OnToolStripMenuItem1.Checked = False
        _numberPrompt = "0"
        updatePrompt()
    End Sub

    Private Sub OnToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles OnToolStripMenuItem1.Click
        getUserID()
        OffToolStripMenuItem1.Checked = False
        OnToolStripMenuItem1.Checked = True
        _numberPrompt = "1"
        updatePrompt()
    End Sub

    Private Sub PrintingPreferenceToolStripMenuItem1_MouseHover(sender As Object, e As EventArgs) Handles PrintingPreferenceToolStripMenuItem1.MouseHover
        ' The marks are rebuilt from the saved setting each time the menu is hovered, since the
        ' Word and Report click handlers only store the choice.
        If My.Settings.useWord = True Then
            WordToolStripMenuItem.Checked = True
            ReportToolStripMenuItem1.Checked = False
        Else
            WordToolStripMenuItem.Checked = False
            ReportToolStripMenuItem1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Sets all five size marks consistently for heights 600, 768, 1024, 900 and 25. Any other
    ''' height leaves the marks as they were.
    ''' </summary>
    Private Sub getDisplaySetting()
        If My.Settings.slideHeight = 600 Then
            X600ToolStripMenuItem.Checked = True
            X768ToolStripMenuItem1.Checked = False
            X1024ToolStripMenuItem1.Checked = False
            X900ToolStripMenuItem1.Checked = False
            MyDisplayToolStripMenuItem1.Checked = False
        End If
        If My.Settings.slideHeight = 768 Then
            X600ToolStripMenuItem.Checked = False
            X768ToolStripMenuItem1.Checked = True
            X1024ToolStripMenuItem1.Checked = False
            X900ToolStripMenuItem1.Checked = False
            MyDisplayToolStripMenuItem1.Checked = False
        End If
        If My.Settings.slideHeight = 1024 Then
            X600ToolStripMenuItem.Checked = False
            X768ToolStripMenuItem1.Checked = False
            X1024ToolStripMenuItem1.Checked = True
            X900ToolStripMenuItem1.Checked = False
            MyDisplayToolStripMenuItem1.Checked = False
        End If
        If My.Settings.slideHeight = 900 Then
            X600ToolStripMenuItem.Checked = False
            X768ToolStripMenuItem1.Checked = False
            X1024ToolStripMenuItem1.Checked = False
            X900ToolStripMenuItem1.Checked = True
            MyDisplayToolStripMenuItem1.Checked = False
        End If
        If My.Settings.slideHeight = 25 Then
            X600ToolStripMenuItem.Checked = False
            X768ToolStripMenuItem1.Checked = False
            X1024ToolStripMenuItem1.Checked = False
            X900ToolStripMenuItem1.Checked = False
            MyDisplayToolStripMenuItem1.Checked = True
        End If
    End Sub

    Private Sub KeySignaturePreviewToolStripMenuItem_MouseHover(sender As Object, e As System.EventArgs) Handles KeySignaturePreviewToolStripMenuItem.MouseHover
        ' multiSlidePreview is read here only to show the current choice. The two click handlers
        ' below save it and set the marks directly.
        If My.Settings.multiSlidePreview = True Then
            MultipleToolStripMenuItem.Checked = True
            SingleToolStripMenuItem.Checked = False
        Else
            MultipleToolStripMenuItem.Checked = False
            SingleToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub SingleToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SingleToolStripMenuItem.Click
        My.Settings.multiSlidePreview = False
        My.Settings.Save()
        MultipleToolStripMenuItem.Checked = False
        SingleToolStripMenuItem.Checked = True
    End Sub

    Private Sub MultipleToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MultipleToolStripMenuItem.Click
        My.Settings.multiSlidePreview = True
        My.Settings.Save()
        MultipleToolStripMenuItem.Checked = True
        SingleToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Counts how often each song title was used, from _oldDate through today, and lists the titles
    ''' by falling count. Callers must set _oldDate first; it is cleared at the end so it is not
    ''' reused.
    ''' </summary>
    Public Sub reportDate()
        _numberOfPages = 1
        Dim totalResults As Integer = 0
        Try
            ' Grouping is by title alone, so separate songs that share a title are merged into one
            ' count.
            Dim mySelect As String = "SELECT songs.songTitle, COUNT(*) as 'Times Used'" & _
                                     "FROM songs" & _
                                     " INNER JOIN history ON songs.[songID] = history.[songID]" & _
                                     " WHERE history.usedDate BETWEEN ? AND ?" & _
                                     " GROUP BY songs.songTitle" & _
                                     " ORDER BY COUNT(*) DESC;"

            SQLCMD = New OleDbCommand(mySelect, SQLConn)
            ' OleDb binds ? placeholders by position. The first parameter fills the lower BETWEEN
            ' bound and the second the upper; the names are ignored. BETWEEN includes both end
            ' dates.
            SQLCMD.Parameters.Add("@oldDate", OleDbType.DBDate).Value = _oldDate
            SQLCMD.Parameters.Add("@newDate", OleDbType.DBDate).Value = Today
            SQLConn.Open()
            OldText = RTB1.Text
            RTB2.Text = ""

            Dim SQLRead As OleDbDataReader = SQLCMD.ExecuteReader
            Dim tmpData As String = ""
            Do While SQLRead.Read
                tmpData = SQLRead.Item(0).ToString
                ' These service items are left out of the list and do not count toward
                ' totalResults. Under Option Compare Text the titles match in any case.
                If tmpData = "Welcome And Announcements" Then
                ElseIf tmpData = "Prayer" Then
                ElseIf tmpData = "Lords Supper" Then
                ElseIf tmpData = "Sermon" Then
                ElseIf tmpData = "Scripture Reading" Then
                ElseIf tmpData = "Collection" Then
                ElseIf tmpData = "Call To Worship" Then
                Else
                    ' Each kept row adds a line such as "Title - 7" after a space and a line
                    ' break.
                    RTB2.Text = RTB2.Text & " " & vbNewLine & tmpData & " - " & SQLRead.Item(1).ToString
                    totalResults = totalResults + 1

                End If
            Loop
            ' Pages hold 45 lines. For example, 100 results give Ceiling(2.22) = 3 pages, and 0
            ' results still give 1 page.
            _numberOfPages = Math.Max(1, CInt(Math.Ceiling(totalResults / 45)))
            ' The header is prepended after the loop, because the total is only known once every
            ' row has been read.
            RTB2.Text = totalResults.ToString & " Total Selections Counted Since: " & _oldDate & vbNewLine & RTB2.Text
            SQLConn.Close()
        Catch ex As Exception
            ' After an error the method does not exit. The report below is still copied and shown
            ' with whatever RTB2 holds.
            MsgBox(ex.ToString)
        Finally
            SQLConn.Close()
        End Try
        'now copy the report to the clipboard

        totalResults = 0
        SQLConn.Close()
        ' Selecting everything and copying puts the finished report on the clipboard before it is
        ' shown or sent to Word.
        RTB2.SelectAll()
        RTB2.Copy()
        totalResults = 0
        _oldDate = Nothing
        SQLConn.Close()
        ' With _Report True, printMe writes the text into the Word document body instead of into a
        ' text box.
        _Report = True

        ' With Word off, frmReport shows the report. With Word on, printMe receives the text
        ' through _mySongLeaderList and clears it itself, and it is cleared again here.
        If _useWord = False Then
            Dim frm As New frmReport()
            frm.Show()
        Else
            _mySongLeaderList = RTB2.Text
            printMe()
        End If
        _mySongLeaderList = Nothing
    End Sub

    Private Sub PreviousSixMonthToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviousSixMonthToolStripMenuItem.Click
        ' When the license has expired, freeMode runs instead of any report; the same check guards
        ' the other report items.
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If

        ' The window runs from six months before today through today, inclusive.
        _oldDate = Today.AddMonths(-6)
        reportDate()
    End Sub

    Private Sub PreviousTwelveMonthsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviousTwelveMonthsToolStripMenuItem.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If

        _oldDate = Today.AddMonths(-12)
        reportDate()
    End Sub

    Private Sub AllTimeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AllTimeToolStripMenuItem.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If
        ' This report lists every use with no date filter. It groups by songID as well as by
        ' title, so songs that share a title appear as separate lines, unlike reportDate.
        _numberOfPages = 1
        _Report = True
        Dim totalResults As Integer = 0
        Try
            Dim mySelect As String = "SELECT history.songID, songs.songTitle, COUNT(*) as 'Times Used'" & _
                                     " FROM songs INNER JOIN history ON songs.[songID] = history.[songID]" & _
                                     " GROUP BY history.songID, songs.songTitle" & _
                                     " ORDER BY COUNT(*) DESC;"

            SQLCMD = New OleDbCommand(mySelect, SQLConn)
            SQLConn.Open()
            OldText = RTB1.Text
            RTB2.Text = ""

            Dim SQLRead As OleDbDataReader = SQLCMD.ExecuteReader
            Dim tmpData As String = ""
            Do While SQLRead.Read
                tmpData = SQLRead.Item(1).ToString
                ' This item is written with a lowercase "and". Under Option Compare Text it still
                ' matches the title and is skipped.
                If tmpData = "Welcome and Announcements" Then
                ElseIf tmpData = "Prayer" Then
                ElseIf tmpData = "Lords Supper" Then
                ElseIf tmpData = "Sermon" Then
                ElseIf tmpData = "Scripture Reading" Then
                ElseIf tmpData = "Collection" Then
                ElseIf tmpData = "Call To Worship" Then
                Else
                    ' Column 0 is the songID, so the title is column 1 and the count is column 2.
                    RTB2.Text = RTB2.Text & " " & vbNewLine & tmpData & " - " & SQLRead.Item(2).ToString
                    totalResults = totalResults + 1
                End If
            Loop
            _numberOfPages = Math.Max(1, CInt(Math.Ceiling(totalResults / 45)))
            SQLConn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Unlike reportDate, a failed count query ends the method here, so no report is shown.
            Exit Sub
        Finally
            SQLConn.Close()
        End Try

        Try
            ' This second pass scans every history date to find the earliest one, which the header
            ' then shows as the start date.
            Dim mySelect2 As String = "SELECT history.usedDate FROM history"
            SQLCMD = New OleDbCommand(mySelect2, SQLConn)
            SQLConn.Open()
            Dim SQLRead As OleDbDataReader = SQLCMD.ExecuteReader
            ' The scan starts from a fixed future date, so the first earlier usedDate replaces it.
            ' With no history rows, that starting date stays and is printed in the header. A row
            ' whose date cannot be converted throws, and the Catch shows the message.
            Dim tmpData As Date = CDate("08/12/2056")
            Do While SQLRead.Read
                If CDate(SQLRead.Item(0).ToString) < tmpData Then
                    tmpData = SQLRead.Item(0)
                End If
            Loop
            RTB2.Text = totalResults.ToString & " Total Selections Counted Since " & tmpData & vbNewLine & RTB2.Text
            ' Find selects the header text inside RTB2, so the bold font on the next line applies
            ' only to that selection.
            RTB2.Find("Total Selections Counted Since " & tmpData)
            'Now redo the font in the RTB
            RTB2.SelectionFont = New Font(RTB2.Font, FontStyle.Bold)
            RTB2.SelectAll()
            RTB2.Copy()
            tmpData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        totalResults = 0
        SQLConn.Close()
        RTB2.SelectAll()
        RTB2.Copy()
        If _useWord = False Then
            Dim frm As New frmReport()
            frm.Show()
        Else
            _mySongLeaderList = RTB2.Text
            printMe()
        End If
        _mySongLeaderList = Nothing
    End Sub

    ''' <summary>
    ''' Builds a report of songs marked useCCLI that were used between two dates the user enters.
    ''' Unlike the other reports, service items are not filtered out here.
    ''' </summary>
    Private Sub CCLiReportToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles CCLiReportToolStripMenuItem1.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If
        _numberOfPages = 1
        _Report = True

        Dim beginPrompt As String = "Enter Beginning Date For CCLi Report"
        Dim beginTitle As String = "Song Solution - CCLi Report Beginning Date"
        ' The start date defaults to one year before today and the end date to today. Cancel
        ' returns an empty string, which fails IsDate, so the error message appears and the method
        ' exits.
        Dim beginInput As String = InputBox(beginPrompt, beginTitle, Today.AddYears(-1).ToShortDateString, -1, -1)
        If Not IsDate(beginInput) Then
            MsgBox("Please check your Date entry.  Format should be mm\dd\yyyy ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Song Solution - Date Input Error")
            Exit Sub
        End If
        _oldDate = beginInput

        Dim endPrompt As String = "Enter Ending Date For CCLi Report"
        Dim endTitle As String = "Song Solution - CCLi Report Ending Date"
        Dim endInput As String = InputBox(endPrompt, endTitle, Today.ToShortDateString, -1, -1)
        If Not IsDate(endInput) Then
            MsgBox("Please check your Date entry.  Format should be mm\dd\yyyy ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Song Solution - Date Input Error")
            Exit Sub
        End If
        Dim latestDate As Date = endInput

        _oldDate = "#" & _oldDate & "#"
        latestDate = "#" & latestDate & "#"
        Dim totalResults As Integer = 0
        Try
            Dim mySelect As String = "Select songs.songTitle, COUNT(*) As 'Times Used'" & _
                                     "FROM songs" & _
                                     " INNER JOIN history ON songs.[songID] = history.[songID]" & _
                                     " WHERE history.usedDate BETWEEN oldDate AND latestDate AND songs.useCCLI = True" & _
                                     " GROUP BY songs.songTitle" & _
                                     " ORDER BY COUNT(*) DESC;"

            SQLConn.Open()
            SQLCMD = New OleDbCommand(mySelect, SQLConn)

            SQLCMD.Parameters.Add("@oldDate", OleDbType.DBDate).Value = _oldDate
            SQLCMD.Parameters.Add("@newDate", OleDbType.DBDate).Value = latestDate
            OldText = RTB1.Text
            RTB2.Text = ""

            Dim SQLRead As OleDbDataReader = SQLCMD.ExecuteReader
            Dim tmpData As String = ""
            Do While SQLRead.Read
                tmpData = SQLRead.Item(0).ToString
                RTB2.Text = RTB2.Text & " " & vbNewLine & tmpData & " - " & SQLRead.Item(1).ToString
                totalResults = totalResults + 1

            Loop
            ' _numberOfPages stays at 1 from the start of the method unless there are more than 45
            ' lines. For example, 46 lines give 2 pages.
            If totalResults > 45 Then
                _numberOfPages = CInt(Math.Ceiling(totalResults / 45))
            End If
            ' The # marks are removed here so the header shows plain dates.
            _oldDate = Replace(_oldDate, "#", "")
            latestDate = Replace(latestDate, "#", "")
            RTB2.Text = vbTab & vbTab & vbTab & vbTab & "CCLi REPORT" & vbNewLine & vbNewLine & totalResults.ToString & " Total selections counted from " & _oldDate & " through " & latestDate & vbNewLine & RTB2.Text
            SQLConn.Close()

        Catch ex As Exception
            ' Any failure in the query shows this date-format message, whatever its actual cause,
            ' and the method then goes on to show the report.
            MsgBox("Please check your Date entry.  Format should be mm\dd\yyyy ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Song Solution - Date Input Error")
        Finally
            SQLConn.Close()
        End Try
        'now copy the report to the clipboard
        RTB2.Find("CCLi REPORT")
        ' Bolds only the "CCLi REPORT" title that Find selected, before the whole text is copied.
        RTB2.SelectionFont = New Font(RTB2.Font, FontStyle.Bold)
        RTB2.SelectAll()
        RTB2.Copy()
        totalResults = 0
        _oldDate = Nothing
        latestDate = Nothing
        SQLConn.Close()
        If _useWord = False Then
            Dim frm As New frmReport()
            frm.Show()
        Else
            _mySongLeaderList = RTB2.Text
            printMe()
        End If
        _mySongLeaderList = Nothing
        ' RTB2 is emptied only after the text is on the clipboard and, for Word, has been handed
        ' over through _mySongLeaderList.
        RTB2.Text = ""
    End Sub

End Class
