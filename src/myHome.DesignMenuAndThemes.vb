' Handles the design and theme menus of the myHome form. Color, position, size and font choices
' are written to My.Settings and saved at once, and the matching form fields are set as well, so
' the running session uses them too. Text-box menu items load the saved value when focused and
' store the typed value when focus leaves. A theme panel (GB3) lists songs copied from ComboBox1
' beside themes read from the database, links the selected song to each checked theme through the
' shared SQLConn and SQLCMD, and can preview a song's slides as a PowerPoint slide show. Option
' Compare Text makes the file's string comparisons, such as the format check in the preview,
' ignore case.
Option Compare Text

Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.PowerPoint
Imports System
Imports Microsoft.Win32

Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    Private Sub IndigoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndigoToolStripMenuItem.Click
        ' Each color item stores a fixed value in fillColor or lineColor and saves it at once.
        ' Nothing else on the form changes, so the value takes effect wherever the settings are
        ' next read.
        My.Settings.fillColor = &HB90000
        My.Settings.Save()
    End Sub
    Private Sub PurpleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurpleToolStripMenuItem.Click
        My.Settings.fillColor = &H800080
        My.Settings.Save()
    End Sub

    Private Sub BlackToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlackToolStripMenuItem1.Click
        ' The line color items follow the same pattern as the fill items above, writing lineColor
        ' instead.
        My.Settings.lineColor = &H0
        My.Settings.Save()
    End Sub

    Private Sub BlueToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlueToolStripMenuItem1.Click
        My.Settings.lineColor = &HFF0000
        My.Settings.Save()
    End Sub

    Private Sub BlueGreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlueGreenToolStripMenuItem1.Click
        My.Settings.lineColor = &HFFFF00
        My.Settings.Save()
    End Sub

    Private Sub GreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GreenToolStripMenuItem1.Click
        My.Settings.lineColor = &H8000
        My.Settings.Save()
    End Sub


    Private Sub IndigoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndigoToolStripMenuItem1.Click
        My.Settings.lineColor = &HB90000
        My.Settings.Save()
    End Sub

    Private Sub PurpleToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurpleToolStripMenuItem1.Click
        My.Settings.lineColor = &H800080
        My.Settings.Save()
    End Sub

    Private Sub RedToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedToolStripMenuItem1.Click
        My.Settings.lineColor = &HFF
        My.Settings.Save()
    End Sub

    Private Sub WhiteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhiteToolStripMenuItem1.Click
        My.Settings.lineColor = &HFFFFFF
        My.Settings.Save()
    End Sub

    Private Sub YellowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YellowToolStripMenuItem1.Click
        My.Settings.lineColor = &HFFFF
        My.Settings.Save()
    End Sub

    Private Sub OrangeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrangeToolStripMenuItem1.Click
        My.Settings.lineColor = &H7DFF
        My.Settings.Save()
    End Sub


    Private Sub DefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem.Click
        ' Resets both song number positions. The settings are saved first, then the fields get the
        ' same values, so the current session matches what loads next time.
        My.Settings.nextSongNumberleft = 20
        My.Settings.songNumberLeft = 600
        My.Settings.Save()

        _nextSongNumberLeft = 20
        _songNumberLeft = 600
    End Sub

    Private Sub DefaultToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem1.Click
        ' Both font sizes go back to 36. Any exception, including one from Save, is swallowed; if
        ' it comes before the field assignments, the fields keep their old sizes.
        Try
            My.Settings.nextSongNumberFont = 36
            My.Settings.songNumberFont = 36
            My.Settings.Save()

            _songNumberFont = 36
            _nextSongNumberFont = 36
        Catch
        End Try
    End Sub

    Private Sub DefaultToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem2.Click
        ' Restores the shape's position and size. The settings and the fields receive the same
        ' four values, so the differing assignment order has no effect.
        My.Settings.shapeTop = 505
        My.Settings.shapeLeft = 350
        My.Settings.shapeHeight = 30
        My.Settings.shapeWidth = 45
        My.Settings.Save()

        _shapeTop = 505
        _shapeLeft = 350
        _shapeWidth = 45
        _shapeHeight = 30
    End Sub

    Private Sub ToolStripMenuItem7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.LostFocus
        ' The typed text is converted with CInt. Text that is not numeric throws, the empty catch
        ' swallows it, and neither the setting nor the field changes. A fraction is rounded to
        ' even, so 30.5 becomes 30 and 31.5 becomes 32. The setting is saved before the field is
        ' set, so a failed save leaves the field at its old value.
        Try
            My.Settings.shapeTop = CInt(ToolStripMenuItem7.TextBox.Text)
            My.Settings.Save()

            _shapeTop = CInt(ToolStripMenuItem7.TextBox.Text)
        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.GotFocus
        ' Reloads the box from the saved setting each time it gains focus, replacing any text left
        ' from an earlier entry that failed to convert.
        ToolStripMenuItem7.TextBox.Text = CStr(My.Settings.shapeTop)
    End Sub

    Private Sub ToolStripMenuItem8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.LostFocus
        Try
            ' Same convert, save, then update pattern as the top value, here for the left
            ' position.
            My.Settings.shapeLeft = CInt(ToolStripMenuItem8.TextBox.Text)
            My.Settings.Save()

            _shapeLeft = CInt(ToolStripMenuItem8.TextBox.Text)
        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.GotFocus
        ToolStripMenuItem8.TextBox.Text = CStr(My.Settings.shapeLeft)
    End Sub

    Private Sub ToolStripMenuItem9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.LostFocus
        Try
            ' Same pattern for the shape height.
            My.Settings.shapeHeight = CInt(ToolStripMenuItem9.TextBox.Text)
            My.Settings.Save()

            _shapeHeight = CInt(ToolStripMenuItem9.TextBox.Text)
        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.GotFocus
        ToolStripMenuItem9.TextBox.Text = CStr(My.Settings.shapeHeight)
    End Sub

    Private Sub ToolStripMenuItem10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.LostFocus
        Try
            ' Same pattern for the shape width.
            My.Settings.shapeWidth = CInt(ToolStripMenuItem10.TextBox.Text)
            My.Settings.Save()

            _shapeWidth = CInt(ToolStripMenuItem10.TextBox.Text)
        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.GotFocus
        ToolStripMenuItem10.TextBox.Text = CStr(My.Settings.shapeWidth)
    End Sub

    Private Sub ToolStripMenuItem3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.LostFocus
        Try
            ' Same pattern for the song number font size.
            My.Settings.songNumberFont = CInt(ToolStripMenuItem3.TextBox.Text)
            My.Settings.Save()

            _songNumberFont = CInt(ToolStripMenuItem3.TextBox.Text)

        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.GotFocus
        ToolStripMenuItem3.TextBox.Text = CStr(My.Settings.songNumberFont)
    End Sub


    Private Sub ToolStripMenuItem4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.LostFocus
        Try
            ' Same pattern for the next song number font size.
            My.Settings.nextSongNumberFont = CInt(ToolStripMenuItem4.TextBox.Text)
            My.Settings.Save()

            _nextSongNumberFont = CInt(ToolStripMenuItem4.TextBox.Text)

        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.GotFocus
        ToolStripMenuItem4.TextBox.Text = CStr(My.Settings.nextSongNumberFont)
    End Sub

    Private Sub ToolStripMenuItem5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.LostFocus
        Try
            ' Same pattern for the song number's left position.
            My.Settings.songNumberLeft = CInt(ToolStripMenuItem5.TextBox.Text)
            My.Settings.Save()

            _songNumberLeft = CInt(ToolStripMenuItem5.TextBox.Text)


        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.GotFocus
        ToolStripMenuItem5.TextBox.Text = CStr(My.Settings.songNumberLeft)
    End Sub

    Private Sub ToolStripMenuItem6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.LostFocus
        Try
            ' VB identifiers ignore case, so nextSongNumberleft here is the same setting that
            ' DefaultToolStripMenuItem_Click resets.
            My.Settings.nextSongNumberleft = CInt(ToolStripMenuItem6.TextBox.Text)
            My.Settings.Save()

            _nextSongNumberLeft = CInt(ToolStripMenuItem6.TextBox.Text)

        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.GotFocus
        ToolStripMenuItem6.TextBox.Text = CStr(My.Settings.nextSongNumberleft)
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()

        ' The ppt entry comes first, so it is the filter the dialog starts with. Whatever type is
        ' chosen, the file is read as plain text.
        openFileDialog1.Filter = "ppt files (*.ppt)|*.ppt|txt files (*.txt)|*.txt|All files (*.*)|*.*"
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The stream from OpenFile only confirms that the file opened. The text is read
                ' through a separate StreamReader on the same path, and the Finally block closes
                ' the first stream whether or not reading succeeded.
                myStream = openFileDialog1.OpenFile()
                If (myStream IsNot Nothing) Then
                    Dim reader As StreamReader
                    reader = New StreamReader(openFileDialog1.FileName)
                    ' ReadToEnd loads the whole file into RTB1, replacing its previous text.
                    RTB1.Text = reader.ReadToEnd()
                    reader.Close()
                End If
            Catch Ex As Exception
                ' Ex.ToString includes the exception type and stack trace, not just the message.
                MsgBox("Cannot read file from disk. Original error: " & Ex.ToString)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If
            End Try
        End If
        myStream = Nothing

    End Sub

    Private Sub OpenOldPresentationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenOldPresentationToolStripMenuItem.Click
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Filter = "ppt files (*.ppt)|*.ppt|txt files (*.txt)|*.txt|doc files (*.docx*)|*.docx*|All files (*.*)|*.*"
        ' The dialog result is not checked. The File.Exists test below decides whether anything
        ' opens, so a cancelled dialog or a missing path does nothing.
        OpenFileDialog.ShowDialog()

        Dim filepath As String = OpenFileDialog.FileName
        Try
            If File.Exists(filepath) Then
                ' Process.Start hands the path to the shell, which opens it in the program
                ' registered for its extension. Any error is swallowed without a message.
                Process.Start(filepath)


            End If
        Catch ex As Exception

        End Try
        filepath = Nothing

    End Sub

    Private Sub AddSongToThemeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSongToThemeToolStripMenuItem.Click

        ' Themes are reloaded from the database each time the panel opens. Sorted keeps them in
        ' alphabetical order.
        loadThemes()
        themeList.Sorted = True

        ' Sets item list from program searchbox items
        Dim count As Integer

        ' Copies every entry of ComboBox1 into songList. songList is cleared only in
        ' cmdHideGB3_Click, so the panel relies on being closed that way before it is opened
        ' again.
        For count = 0 To ComboBox1.Items.Count - 1
            songList.Items.Add(ComboBox1.Items(count))
        Next count

        ' choose new box font for the filename searchbox
        songList.Font = ComboBox1.Font
        GB3.Top = 20
        GB3.Left = 35
        GB3.Show()
        GB3.BringToFront()

        ' Disabling these controls keeps the user inside the panel until cmdHideGB3_Click enables
        ' them again.
        GroupBox2.Enabled = False
        MenuStrip1.Enabled = False
        cmdUp.Enabled = False
        Button12.Enabled = False
    End Sub
    Private Sub cmdHideGB3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideGB3.Click
        songList.Items.Clear()
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        MenuStrip1.Enabled = True
        cmdUp.Enabled = True
        Button12.Enabled = True
        GB3.Hide()
    End Sub

    Private Sub cmdAdd2Theme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd2Theme.Click
        If songList.SelectedItem = Nothing Then
            MsgBox("Please select a song and a relevant theme.", , "Song Not Selected")
            Exit Sub
        End If
        ' Closed first, so the Open calls below do not fail on a shared connection that is still
        ' open.
        SQLConn.Close()
        Dim songID As Integer

        Try

            ' Each checked theme gets its own song lookup and insert. The lookup repeats against
            ' the same title for every theme.
            For Each selItem As Object In themeList.CheckedItems

                _selTheme = selItem.ToString
                ' getThemeID runs with _selTheme set to this theme, and the insert below reads
                ' _themeID after it.
                getThemeID()

                Try
                    Dim sql As String = "SELECT songID FROM songs WHERE songTitle = ?"
                    SQLCMD = New OleDb.OleDbCommand(sql, SQLConn)
                    ' OleDb binds ? placeholders by position, so the parameter name is not used
                    ' for matching. Their order must follow the placeholders.
                    SQLCMD.Parameters.AddWithValue("@songTitle", songList.SelectedItem.ToString())
                    SQLConn.Open()
                    Dim SQLREADER As OleDb.OleDbDataReader = SQLCMD.ExecuteReader

                    ' If several songs share the title, the last row wins. A song that is not in
                    ' the database gets no theme.
                    Do While SQLREADER.Read = True
                        songID = SQLREADER(0)
                    Loop
                    ' songID is declared outside the loop and starts at 0. It keeps the last value
                    ' found across themes, so 0 here can only mean that no row matched on the
                    ' first pass.
                    If songID = 0 Then
                        MsgBox(songList.SelectedItem.ToString & " is not in your database.", , "Song Not Found")
                        SQLConn.Close()
                        Exit Sub
                    End If
                Catch ex As Exception
                    ' A failed lookup ends the whole method and skips the remaining themes.
                    MsgBox(ex.ToString)
                    SQLConn.Close()
                    Exit Sub
                End Try
                SQLConn.Close()

                Try
                    Dim sql As String = "INSERT INTO songsByTheme (songID, themeID) VALUES (?, ?)"
                    SQLConn.Open()
                    SQLCMD = New OleDb.OleDbCommand(sql, SQLConn)
                    With SQLCMD.Parameters
                        ' Both values are sent as VarChar in placeholder order: songID first, then
                        ' _themeID.
                        .Add("@songID", OleDb.OleDbType.VarChar).Value = songID
                        .Add("@themeID", OleDb.OleDbType.VarChar).Value = _themeID
                    End With

                    SQLCMD.ExecuteNonQuery()
                    SQLConn.Close()

                Catch ex As Exception
                    ' A failed insert shows a message and continues with the next checked theme
                    ' instead of stopping.
                    MsgBox("Cannot save Theme to Database - " & ex.Message, , "Song Solution")
                    SQLConn.Close()
                End Try

            Next

        Catch ex As Exception
            MsgBox("Cannot save Theme to Database - " & ex.Message, , "Song Solution")
            SQLConn.Close()
            Exit Sub
        End Try


        SQLConn.Close()
        ' The caption signals a completed save. songList_SelectedIndexChanged sets it back when
        ' another song is picked.
        cmdAdd2Theme.Text = "Saved Themes"


    End Sub

    Public Sub loadThemes()
        ' The list is cleared first, so repeated calls do not duplicate themes. On any error the
        ' connection is closed quietly, and the list keeps whatever rows were added before the
        ' failure.
        themeList.Items.Clear()
        Try
            Dim sql As String = "SELECT theme FROM themes"
            SQLCMD = New OleDb.OleDbCommand(sql, SQLConn)
            SQLConn.Open()
            Dim SQLREADER As OleDb.OleDbDataReader = SQLCMD.ExecuteReader

            Do While SQLREADER.Read = True
                themeList.Items.Add(SQLREADER(0))
            Loop
            SQLConn.Close()

        Catch ex As Exception
            SQLConn.Close()
        End Try
    End Sub

    Private Sub cmdUncheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUncheck.Click


        Dim i As Integer
        ' Unchecks every theme by index, whether or not it was checked.
        For i = 0 To themeList.Items.Count - 1
            themeList.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub cmdPreview2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview2.Click

        ' With no selection, SelectedItem is Nothing, which VB's = treats as equal to an empty
        ' string. This test therefore catches both cases.
        If songList.SelectedItem = "" Then
            MsgBox("Please select a song.", , "No Song Selected")
            Exit Sub
        Else
            Dim songTitle As String = songList.SelectedItem.ToString()
            Dim pptloc As String
            ' The first character of the title names the subfolder holding the slide file.
            Dim songFirstChar As String = songTitle.Substring(0, 1)


            ' Example: with _installedDrive "D:", format "16x9" and title "Grace", the path is
            ' D:/tph_16x9/G/Grace_16x9.ppt. Any other format drops the suffix, so "4x3" gives
            ' D:/tph_4x3/G/Grace.ppt.
            If _userFormat = "16x9" Then
                pptloc = _installedDrive & "/tph_" & _userFormat & "/" & songFirstChar & "/" & songTitle & "_" & _userFormat & ".ppt"
            Else
                pptloc = _installedDrive & "/tph_" & _userFormat & "/" & songFirstChar & "/" & songTitle & ".ppt"
            End If

            If File.Exists(pptloc) = True Then
                ' The song is opened once, through automation alone, to run its show.
                Dim ppApp As PowerPoint.Application = Nothing
                Try
                    ' Starts a new PowerPoint instance, made visible but minimized, so only the
                    ' slide show is in view.
                    ppApp = New PowerPoint.Application
                    ppApp.Visible = Core.MsoTriState.msoTrue
                    ppApp.WindowState = PpWindowState.ppWindowMinimized
                    Dim sourcePrez As PowerPoint.Presentation
                    ' Opens the file not read-only, not as untitled, and with a window.
                    sourcePrez = ppApp.Presentations.Open(pptloc, Core.MsoTriState.msoFalse, Core.MsoTriState.msoFalse, Core.MsoTriState.msoTrue)

                    _slideCount = sourcePrez.Slides.Count

                    ' The show runs from the first slide to the last, using the count just read.
                    With sourcePrez.SlideShowSettings
                        .StartingSlide = 1
                        .EndingSlide = _slideCount
                        .Run()
                    End With

                    ' Pumps the form's messages until the last slide show window closes. The
                    ' handler returns only after the show ends, and the form keeps responding
                    ' meanwhile.
                    While ppApp.SlideShowWindows.Count >= 1
                        System.Windows.Forms.Application.DoEvents()
                    End While


                    ' Marking the presentation as saved lets Close discard it without a save
                    ' prompt.
                    sourcePrez.Saved = Core.MsoTriState.msoTrue
                    sourcePrez.Close()
                    sourcePrez = Nothing
                    ppApp.Quit()
                    ppApp = Nothing
                Catch ex As Exception
                    MsgBox("Difficulty experienced opening full screen preview. You may need to select OPEN then run the slide show from there." & ex.Message, , "Song Solution Slide Show")
                    ' Quits the PowerPoint instance if it was started before the failure.
                    If ppApp IsNot Nothing Then ppApp.Quit()
                End Try
            Else
                MsgBox(songList.SelectedItem.ToString() & " not found in your song files or cannot be opened.  You may need to install your PowerPoint slides on your local hard drive.", , "Song Not Found")
            End If

        End If
    End Sub

    Private Sub songList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles songList.SelectedIndexChanged
        ' A new selection resets the caption so the next add is not shown as already saved.
        cmdAdd2Theme.Text = "Add to Themes"

    End Sub

    Private Sub btnAddCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCat.Click


    End Sub

    Private Sub FindSongToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindSongToolStripMenuItem.Click
        saveThemes()
    End Sub

End Class
