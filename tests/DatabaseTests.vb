Imports ZenleLia

''' <summary>The jobs' SQL, run by the program's own procedures on a fresh database.</summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Reads the last report form opened, so each assertion checks the report that the latest menu
    ''' click produced rather than an earlier one still open.
    ''' </summary>
    Private Shared Function Report() As String
        Return Application.OpenForms.OfType(Of frmReport)().Last().RTB1.Text
    End Function

    ''' <summary>
    ''' Writes a morning (AM = 1) history row for user 1 straight into the database. It is stamped
    ''' with the given time in the same text format the tests query by. Because it is an INSERT ...
    ''' SELECT, an unknown title adds no row and raises no error.
    ''' </summary>
    Private Shared Sub AddHistory(title As String, used As Date)
        ProgramRun.Query("INSERT INTO history (songID, usedDate, userID, AM) SELECT songID, ?, 1, 1 FROM songs WHERE songTitle = ?", used.ToString("yyyy-MM-dd HH:mm:ss"), title)
    End Sub

    <Fact>
    Public Sub PlanSavedForADateIsFoundByThatDateAndByCalendarChange()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            run.ChooseUser("Ann")
            run.Home.DTP1.Value = ProgramRun.Sunday
            run.AddToPlan("Amazing Grace", "Holy Holy Holy")
            run.Home.cmdSave.PerformClick()
            Assert.Equal("Plan Saved for Ann", run.Shown.Last())
            Dim plan = ProgramRun.Query("SELECT svcPlan, AM FROM servicePlan WHERE usedDate = ?", ProgramRun.Sunday.ToString("yyyy-MM-dd HH:mm:ss"))
            ' The split accepts both CRLF and LF, so the two saved plan lines compare the same
            ' whichever line ending the stored plan uses.
            Assert.Equal({"12 - Amazing Grace", "3 - Holy Holy Holy"}, plan.Single()(0).ToString.Split({vbCrLf, vbLf}, StringSplitOptions.None))
            ' Saving the plan also records one morning history row per planned song under the
            ' plan's date, so two songs give two rows.
            Assert.Equal(2, ProgramRun.Query("SELECT usedID FROM history WHERE usedDate = ? AND AM = 1", ProgramRun.Sunday.ToString("yyyy-MM-dd HH:mm:ss")).Count)

            ' Moving the calendar a week back must clear the shown plan. Moving it back reloads
            ' the saved plan with its saver's name. Switching to the evening service shows
            ' nothing, since only a morning plan was saved.
            run.Home.DTP1.Value = ProgramRun.Sunday.AddDays(-7)
            Assert.DoesNotContain("Amazing Grace", run.Home.RTB1.Text)
            run.Home.DTP1.Value = ProgramRun.Sunday
            Assert.Contains("saved by Ann", run.Home.RTB1.Text)
            Assert.Contains("3 - Holy Holy Holy", run.Home.RTB1.Text)
            run.Home.RBPM.PerformClick()
            Assert.Equal("", run.Home.RTB1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateDatabaseGivesAnOlderDatabasesSongsTheYesNoColumnReadingNo()
        Using run As New ProgramRun()
            ' A song of a database from before the CCLI choice, whose songs have no useCCLI.
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ' Dropping the column makes the table look like one from an older database before the
            ' update runs.
            ProgramRun.Query("ALTER TABLE songs DROP COLUMN useCCLI")
            run.Home.UpdateDatabaseToolStripMenuItem.PerformClick()
            Assert.Equal("Database Update Complete", run.Shown.Last())
            ' The column added by the update reads False for the existing row. Selecting the song
            ' afterwards still builds its verse-and-key label.
            Assert.Equal(False, ProgramRun.Query("SELECT useCCLI FROM songs")(0)(0))
            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            Assert.Equal("#12 - 2 verses KEY: G - D", run.Home.lblnumVerses.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReportsCountEachSongsUsesSinceTheirDates()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            ' Worked counts: Amazing Grace is used 2 and 9 months back, Holy Holy Holy 3, 4 and 20
            ' months back. Six months back gives Holy Holy Holy 2 and Amazing Grace 1, under a
            ' heading of 2 that matches the two songs listed. Twelve months back gives Amazing
            ' Grace 2. All time gives Holy Holy Holy 3.
            AddHistory("Amazing Grace", Today.AddMonths(-2))
            AddHistory("Amazing Grace", Today.AddMonths(-9))
            AddHistory("Holy Holy Holy", Today.AddMonths(-3))
            AddHistory("Holy Holy Holy", Today.AddMonths(-4))
            AddHistory("Holy Holy Holy", Today.AddMonths(-20))
            run.Home.ReportToolStripMenuItem1.PerformClick()

            run.Home.PreviousSixMonthToolStripMenuItem.PerformClick()
            Assert.Contains("2 Total Selections Counted Since: " & Today.AddMonths(-6).ToShortDateString, Report())
            Assert.Contains("Holy Holy Holy - 2", Report())
            Assert.Contains("Amazing Grace - 1", Report())
            ' A report shorter than a page still lays out its one page.
            Assert.Equal(1, Application.OpenForms.OfType(Of frmReport)().Last().PrintPreviewControl1.Rows)
            run.Home.PreviousTwelveMonthsToolStripMenuItem.PerformClick()
            Assert.Contains("Amazing Grace - 2", Report())
            run.Home.AllTimeToolStripMenuItem.PerformClick()
            Assert.Contains("Holy Holy Holy - 3", Report())
            ' The all-time heading dates from the earliest history row, twenty months back.
            Assert.Contains("Since " & Today.AddMonths(-20).ToShortDateString, Report())
            Assert.Equal(1, Application.OpenForms.OfType(Of frmReport)().Last().PrintPreviewControl1.Rows)
        End Using
    End Sub

    <Fact>
    Public Sub CCLiReportCountsCCLISongsBetweenTheNamedDatesAndRefusesABadDate()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12", useCCLI:=True)
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            ProgramRun.AddSongRow("Zion Stands", "40", useCCLI:=True)
            ' Only Amazing Grace and Zion Stands are CCLI songs. Between the two named dates,
            ' Amazing Grace counts 2 because both end days are included. Its use on the day after
            ' the end falls outside, as does the Zion Stands use the day before the start. Holy
            ' Holy Holy is left out as a non-CCLI song, so the heading counts one song.
            AddHistory("Amazing Grace", #3/1/2026#)
            AddHistory("Amazing Grace", #6/30/2026#)
            AddHistory("Amazing Grace", #7/1/2026#)
            AddHistory("Holy Holy Holy", #4/1/2026#)
            AddHistory("Zion Stands", #2/28/2026#)
            run.Home.ReportToolStripMenuItem1.PerformClick()

            ' Queues the two input-box replies in the order the report asks: start date, then end
            ' date.
            run.Answer("3/1/2026", "6/30/2026")
            run.Home.CCLiReportToolStripMenuItem1.PerformClick()
            Assert.Contains("1 Total selections counted from 3/1/2026 through " & CStr(#6/30/2026#), Report())
            Assert.Contains("Amazing Grace - 2", Report())

            ' Text that does not parse as a date gets the check-your-date message instead of a
            ' report.
            run.Answer("the first of March")
            run.Home.CCLiReportToolStripMenuItem1.PerformClick()
            Assert.StartsWith("Please check your Date entry", run.Shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub SongIsFoundByItsTitleInAnyCase()
        Using run As New ProgramRun()
            ' The title is stored in capitals and selected in mixed case, yet the song's number
            ' still loads.
            ProgramRun.AddSongRow("AMAZING GRACE", "12")
            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            Assert.Equal("12", run.Home.txtNumber.Text)
        End Using
    End Sub

End Class
