Imports System.ComponentModel
Imports System.Drawing
Imports ZenleLia

''' <summary>
''' Saving and reusing plans, the printouts and reports, the license, closing, and the edit and
''' mode menus, through the main window as a user works them.
''' </summary>
Public Class PlanTests

    ''' <summary>
    ''' These are key pictures and presentation copies in fixed places; one sits outside the temp
    ''' folder. The closing test writes each one empty, then checks that every way out deletes them
    ''' all.
    ''' </summary>
    Private Shared ReadOnly PreviewFiles As String() = {"C:\Program Files (x86)\PHSF\Key.jpg", ProgramRun.TempFolder & "Key1.jpg",
        ProgramRun.TempFolder & "Key2.jpg", ProgramRun.TempFolder & "CurPres.ppt", ProgramRun.TempFolder & "CurPresMarked.ppt"}

    ''' <summary>
    ''' Dates go into queries as the text form that usedDate and instDate hold. For example, Sunday,
    ''' which is always a midnight, becomes its date followed by 00:00:00, so equality matches only
    ''' rows saved for that day.
    ''' </summary>
    Private Shared Function Day(value As Date) As String
        Return value.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>
    ''' Only the first column of each row is kept, turned to text. A Boolean therefore reads as
    ''' "True" or "False", which the moved-plan test compares against.
    ''' </summary>
    Private Shared Function Column(sql As String, ParamArray values() As Object) As String()
        Return ProgramRun.Query(sql, values).Select(Function(r) r(0).ToString).ToArray()
    End Function


    ''' <summary>The jobs the PDF printer has had.</summary>
    Private Shared Function PdfJobs() As Integer
        ' lpstat prints one line per job on the PDF queue, finished ones included because of -W
        ' all. Empty output counts as zero since blank entries are dropped. The output is read to
        ' the end before waiting, so a full pipe cannot stall the child.
        Using lpstat = Process.Start(New ProcessStartInfo("lpstat", "-W all -o PDF") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim lines = lpstat.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            lpstat.WaitForExit()
            Return lines.Length
        End Using
    End Function

    ''' <summary>
    ''' Starts the test program in a child process in the working directory (see ChildRun), which
    ''' clicks control once the window shows, and returns the exit code. End ends that process, not
    ''' the tests.
    ''' </summary>
    Private Shared Function RunChild(control As String) As Integer
        ' The test assembly itself is started under mono, with its path quoted for the spaces, and
        ' ChildRun.Main reads the control name from the arguments. A child that is still running
        ' after sixty seconds is killed and reported as -1, so the test fails instead of hanging.
        Dim start As New ProcessStartInfo("mono", """" & GetType(PlanTests).Assembly.Location & """ " & control) With {.UseShellExecute = False}
        Using child = Process.Start(start)
            If Not child.WaitForExit(60000) Then
                child.Kill()
                Return -1
            End If
            Return child.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub AUserAddedIsListedAndSavesThePlanWithAHistoryRowPerSong()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            run.Home.DTP1.Value = ProgramRun.Sunday
            run.AddToPlan("Amazing Grace", "Holy Holy Holy")
            run.Home.cmdSave.PerformClick()
            ' Without a chosen user, Save only warns and writes no servicePlan row.
            Assert.Equal("Please Select a user!", run.Shown.Last())
            Assert.Empty(ProgramRun.Query("SELECT serviceID FROM servicePlan"))

            ' The queued answer is typed into Add User's input box.
            run.Answer("Ann")
            run.Home.AddUserToolStripMenuItem.PerformClick()
            Assert.Contains("Ann", run.Home.ComboBox2.Items.Cast(Of String)())
            run.Home.ComboBox2.SelectedItem = "Ann"
            run.Home.cmdSave.PerformClick()
            Assert.Equal("Plan Saved for Ann", run.Shown.Last())
            Dim ann = Column("SELECT userID FROM users WHERE userName = 'Ann'").Single()
            Assert.Equal({ann}, Column("SELECT userID FROM servicePlan WHERE usedDate = ?", Day(ProgramRun.Sunday)))
            ' History gets one row per planned song, flagged AM for this date. Ordering by usedID
            ' gives the order of insertion, which is the plan's order.
            Assert.Equal({"Amazing Grace", "Holy Holy Holy"}, Column("SELECT songTitle FROM history INNER JOIN songs ON songs.songID = history.songID WHERE userID = ? AND usedDate = ? AND AM = 1 ORDER BY usedID", ann, Day(ProgramRun.Sunday)))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteUserTakesTheUserFromTheDatabaseAndTheBoxAndASaveThenAsksForAUser()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            run.Home.DTP1.Value = ProgramRun.Sunday
            run.AddToPlan("Amazing Grace")
            run.ChooseUser("Ann")
            ' "Yes" answers the delete confirmation whose text is checked next.
            run.Answer("Yes")
            run.Home.DeleteUserToolStripMenuItem.PerformClick()
            Assert.Equal("Delete the user Ann?", run.Shown.Last())
            Assert.Empty(ProgramRun.Query("SELECT userID FROM users"))
            Assert.Empty(run.Home.ComboBox2.Items)
            ' With no users left, the box falls back to its prompt text, so a later Save is
            ' refused as if no user had ever been chosen.
            Assert.Equal("Choose User", run.Home.ComboBox2.Text)
            run.Home.cmdSave.PerformClick()
            Assert.Equal("Please Select a user!", run.Shown.Last())
            Assert.Empty(ProgramRun.Query("SELECT serviceID FROM servicePlan"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyPlanAndAWeekdayThatTheUserDeclines()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            run.ChooseUser("Ann")
            run.Home.cmdSave.PerformClick()
            ' The first refusal comes before any date check, while the plan is still empty.
            Assert.Equal("No entries have been made.  There Is Nothing To save.", run.Shown.Last())

            ' Sunday plus one day is always a Monday, so Save asks about the weekday. "No" stops
            ' it before either table is written, and "Yes" lets it through.
            Dim monday = ProgramRun.Sunday.AddDays(1)
            run.Home.DTP1.Value = monday
            run.AddToPlan("Amazing Grace")
            run.Answer("No")
            run.Home.cmdSave.PerformClick()
            Assert.Equal("Save Canceled", run.Shown.Last())
            Assert.Empty(ProgramRun.Query("SELECT serviceID FROM servicePlan"))
            Assert.Empty(ProgramRun.Query("SELECT usedID FROM history"))
            run.Answer("Yes")
            run.Home.cmdSave.PerformClick()
            Assert.Equal("Plan Saved for Ann", run.Shown.Last())
            Assert.Single(ProgramRun.Query("SELECT usedID FROM history WHERE usedDate = ?", Day(monday)))
        End Using
    End Sub

    <Fact>
    Public Sub SongUseOpensThatDaysPlanAndButton6ReturnsToTheWorkingPlan()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            ProgramRun.AddSongRow("Zion Stands", "40")
            run.ChooseUser("Ann")
            Dim past = ProgramRun.Sunday.AddDays(-7)
            run.Home.DTP1.Value = past
            run.AddToPlan("Amazing Grace", "Holy Holy Holy")
            run.Home.cmdSave.PerformClick()
            ' The working plan is cleared and refilled for today so that it differs from the saved
            ' past plan. Button6 must bring back this one, not the saved one.
            run.Home.DTP1.Value = Today
            run.Home.cmdClear.PerformClick()
            run.AddToPlan("Zion Stands")

            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            ' songUse lists each saved plan that holds the chosen song as its short date, a dash,
            ' and the user.
            Assert.Equal({past.ToShortDateString & "-Ann"}, run.Home.songUse.Items.Cast(Of String)())
            run.Home.songUse.SelectedIndex = 0
            Assert.StartsWith("This Worship plan was saved by Ann for: " & past.ToShortDateString, run.Home.RTB1.Text)
            ' Opening the saved plan shows all of its songs as "number - title" lines, not only
            ' the song chosen in the list.
            Assert.Contains("3 - Holy Holy Holy", run.Home.RTB1.Text)
            Assert.True(run.Home.Button6.Visible)

            run.Home.Button6.PerformClick()
            Assert.Equal("40 - Zion Stands", run.Home.RTB1.Text)
            Assert.Equal({"Zion Stands"}, run.Home.selectedSongs.Items.Cast(Of String)())
            Assert.Equal(Today, run.Home.DTP1.Value.Date)
        End Using
    End Sub

    <Fact>
    Public Sub RecycleTurnsAPastPlanIntoTheWorkingListThatSavesForANewDate()
        Using run As New ProgramRun(start:=False)
            ' A title with digits in it is taken up whole.
            ProgramRun.WriteSong("Psalm 23", "1. The Lord is my shepherd")
            ' start is False so that this song file is in the library before Load reads it.
            run.Open()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            ProgramRun.AddSongRow("Psalm 23", "45")
            run.ChooseUser("Ann")
            Dim past = ProgramRun.Sunday.AddDays(-7)
            run.Home.DTP1.Value = past
            run.AddToPlan("Amazing Grace", "Holy Holy Holy", "Psalm 23")
            run.Home.cmdSave.PerformClick()
            run.Home.cmdClear.PerformClick()
            ' Setting the same date again raises no change. Moving away and back makes the picker
            ' report the past date, so Recycle has that day's plan to work from.
            run.Home.DTP1.Value = past.AddDays(-7)
            run.Home.DTP1.Value = past

            run.Home.cmdRecycle.PerformClick()
            Assert.Equal({"Amazing Grace", "Holy Holy Holy", "Psalm 23"}, run.Home.selectedSongs.Items.Cast(Of String)())
            ' Blank lines in the plan text are dropped before the song lines are compared.
            Assert.Equal({"12 - Amazing Grace", "3 - Holy Holy Holy", "45 - Psalm 23"}, run.Home.RTB1.Lines.Where(Function(l) l <> "").ToArray())
            run.Home.DTP1.Value = ProgramRun.Sunday
            run.Home.cmdSave.PerformClick()
            Assert.Equal("Plan Saved for Ann", run.Shown.Last())
            ' Saving the recycled list for the new Sunday writes three history rows under that
            ' date. The past plan's rows remain under their own date.
            Assert.Equal(3, ProgramRun.Query("SELECT usedID FROM history WHERE usedDate = ?", Day(ProgramRun.Sunday)).Count)
        End Using
    End Sub

    <Fact>
    Public Sub RecycleOfAPlanOpenedFromTheSongUseListGivesThatPlansSongs()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            run.ChooseUser("Ann")
            run.Home.DTP1.Value = ProgramRun.Sunday.AddDays(-7)
            run.AddToPlan("Amazing Grace", "Holy Holy Holy")
            run.Home.cmdSave.PerformClick()
            run.Home.DTP1.Value = Today
            run.Home.cmdClear.PerformClick()

            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            ' The plan opened from songUse, not the cleared working list, is what Recycle copies.
            run.Home.songUse.SelectedIndex = 0
            run.Home.cmdRecycle.PerformClick()
            Assert.Equal({"Amazing Grace", "Holy Holy Holy"}, run.Home.selectedSongs.Items.Cast(Of String)())
            Assert.Equal({"12 - Amazing Grace", "3 - Holy Holy Holy"}, run.Home.RTB1.Lines.Where(Function(l) l <> "").ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub BackToWorkingPlanAfterADateChangeBringsBackThePlanAsItWasLeft()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            run.AddToPlan("Amazing Grace", "Holy Holy Holy")
            ' Remove from Plan takes the song still chosen in the list, Holy Holy Holy.
            run.Home.Button9.PerformClick()
            ' A date change and then Button6 must restore the list as it was left, Holy Holy Holy
            ' removed, not as it was first built.
            run.Home.DTP1.Value = ProgramRun.Sunday.AddDays(-7)
            run.Home.Button6.PerformClick()
            Assert.Equal({"Amazing Grace"}, run.Home.selectedSongs.Items.Cast(Of String)())
            Assert.Equal("12 - Amazing Grace", run.Home.RTB1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SongLeaderListIsPreviewedZoomedAndPrintedOnThePdfPrinter()
        ' A long title of fewer than five words, with no dash or underscore to cut it at.
        Dim longTitle As String = "Hallelujah Hallelujah Praise Forevermore"
        Using run As New ProgramRun(start:=False)
            ProgramRun.WriteSong(longTitle, "1. Hallelujah")
            run.Open()
            ProgramRun.AddSongRow("Amazing Grace", "12", "G")
            ProgramRun.AddSongRow("Holy Holy Holy", "3", "Eb")
            ' No key or start note is stored for it, so it gets none, not the song before's.
            ProgramRun.AddSongRow(longTitle, "8", Nothing)
            ProgramRun.Query("UPDATE songs SET startNote = NULL WHERE songTitle = ?", longTitle)
            run.AddToPlan("Amazing Grace", "Holy Holy Holy", longTitle)
            run.Home.ReportToolStripMenuItem1.PerformClick()
            run.Home.SongLeaderListToolStripMenuItem.PerformClick()
            Dim report = Application.OpenForms.OfType(Of frmReport)().Single()
            Assert.Equal(3, Module1._numLines)
            ' Before printing, the arrays hold each song's number, full title, key and start note,
            ' one index per plan line.
            Assert.Equal({"12 - Amazing Grace G-D", "3 - Holy Holy Holy Eb-D", "8 - " & longTitle & " -"},
                         Enumerable.Range(0, 3).Select(Function(i) Module1._rSongNumber(i) & " - " & Module1._rSong(i) & " " & Module1._rKey(i) & "-" & Module1._rStartNote(i)))
            Dim pages As Integer = 0
            ' Each PrintPage raise counts a page. InvalidatePreview renders the preview again, and
            ' Pump lets that rendering run.
            AddHandler report.PrintDocument1.PrintPage, Sub() pages += 1
            report.PrintPreviewControl1.InvalidatePreview()
            ProgramRun.Pump()
            Assert.Equal(1, pages)
            ' Rendering the page cut the long title, which has no dash or underscore and fewer
            ' than five words, to itself with "..." added in the shared array.
            Assert.Equal(longTitle & "...", Module1._rSong(2))

            report.ToolStripButton3.PerformClick()
            ' Zoom is compared to three decimals because steps of a tenth in floating point do not
            ' land exactly.
            Assert.Equal(1.01, report.PrintPreviewControl1.Zoom, 3)
            report.ToolStripButton4.PerformClick()
            report.ToolStripButton4.PerformClick()
            ' Each zoom-out step lowers the zoom by a tenth: 1.01, then 0.91, then 0.81.
            Assert.Equal(0.81, report.PrintPreviewControl1.Zoom, 3)
            ' Zooming out stops at a tenth.
            For i = 1 To 10
                report.ToolStripButton4.PerformClick()
            Next
            ' Ten more steps would go below zero, but the zoom holds at 0.1.
            Assert.Equal(0.1, report.PrintPreviewControl1.Zoom, 3)

            ' The job count is taken first because the queue keeps jobs from earlier runs. The
            ' print dialog that ToolStripButton2 opens is then answered with OK.
            Dim jobs = PdfJobs()
            ProgramRun.OnDialog(Sub(f) ProgramRun.Click(f, "OK"))
            report.ToolStripButton2.PerformClick()
            Assert.Equal(jobs + 1, PdfJobs())
            report.ToolStripButton5.PerformClick()
            Assert.True(report.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub MissingSongAndUserReportsShowAndTheReportIsSavedToAFile()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            run.Home.ReportToolStripMenuItem1.PerformClick()
            run.Home.SongsMissingFromDatabaseToolStripMenuItem.PerformClick()
            ' The library has four song files and the database has two rows, so the two files
            ' without rows are listed under the count line. Lines are trimmed and blanks dropped.
            Assert.Equal({"2 Song Files Missing From The Database", "Be Thou My Vision", "Zion Stands"},
                         Application.OpenForms.OfType(Of frmReport)().Single().RTB1.Lines.Select(Function(l) l.Trim()).Where(Function(l) l <> ""))
            Application.OpenForms.OfType(Of frmReport)().Single().Close()

            run.ChooseUser("Ann")
            run.AddToPlan("Amazing Grace", "Holy Holy Holy")
            run.Home.cmdSave.PerformClick()
            run.Home.UserReportToolStripMenuItem.PerformClick()
            Dim report = Application.OpenForms.OfType(Of frmReport)().Single()
            Assert.StartsWith("2 Songs Used By Ann", report.RTB1.Text)

            Dim saved = Path.Combine(run.Folder, "report.doc")
            ' The save dialog that ToolStripButton1 opens is answered ahead of time with a file in
            ' the run's folder.
            ProgramRun.ChooseFile(saved)
            report.ToolStripButton1.PerformClick()
            Assert.Equal(report.RTB1.Text, File.ReadAllText(saved))
            ' Each song in the user report is followed by its use count; Holy Holy Holy was saved
            ' once.
            Assert.Contains("Holy Holy Holy - 1", File.ReadAllText(saved))
        End Using
    End Sub

    <Fact>
    Public Sub WithTheWordPreferenceThePlanListAndReportsGoToWord()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ' One history row a month back is written for every song, so the six-month report has
            ' data even though it is sent to Word.
            ProgramRun.Query("INSERT INTO history (songID, usedDate, userID, AM) SELECT songID, ?, 1, 1 FROM songs", Day(Today.AddMonths(-1)))
            run.AddToPlan("Amazing Grace")
            run.Home.WorshipPlanToolStripMenuItem.PerformClick()
            ' The worship plan item puts the plan's text on the clipboard.
            Assert.Equal("12 - Amazing Grace", Clipboard.GetText())

            run.Home.WordToolStripMenuItem.PerformClick()
            run.Home.SongLeaderListToolStripMenuItem.PerformClick()
            run.Home.PreviousSixMonthToolStripMenuItem.PerformClick()
            ' With the Word preference, neither report shows a message box or opens frmReport, and
            ' the song leader list stays unset.
            Assert.Empty(run.Shown)
            Assert.Empty(Application.OpenForms.OfType(Of frmReport)())
            Assert.Null(Module1._mySongLeaderList)
            run.Home.ReportToolStripMenuItem1.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub SubscribeOpensTheLicenseFormWhichRefusesTheKeyAndFreeModeStays()
        ' An error that leaves frmReg's Load would end the program; Mono raises it here.
        Dim errors As New List(Of Exception)
        Dim record As Threading.ThreadExceptionEventHandler = Sub(sender, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, record
        Using run As New ProgramRun()
            run.Home.Close()
            ' Seven months back is past the six-month trial, so the reopened window is in free
            ' mode.
            ProgramRun.Query("UPDATE userSettings SET instDate = ? WHERE ID = 1", Day(Today.AddMonths(-7)))
            run.Open()
            ' "No" to the subscribe question leads to the purchase page, which cannot be opened
            ' here. "Yes" opens frmReg instead.
            run.Answer("No")
            run.Home.btnSubscribe.PerformClick()
            Assert.StartsWith("Cannot open the purchase page - ", run.Shown.Last())
            run.Answer("Yes")
            run.Home.btnSubscribe.PerformClick()
            Dim reg = Application.OpenForms.OfType(Of frmReg)().Single()
            Assert.Equal("An internet connection is necessary to verify your license.  Checking...", run.Shown.Last())
            Assert.Equal("Free Trial Ended", reg.txtKey.Text)
            ' The main menu stays disabled while the license form is open.
            Assert.False(run.Home.MenuStrip1.Enabled)
            ' The wait and Pump give the form's check time to finish; Enter stays disabled
            ' afterwards.
            Threading.Thread.Sleep(300)
            ProgramRun.Pump()
            Assert.False(reg.cmdEnter.Enabled)

            ' Update stays disabled without the status page; were it loaded, the key server is out of reach.
            reg.txtName.Text = "Ann"
            reg.txtKey.Text = "ABCD-1234"
            ' Enter is enabled by hand so that its handler can run the key check.
            reg.cmdEnter.Enabled = True
            reg.cmdEnter.PerformClick()
            Assert.Equal("Unable to verify, please check your network/internet connection.", run.Shown.Last())
            ' The license column still holds this fixed value after the failed check, so the
            ' refused key was not stored.
            Assert.Equal("lairTeerF", Column("SELECT license FROM userSettings WHERE ID = 1").Single())
            reg.Close()
            run.Home.Close()
            run.Open()
            Assert.Contains("FREE VERSION", run.Home.Text)
            run.Home.AddLicenseCodeToolStripMenuItem.PerformClick()
            Assert.Single(Application.OpenForms.OfType(Of frmReg)())
        End Using
        ' The handler is removed only after the run's forms are closed in Dispose, so errors
        ' raised while closing are also recorded.
        RemoveHandler Application.ThreadException, record
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowTheCloseItemAndExitClearThePreviewFiles()
        Using run As New ProgramRun()
            For Each f In PreviewFiles
                File.WriteAllText(f, "")
            Next
            run.Home.Close()
            ' Closing the main window deletes every preview file.
            Assert.DoesNotContain(PreviewFiles, AddressOf File.Exists)

            For Each control In {"cmdClose", "CloseToolStripMenuItem"}
                For Each f In PreviewFiles
                    File.WriteAllText(f, "")
                Next
                ' Both controls end the process with End, so each one runs in a child that shares
                ' this working directory. A 0 means the child ended before ChildRun's own exit
                ' with code 2.
                Assert.Equal(0, RunChild(control))
                Assert.DoesNotContain(PreviewFiles, AddressOf File.Exists)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ASongAddedThroughTheSongFormIsFoundByItsTitle()
        Using run As New ProgramRun()
            run.Home.ComboBox1.SelectedItem = "Be Thou My Vision"
            run.Home.AddSongToolStripMenuItem.PerformClick()
            Dim song = Application.OpenForms.OfType(Of frmSong)().Single()
            ' Add Song starts from the title chosen in the main list.
            Assert.Equal("Be Thou My Vision", song.txtTitle.Text)
            song.txtNumber.Text = "7"
            song.txtKey.Text = "Eb"
            song.txtNote.Text = "G"
            song.cmdAdd.PerformClick()
            ' With the verses and slides boxes empty the song is not added, and no success is told.
            Assert.StartsWith("Adding song to Database ", run.Shown.Single())
            Assert.Empty(ProgramRun.Query("SELECT songID FROM songs"))
            song.txtVerses.Text = "2"
            song.txtSlides.Text = "4"
            song.cmdAdd.PerformClick()
            Assert.Equal("Be Thou My Vision added to your database", run.Shown.Last())
            song.Close()

            run.Home.ComboBox1.SelectedItem = "Zion Stands"
            ' Choosing another song and then this one again makes the main window reload its
            ' fields from the new row.
            run.Home.ComboBox1.SelectedItem = "Be Thou My Vision"
            Assert.Equal("7", run.Home.txtNumber.Text)
            ' Each stored value is compared as text, so the two counts match their box entries.
            Assert.Equal({"Eb", "G", "2", "4"}, ProgramRun.Query("SELECT songKey, startNote, numberVerses, numberSlides FROM songs WHERE songTitle = 'Be Thou My Vision'").Single().Select(Function(v) v.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub AFailedUpdateKeepsTheSongFormOpenAndItsEnlargedViewPagesWithoutSlidePictures()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            run.Home.UpdateSongToolStripMenuItem.PerformClick()
            Dim song = Application.OpenForms.OfType(Of frmSong)().Single()
            ' The single-slide preview makes no slide pictures; the keys page the enlarged view all the same.
            song.SlideShowToolStripMenuItem.PerformClick()
            For Each press In {Keys.Right, Keys.Left, Keys.Down}
                ' OnKeyDown is protected, so it is reached through ProgramRun.Invoke with each
                ' paging key in turn.
                ProgramRun.Invoke(song, "OnKeyDown", New KeyEventArgs(press))
            Next
            ' After the enlarged view is shown and paged, the form stands at this height.
            Assert.Equal(550, song.Height)

            ' chkClose is checked on opening, so a successful update closes the form.
            Assert.True(song.chkClose.Checked)
            song.txtVerses.Text = ""
            song.cmdUpdate.PerformClick()
            ' An empty verse count fails the update. The form stays open with the error in its
            ' label.
            Assert.Equal("Error Updating Song Number", song.lblMessage.Text)
            Assert.False(song.IsDisposed)
            song.txtVerses.Text = "3"
            song.cmdUpdate.PerformClick()
            Assert.True(song.IsDisposed)
            ' SQLite returns integer columns as Long, hence 3L.
            Assert.Equal(3L, ProgramRun.Query("SELECT numberVerses FROM songs")(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub AMovedPlanIsFoundOnItsNewDateAndADeletedPlanIsGone()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            run.ChooseUser("Ann")
            run.Home.DTP1.Value = ProgramRun.Sunday
            run.AddToPlan("Amazing Grace")
            run.Home.cmdSave.PerformClick()

            Dim moved = ProgramRun.Sunday.AddDays(-7)
            run.Home.ChangeServiceDateToolStripMenuItem.PerformClick()
            run.Home.DTPChange.Value = moved
            ' RBPM2 moves the plan to the evening service, so the AM flag turns False in both
            ' servicePlan and its history rows.
            run.Home.RBPM2.Checked = True
            run.Home.cmdChangeDate.PerformClick()
            Assert.Equal({"False"}, Column("SELECT AM FROM servicePlan WHERE usedDate = ?", Day(moved)))
            Assert.Equal({"False"}, Column("SELECT AM FROM history WHERE usedDate = ?", Day(moved)))
            Assert.Contains("This PM Worship plan was saved by Ann", run.Home.RTB1.Text)
            Assert.Contains("12 - Amazing Grace", run.Home.RTB1.Text)

            run.Answer("No")
            ' "No" to the confirmation leaves the plan in place.
            run.Home.DeleteWorshipPlanToolStripMenuItem.PerformClick()
            Assert.Single(ProgramRun.Query("SELECT serviceID FROM servicePlan"))
            run.Answer("Yes")
            run.Home.DeleteWorshipPlanToolStripMenuItem.PerformClick()
            Assert.Empty(ProgramRun.Query("SELECT serviceID FROM servicePlan"))
            Assert.Empty(ProgramRun.Query("SELECT usedID FROM history"))
            ' "Yes" removes the plan and its history rows and empties the plan text.
            Assert.Equal("", run.Home.RTB1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheVersePanelReflectsTheStoredVerses()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12", verses:=3)
            ' verse2 is turned off after the row stores verses 1 to 9 on and verse10 off.
            ProgramRun.Query("UPDATE songs SET verse2 = 0")
            run.AddToPlan("Amazing Grace")
            run.Home.selectedSongs.SelectedIndex = 0
            run.Home.cmdChoose.PerformClick()
            Assert.True(run.Home.Panel1.Visible)
            Assert.Equal("Amazing Grace", run.Home.songLbl.Text)
            Dim boxes = {run.Home.chk1, run.Home.chk2, run.Home.chk3, run.Home.chk4, run.Home.chk5, run.Home.chk6, run.Home.chk7, run.Home.chk8, run.Home.chk9, run.Home.chk10}
            ' Checked follows the stored flags: verse2 and verse10 are off, and every other box is
            ' on.
            Assert.Equal({True, False, True, True, True, True, True, True, True, False}, boxes.Select(Function(b) b.Checked))
            ' Only the first three boxes are enabled, one per stored verse.
            Assert.Equal({True, True, True, False, False, False, False, False, False, False}, boxes.Select(Function(b) b.Enabled))
            run.Home.cmdHide.PerformClick()
            Assert.False(run.Home.Panel1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DarkAndLightModesChangeTheColoursAndAreRemembered()
        Using run As New ProgramRun()
            ' Dark mode turns the form black and the button text white.
            run.Home.DarkToolStripMenuItem.PerformClick()
            Assert.Equal(Color.Black, run.Home.BackColor)
            Assert.Equal(Color.White, run.Home.cmdClose.ForeColor)
            run.Home.Close()
            ' The mode is remembered across a reopen: the new window shows dark colours again once
            ' it is activated, and the Dark item is checked.
            run.Open()
            ' Xvfb has no window manager to activate the window, so the test raises Activated.
            ProgramRun.Invoke(run.Home, "OnActivated", EventArgs.Empty)
            Assert.Equal(Color.Black, run.Home.BackColor)
            Assert.Equal(Color.Black, run.Home.cmdClose.BackColor)
            Assert.True(run.Home.DarkToolStripMenuItem.Checked)

            run.Home.LightToolStripMenuItem.PerformClick()
            ' Light mode brings back the system's control colours, and a reopen keeps them.
            Assert.Equal(SystemColors.Control, run.Home.BackColor)
            Assert.Equal(SystemColors.ControlText, run.Home.cmdClose.ForeColor)
            run.Home.Close()
            run.Open()
            ProgramRun.Invoke(run.Home, "OnActivated", EventArgs.Empty)
            Assert.Equal(SystemColors.Control, run.Home.BackColor)
            Assert.True(run.Home.LightToolStripMenuItem.Checked)
        End Using
    End Sub

End Class
