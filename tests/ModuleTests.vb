Imports ZenleLia

''' <summary>The rules that Module1's shared procedures give the start, the connection and the lyric index.</summary>
Public Class ModuleTests

    <Fact>
    Public Sub TrialLastsSixMonthsFromItsFirstDayThenFreeModeRefusesFullFeatures()
        Using run As New ProgramRun()
            run.Home.Close()
            ' The install date is set to exactly six months before today, the last day the trial
            ' still covers. Home is closed first and reopened so that its Load reads the changed
            ' row.
            ProgramRun.Query("UPDATE userSettings SET instDate = ? WHERE ID = 1", Today.AddMonths(-6).ToString("yyyy-MM-dd HH:mm:ss"))
            run.Open()
            Assert.False(Module1._licenseExpired)
            Assert.DoesNotContain("FREE VERSION", run.Home.Text)

            run.Home.Close()
            ' One day further back, six months and a day, is past the trial. The flag is set, the
            ' title shows free mode, Subscribe appears, and the six-month report gives a message
            ' instead of opening frmReport.
            ProgramRun.Query("UPDATE userSettings SET instDate = ? WHERE ID = 1", Today.AddMonths(-6).AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss"))
            run.Open()
            Assert.True(Module1._licenseExpired)
            Assert.Contains("FREE VERSION", run.Home.Text)
            Assert.True(run.Home.btnSubscribe.Visible)
            run.Home.PreviousSixMonthToolStripMenuItem.PerformClick()
            Assert.Contains("Full Version feature", run.Shown.Last())
            Assert.Empty(Application.OpenForms.OfType(Of frmReport)())
        End Using
    End Sub

    <Fact>
    Public Sub LocalAndNetworkDatabasesAreReachedThroughTheirConnectionStrings()
        Using run As New ProgramRun()
            Dim settings = Global.ZenleLia.My.MySettings.Default
            ' On a first start, myConnection holds the local database file's connection string.
            Assert.Equal(settings.PHSFConnectionString, settings.myConnection)

            Dim networkFile As String = Path.Combine(run.Folder, "share", "PHSF.accdb")
            Directory.CreateDirectory(Path.GetDirectoryName(networkFile))
            File.Copy(ProgramRun.Database, networkFile)
            run.Home.Close()
            settings.networkDB = True
            settings.dataBase = networkFile
            ' myConnection is cleared so that the next Load has to build it from networkDB and
            ' dataBase, as the equality below shows for a path under the run's folder.
            settings.myConnection = ""
            run.Open()
            Assert.Equal("Provider=Microsoft.ACE.OLEDB.15.0;Data Source=" & networkFile, settings.myConnection)
            run.Answer("Ann")
            run.Home.AddUserToolStripMenuItem.PerformClick()
            Assert.Single(ProgramRun.QueryFile(networkFile, "SELECT userID FROM users WHERE userName = 'Ann'"))
            ' The new user went only into the copied network file, so the local file has no user
            ' rows.
            Assert.Empty(ProgramRun.Query("SELECT userID FROM users"))

            run.Home.UseLocalDatabaseToolStripMenuItem.PerformClick()
            Assert.False(settings.networkDB)
            Assert.Equal(settings.PHSFConnectionString, settings.myConnection)
        End Using
    End Sub

    <Fact>
    Public Sub LyricSearchFindsTheEncodedDeepIndex()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            ' Each row gets a plain-text lyric index before the Encrypt item rewrites the stored
            ' deepIndex in place.
            ProgramRun.Query("UPDATE songs SET deepIndex = 'how sweet the sound' WHERE songTitle = 'Amazing Grace'")
            ProgramRun.Query("UPDATE songs SET deepIndex = 'early in the morning' WHERE songTitle = 'Holy Holy Holy'")
            run.Home.EncryptToolStripMenuItem.PerformClick()
            Assert.Equal("jqy""uyggv""vjg""uqwpf", ProgramRun.Query("SELECT deepIndex FROM songs WHERE songTitle = 'Amazing Grace'")(0)(0))

            ' The handler is private, so it is called through ProgramRun.Invoke before the phrase
            ' is typed and searched.
            ProgramRun.Invoke(run.Home, "btnThemSearch_Click", Nothing, EventArgs.Empty)
            run.Home.txtSearch.Text = "sweet the"
            run.Home.btnSearch.PerformClick()
            ' Only Amazing Grace is listed. Its index held "sweet the", while Holy Holy Holy's
            ' index shares only the word "the", so the search matches the phrase against the
            ' encoded index.
            Assert.Equal({"Amazing Grace"}, run.Home.ComboBox1.Items.Cast(Of String)().ToArray())
        End Using
    End Sub

End Class
