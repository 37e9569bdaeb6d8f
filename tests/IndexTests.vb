Imports System.Reflection
Imports ZenleLia

''' <summary>The theme and lyric indexes, the program's files and database, and the start's remaining branches.</summary>
Public Class IndexTests

    ''' <summary>
    ''' Gives each title in ProgramRun.Songs a row numbered by its position from 1, with nine
    ''' verses. Tests that need the full song list share this setup.
    ''' </summary>
    Private Shared Sub AddSongRows()
        For i = 0 To ProgramRun.Songs.Length - 1
            ProgramRun.AddSongRow(ProgramRun.Songs(i), CStr(i + 1), verses:=9)
        Next
    End Sub

    ''' <summary>
    ''' Reads a song's stored lyric index and undoes its stored form by lowering every character
    ''' code by two; for example, a stored "c" reads back as "a". Null or DBNull returns Nothing, so
    ''' a never-indexed song can be checked with Assert.Null.
    ''' </summary>
    Private Shared Function Lyrics(title As String) As String
        Dim stored = ProgramRun.Query("SELECT deepIndex FROM songs WHERE songTitle = ?", title)(0)(0)
        If stored Is Nothing OrElse IsDBNull(stored) Then Return Nothing
        Return New String(CStr(stored).Select(Function(c) ChrW(AscW(c) - 2)).ToArray())
    End Function

    ''' <summary>
    ''' Lists the titles linked to a theme through the join table, sorted so arrays compare in a
    ''' fixed order. A theme with no links gives an empty array, and a duplicated link would show as
    ''' a repeated title.
    ''' </summary>
    Private Shared Function Linked(theme As String) As String()
        Return ProgramRun.Query("SELECT songs.songTitle FROM songsByTheme INNER JOIN songs ON songsByTheme.songID = songs.songID INNER JOIN themes ON songsByTheme.themeID = themes.themeID WHERE themes.theme = ? ORDER BY songs.songTitle", theme).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    ''' <summary>
    ''' Inserts themes directly and lets the database assign their IDs.
    ''' </summary>
    Private Shared Sub AddThemes(ParamArray themes() As String)
        For Each t In themes
            ProgramRun.Query("INSERT INTO themes (theme) VALUES (?)", t)
        Next
    End Sub

    ''' <summary>
    ''' Returns the items' texts in list order, so whole lists can be compared with Assert.Equal.
    ''' </summary>
    Private Shared Function Listed(box As ComboBox) As String()
        Return box.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray()
    End Function


    ' ---- Job 1: start ----

    <Fact>
    Public Sub StartListsTheUsersAndShowsTodaysPlan()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            run.ChooseUser("Ann")
            ' Supplies the name the add-user prompt asks for, giving a second user beside the one
            ' already chosen.
            run.Answer("Bob")
            run.Home.AddUserToolStripMenuItem.PerformClick()
            run.AddToPlan("Amazing Grace")
            run.Home.cmdSave.PerformClick()
            ' Closing and reopening Home runs the start again. It must list both users and reload
            ' the plan saved for today with its saver's name.
            run.Home.Close()
            run.Open()
            Assert.Equal({"Ann", "Bob"}, Listed(run.Home.ComboBox2))
            Assert.Contains("12 - Amazing Grace", run.Home.RTB1.Text)
            Assert.Contains("saved by Ann", run.Home.RTB1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PaidLicenseWarnsFromMonthElevenAndTurnsFreeAfterMonthTwelve()
        Using run As New ProgramRun()
            ' The four cases bracket both edges. A day under eleven months gives no warning, and
            ' exactly eleven or twelve months both warn. One day past twelve months switches to
            ' the free version and sets the expired flag.
            For Each c In {New With {.Installed = Today.AddMonths(-11).AddDays(1), .Warned = False, .Free = False},
                           New With {.Installed = Today.AddMonths(-11), .Warned = True, .Free = False},
                           New With {.Installed = Today.AddMonths(-12), .Warned = True, .Free = False},
                           New With {.Installed = Today.AddMonths(-12).AddDays(-1), .Warned = False, .Free = True}}
                ' Each case closes Home, rewrites the license row and reopens, so the start reads
                ' the new install date.
                run.Home.Close()
                ProgramRun.Query("UPDATE userSettings SET license = 'K7Q2-PAID', instDate = ? WHERE ID = 1", c.Installed.ToString("yyyy-MM-dd HH:mm:ss"))
                run.Open()
                Assert.Equal(c.Warned, run.Home.Text.Contains("Less Than One Month Left"))
                Assert.Equal(c.Free, run.Home.Text.Contains("FREE VERSION"))
                Assert.Equal(c.Free, Module1._licenseExpired)
            Next
        End Using
    End Sub

    ' ---- Job 13: themes ----

    <Fact>
    Public Sub AddWordToIndexAddsEachWordOnce()
        Using run As New ProgramRun()
            ' The apostrophe is dropped when the word is saved. A second entry that differs only
            ' in case counts as the same word and is refused.
            run.Answer("God's Love")
            run.Home.AddWordToIndexToolStripMenuItem.PerformClick()
            Assert.Equal("Gods Love added to your database", run.Shown.Last())
            run.Answer("GODS LOVE")
            run.Home.AddWordToIndexToolStripMenuItem.PerformClick()
            Assert.Equal("Gods Love is already in your list.", run.Shown.Last())
            ' No answer is queued, so the prompt comes back as cancelled.
            run.Home.AddWordToIndexToolStripMenuItem.PerformClick()
            Assert.Equal("Input Cancelled", run.Shown.Last())
            ' Exactly one theme row exists after the three attempts, and it took ID 350.
            Assert.Equal({350L}, ProgramRun.Query("SELECT themeID FROM themes").Select(Function(r) CLng(r(0))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub SongAddedToTickedThemesIsFoundByThemeSearch()
        Using run As New ProgramRun()
            AddSongRows()
            AddThemes("Grace", "Vision", "Morning")
            ' Opening the theme panel disables the menu strip. Pressing add with nothing ticked or
            ' selected only shows the prompt.
            run.Home.AddSongToThemeToolStripMenuItem.PerformClick()
            Assert.False(run.Home.MenuStrip1.Enabled)
            run.Home.cmdAdd2Theme.PerformClick()
            Assert.Equal("Please select a song and a relevant theme.", run.Shown.Last())
            ' SetItemChecked takes an index, so each theme's position is looked up by its text.
            run.Home.themeList.SetItemChecked(run.Home.themeList.Items.IndexOf("Grace"), True)
            run.Home.themeList.SetItemChecked(run.Home.themeList.Items.IndexOf("Vision"), True)
            run.Home.songList.SelectedItem = "Be Thou My Vision"
            run.Home.cmdAdd2Theme.PerformClick()
            ' The button's new text confirms the save, and cmdHideGB3 then closes the panel so the
            ' search menu can run.
            Assert.Equal("Saved Themes", run.Home.cmdAdd2Theme.Text)
            run.Home.cmdHideGB3.PerformClick()

            ' Theme search lists every theme alphabetically. Choosing a theme fills ComboBox1 with
            ' its songs and sets the count label. Choosing a theme with no songs empties the list.
            run.Home.SearchToolStripMenuItem.PerformClick()
            Assert.Equal({"Grace", "Morning", "Vision"}, Listed(run.Home.themeComboBox))
            run.Home.themeComboBox.SelectedItem = "Vision"
            Assert.Equal({"Be Thou My Vision"}, Listed(run.Home.ComboBox1))
            Assert.Equal("1 Song Found", run.Home.Label7.Text)
            run.Home.themeComboBox.SelectedItem = "Morning"
            Assert.Empty(run.Home.ComboBox1.Items)
            ' The link to Grace was stored in the same save, although only Vision was searched.
            Assert.Equal({"Be Thou My Vision"}, Linked("Grace"))
        End Using
    End Sub

    <Fact>
    Public Sub WordIsIndexedAgainstTheSelectedSongOrAllSongsOncePerSong()
        Using run As New ProgramRun()
            AddSongRows()
            AddThemes("Zion", "second")
            run.Home.SearchToolStripMenuItem.PerformClick()
            run.Home.themeComboBox.SelectedItem = "Zion"
            run.Home.Button5.PerformClick()
            ' Both songs are run against the theme, as the last message names Amazing Grace, yet
            ' only Zion Stands ends up linked to it.
            For Each title In {"Zion Stands", "Amazing Grace"}
                run.Home.ComboBox1.SelectedItem = title
                run.Answer("Yes")
                run.Home.IndexSelectedSongToolStripMenuItem.PerformClick()
            Next
            Assert.StartsWith("Indexing of Zion and Amazing Grace", run.Shown.Last())
            Assert.Equal({"Zion Stands"}, Linked("Zion"))

            ' Answering No to the confirmation cancels before any song is linked. Answering Yes
            ' through the menu item links every song to the theme.
            run.Home.themeComboBox.SelectedItem = "second"
            run.Answer("No")
            run.Home.cmdIndexAll.PerformClick()
            Assert.Equal("Indexing Action Cancelled", run.Shown.Last())
            run.Answer("Yes")
            run.Home.IndexAllSongsToWordToolStripMenuItem.PerformClick()
            Assert.Equal(ProgramRun.Songs, Linked("second"))
            ' A second run passes over the songs already linked, without opening them.
            run.Shown.Clear()
            run.Answer("Yes")
            run.Home.IndexAllSongsToWordToolStripMenuItem.PerformClick()
            Assert.Equal(ProgramRun.Songs, Linked("second"))
            Assert.DoesNotContain(run.Shown, Function(m) m.StartsWith("Indexing of"))
        End Using
    End Sub

    <Fact>
    Public Sub FindSongLinksEachSongOnceToEveryThemeInItsSlides()
        Using run As New ProgramRun()
            AddSongRows()
            AddThemes("Holy", "vision")
            ' saveThemes walks themeIDs 350 to 501 and passes over those with no theme; a second
            ' run finds each song already linked.
            For i = 1 To 2
                ' Two runs must show no messages. After the second run, each theme still holds a
                ' single link per song.
                run.Home.FindSongToolStripMenuItem.PerformClick()
            Next
            Assert.Empty(run.Shown)
            ' The songs matched by any theme are gathered in selectedSongs. The lower-case theme
            ' "vision" still links the song titled with a capital V.
            Assert.Equal({"Be Thou My Vision", "Holy Holy Holy"}, run.Home.selectedSongs.Items.Cast(Of String).ToArray())
            Assert.Equal({"Holy Holy Holy"}, Linked("Holy"))
            Assert.Equal({"Be Thou My Vision"}, Linked("vision"))
        End Using
    End Sub

    <Fact>
    Public Sub ThemesFromATextSearchAndFromAllThemesLinkTheSongsWhoseLyricsHoldThem()
        Using run As New ProgramRun()
            AddSongRows()
            ' Plain lyric text is written, then Encrypt turns it into the stored form that Lyrics
            ' reverses.
            ProgramRun.Query("UPDATE songs SET deepIndex = 'how sweet the sound of grace to me' WHERE songTitle = 'Amazing Grace'")
            ProgramRun.Query("UPDATE songs SET deepIndex = 'early in the morning our song' WHERE songTitle = 'Holy Holy Holy'")
            ProgramRun.Query("UPDATE songs SET deepIndex = 'things of grace are spoken' WHERE songTitle = 'Zion Stands'")
            run.Home.EncryptToolStripMenuItem.PerformClick()
            ' Lyric Search shows once the theme panel is closed; a phrase searched there is made a theme.
            run.Home.SearchToolStripMenuItem.PerformClick()
            run.Home.Button4.PerformClick()
            run.Home.btnThemSearch.PerformClick()
            ' The same phrase is searched and made a theme twice. Linked must still return one
            ' title, so the second pass adds neither a theme nor a link.
            For i = 1 To 2
                run.Home.txtSearch.Text = "sweet the"
                run.Home.btnSearch.PerformClick()
                run.Home.cmdTextThemeSearch.PerformClick()
            Next
            Assert.Contains("sweet the", Listed(run.Home.themeComboBox))
            Assert.Equal({"Amazing Grace"}, Linked("sweet the"))

            ' Themes added afterwards are linked by Button10 according to each song's lyrics.
            ' "grace" appears in two songs and "morning" in one. The two-word theme "sound of"
            ' matches only where the phrase appears. Running it twice must not duplicate links.
            AddThemes("grace", "morning", "sound of")
            run.Home.btnHide.PerformClick()
            run.Home.SearchToolStripMenuItem.PerformClick()
            For i = 1 To 2
                run.Home.Button10.PerformClick()
            Next
            Assert.Equal({"Amazing Grace", "Zion Stands"}, Linked("grace"))
            Assert.Equal({"Holy Holy Holy"}, Linked("morning"))
            Assert.Equal({"Amazing Grace"}, Linked("sound of"))
        End Using
    End Sub

    ' ---- Job 14: lyrics ----

    <Fact>
    Public Sub DeepIndexOfAllSongsNeedsACCLIEntryAndStoresTheLyricsWithoutCreditLines()
        Using run As New ProgramRun()
            AddSongRows()
            ' Writes go to the program's own settings object, so the indexing code reads the
            ' values set here.
            Dim settings = Global.ZenleLia.My.MySettings.Default
            settings.ccli = "123456"
            ' A six-digit CCLI number stops the run before any song is read, leaving no lyrics
            ' stored. A seven-digit one lets the run go ahead once confirmed.
            run.Home.AllSongsToolStripMenuItem.PerformClick()
            Assert.Equal("Valid CCLi Entry Needed", run.Shown.Last())
            Assert.Null(Lyrics("Amazing Grace"))

            settings.ccli = "1234567"
            run.Answer("Yes")
            run.Home.AllSongsToolStripMenuItem.PerformClick()
            ' The stored lyrics keep the slide lines, their line breaks and leading spaces, and
            ' drop credit lines. A finished run sets the resume position back to 0.
            Assert.Equal(vbCrLf & " Zion Stands first line" & vbCrLf & "Zion Stands verse one end" & vbCrLf & " Zion Stands second verse" & vbCrLf & "Zion Stands verse two end", Lyrics("Zion Stands"))
            Assert.DoesNotContain("Copyright", Lyrics("Amazing Grace"))
            Assert.Equal(0, settings.lyricsSong)
            ' A run resumed at the third song keeps the lyrics indexed before it.
            Dim kept = Lyrics("Amazing Grace")
            ' lyricsSong holds the position a run resumes from. At 2 the run starts with the third
            ' song, and two confirmations are queued for its prompts.
            settings.lyricsSong = 2
            run.Answer("Yes", "Yes")
            run.Home.AllSongsToolStripMenuItem.PerformClick()
            Assert.Equal(kept, Lyrics("Amazing Grace"))

            run.Home.Close()
            run.Open()
            ' After reopening, these three clicks bring up the lyric search, which must find a
            ' song by words from its second verse.
            run.Home.btnSearch2.PerformClick()
            run.Home.Button4.PerformClick()
            run.Home.btnThemSearch.PerformClick()
            run.Home.txtSearch.Text = "Holy Holy Holy verse two"
            run.Home.btnSearch.PerformClick()
            Assert.Equal({"Holy Holy Holy"}, Listed(run.Home.ComboBox1))
        End Using
    End Sub

    <Fact>
    Public Sub OneSongsLyricsAreIndexedExtractedEditedAndSaved()
        Using run As New ProgramRun()
            AddSongRows()
            run.Home.ComboBox1.SelectedItem = "Holy Holy Holy"
            ' Indexes only the song selected in ComboBox1 and reports it by title.
            run.Home.SelectedSongToolStripMenuItem.PerformClick()
            Assert.Equal("Holy Holy Holy indexed.", run.Shown.Last())
            Assert.Equal(vbCrLf & " Holy Holy Holy first line" & vbCrLf & "Holy Holy Holy verse one end" & vbCrLf & " Holy Holy Holy second verse" & vbCrLf & "Holy Holy Holy verse two end", Lyrics("Holy Holy Holy"))
            ' A song whose file is missing is reported and keeps the index it has.
            File.Delete(ProgramRun.Library & "H/Holy Holy Holy.ppt")
            run.Home.SelectedSongToolStripMenuItem.PerformClick()
            Assert.StartsWith("Holy Holy Holy not found", run.Shown.Last())
            Assert.EndsWith("verse two end", Lyrics("Holy Holy Holy"))

            ' Load shows btnThemSearch only while an All Songs index run is unfinished.
            ProgramRun.Invoke(run.Home, "btnThemSearch_Click", Nothing, EventArgs.Empty)
            run.Home.ComboBox1.SelectedItem = "Zion Stands"
            ' Compare pulls the chosen song's lyrics into RTB2 without credit lines.
            run.Home.cmdCompare.PerformClick()
            Dim extracted = run.Home.RTB2.Text
            Assert.Contains("Zion Stands verse one end", extracted)
            Assert.DoesNotContain("Copyright", extracted)
            ' A mouse selection removes every copy of the selected text and saves the rest.
            run.Home.RTB2.Select(extracted.IndexOf(" end"), 4)
            ' OnMouseUp is protected, so reflection raises the mouse-up that triggers the removal.
            ' The selection is the first " end" (4 characters), yet every copy is removed from the
            ' saved lyrics.
            GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(run.Home.RTB2, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Assert.Equal(extracted.Replace(" end", ""), Lyrics("Zion Stands"))
            Assert.Equal("Update Complete", run.Home.Label7.Text)

            ' After the edit, "Zion Stands verse one" still matches, but "Stands verse one end" no
            ' longer does, because " end" is gone from the saved lyrics.
            For Each search In {"Zion Stands verse one", "Stands verse one end"}
                run.Home.txtSearch.Text = search
                run.Home.btnSearch.PerformClick()
                Assert.Equal(search.EndsWith("one"), run.Home.ComboBox1.Items.Contains("Zion Stands"))
            Next
            ' The last search found no song, so Compare has none to extract.
            run.Home.cmdCompare.PerformClick()
            Assert.Equal("Please select a song.", run.Shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ALyricSearchFindsTheSameSongsBeforeAndAfterEncrypt()
        Using run As New ProgramRun()
            AddSongRows()
            run.Home.ComboBox1.SelectedItem = "Holy Holy Holy"
            ' One song is indexed first so the lyric search has text to match.
            run.Home.SelectedSongToolStripMenuItem.PerformClick()
            ' Lyric Search shows once the Theme Search panel is closed.
            run.Home.btnSearch2.PerformClick()
            run.Home.Button4.PerformClick()
            run.Home.btnThemSearch.PerformClick()
            run.Home.txtSearch.Text = "Holy verse two"
            run.Home.btnSearch.PerformClick()
            Assert.Equal({"Holy Holy Holy"}, Listed(run.Home.ComboBox1))
            ' After Encrypt the same search must give the same single song.
            run.Home.EncryptToolStripMenuItem.PerformClick()
            run.Home.btnSearch.PerformClick()
            Assert.Equal({"Holy Holy Holy"}, Listed(run.Home.ComboBox1))
        End Using
    End Sub

    ' ---- Job 17: files and database ----

    <Fact>
    Public Sub InstallFolderIsTheDriveOrTheFolderThatHoldsTheSongFolder()
        Using run As New ProgramRun()
            ' A song folder on another drive, holding one song file in its letter subfolder.
            Directory.CreateDirectory("D:/tph_4x3/O")
            File.WriteAllText("D:/tph_4x3/O/O Worship The King.ppt", "O worship the King")
            ' Cancelling the folder dialog leaves the install drive at its default C:.
            ProgramRun.OnDialog(Sub(f) ProgramRun.Click(f, "Cancel"))
            run.Home.InstallFolderToolStripMenuItem.PerformClick()
            Assert.Equal("Path not changed due to Cancellation.", run.Shown.Last())
            Assert.Equal("C:", Module1._installedDrive)

            ' A Windows user's choice of the song folder D:\tph_4x3.
            ProgramRun.OnDialog(Sub(f)
                         ' The dialog passed in is an inner form. Reflection reaches its owning
                         ' folder dialog, sets the chosen path and then presses OK.
                         Dim dialog = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                         dialog.GetType().GetField("selectedPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(dialog, "D:\tph_4x3")
                         ProgramRun.Click(f, "OK")
                     End Sub)
            run.Home.InstallFolderToolStripMenuItem.PerformClick()
            ' The drive is taken from the chosen song folder's path. It is saved to userSettings,
            ' shown in the menu text, and the song list reloads from the new folder.
            Assert.StartsWith("Your Installation Drive is now set to D:.", run.Shown.Last())
            Assert.Equal("D:", Module1._installedDrive)
            Assert.Equal("Song Files Installed on D:", run.Home.InstallFolderToolStripMenuItem.Text)
            Assert.Equal("D:", ProgramRun.Query("SELECT userPath FROM userSettings WHERE ID = 1")(0)(0))
            Assert.Equal({"O Worship The King"}, Listed(run.Home.ComboBox1))

            ' The same folder chosen on Linux, where its path holds no backslash.
            ProgramRun.OnDialog(Sub(f)
                         Dim dialog = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                         ' Combined with the test folder, the path has only forward slashes. The
                         ' install location becomes the full path up to the drive-named folder,
                         ' and the songs still list.
                         dialog.GetType().GetField("selectedPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(dialog, Path.Combine(run.Folder, "D:/tph_4x3"))
                         ProgramRun.Click(f, "OK")
                     End Sub)
            run.Home.InstallFolderToolStripMenuItem.PerformClick()
            Assert.Equal(Path.Combine(run.Folder, "D:"), Module1._installedDrive)
            Assert.Equal({"O Worship The King"}, Listed(run.Home.ComboBox1))
        End Using
    End Sub

    <Fact>
    Public Sub NetworkDatabaseIsChosenInTheFileDialog()
        Using run As New ProgramRun()
            Dim settings = Global.ZenleLia.My.MySettings.Default
            ' Answering No cancels before any file dialog opens.
            run.Answer("No")
            run.Home.UseNetworkDatabaseToolStripMenuItem.PerformClick()
            Assert.Equal("Action Canceled", run.Shown.Last())

            Dim networkFile As String = Path.Combine(run.Folder, "Public", "PHSF.accdb")
            Directory.CreateDirectory(Path.GetDirectoryName(networkFile))
            ' A copy of the working database stands in as the network file the dialog will choose.
            File.Copy(ProgramRun.Database, networkFile)
            run.Answer("Yes")
            ' Confirming and then cancelling the file dialog leaves the network setting off.
            ProgramRun.OnDialog(Sub(f) ProgramRun.Click(f, "Cancel"))
            run.Home.UseNetworkDatabaseToolStripMenuItem.PerformClick()
            Assert.False(settings.networkDB)

            run.Answer("Yes")
            ' Choosing the file turns the network setting on. The database path and connection
            ' string are built from the file, and the update flag is set.
            ProgramRun.ChooseFile(networkFile)
            run.Home.UseNetworkDatabaseToolStripMenuItem.PerformClick()
            Assert.True(settings.networkDB)
            Assert.Equal(networkFile, settings.dataBase)
            Assert.Equal("Provider=Microsoft.ACE.OLEDB.15.0;Data Source=" & networkFile, settings.myConnection)
            Assert.True(settings.DBUpdate)

            ' Compact & Repair works beside the network database: the compacted file and a dated backup.
            run.Answer("Yes")
            run.Home.CompactAndRepairDatabaseToolStripMenuItem.PerformClick()
            Assert.Equal("Database Repair Complete", run.Shown.Last())
            ' The pattern finds two files beside the network database: the compacted file and its
            ' backup.
            Assert.Equal(2, Directory.GetFiles(Path.GetDirectoryName(networkFile), "PHSF*.accdb").Length)
        End Using
    End Sub

    <Fact>
    Public Sub CompactAndRepairLeavesACompactedWorkingDatabaseAndADatedBackup()
        Using run As New ProgramRun()
            ' A large row is inserted and then deleted, leaving the file bigger than its data, so
            ' compacting must shrink it.
            ProgramRun.Query("INSERT INTO keyHx (oldKey) VALUES (?)", New String("x"c, 200000))
            ProgramRun.Query("DELETE FROM keyHx")
            Dim before As Long = New FileInfo(ProgramRun.Database).Length
            ' Answering No cancels before any file is touched.
            run.Answer("No")
            run.Home.CompactAndRepairDatabaseToolStripMenuItem.PerformClick()
            Assert.Equal("Action Canceled", run.Shown.Last())

            run.Answer("Yes")
            run.Home.CompactAndRepairDatabaseToolStripMenuItem.PerformClick()
            Assert.Equal("Database Repair Complete", run.Shown.Last())
            ' Backups are found in the test folder by their name prefix, leaving out the working
            ' database itself.
            Dim backups = Directory.GetFiles(run.Folder).Select(Function(f) Path.GetFileName(f)).Where(Function(f) f.StartsWith("C:\Program Files (x86)\PHSF\PHSF") AndAlso f <> ProgramRun.Database).ToArray()
            ' The stamp is today's short date with its slashes removed, as the backup name carries
            ' it.
            Dim stamp As String = Today.ToShortDateString.Replace("/", "")
            Assert.Single(backups)
            Assert.StartsWith("C:\Program Files (x86)\PHSF\PHSF" & stamp, backups(0))
            Assert.EndsWith(".accdb", backups(0))
            ' The backup keeps the uncompacted size, and the working file is smaller. The
            ' temporary folder is removed afterwards.
            Assert.Equal(before, New FileInfo(backups(0)).Length)
            Assert.True(New FileInfo(ProgramRun.Database).Length < before)
            Assert.False(Directory.Exists(ProgramRun.TempFolder.TrimEnd("\"c)))

            ' The compacted database must still accept writes: adding a user gives exactly one
            ' row.
            run.ChooseUser("Ann")
            Assert.Single(ProgramRun.Query("SELECT userID FROM users WHERE userName = 'Ann'"))
        End Using
    End Sub

    <Fact>
    Public Sub ResetVersesTurnsOnTheFirstFourVersesOfSongIDs3To1862()
        Using run As New ProgramRun()
            AddSongRows()
            ' One song is planned and chosen before Button7 runs the reset.
            run.AddToPlan("Holy Holy Holy")
            run.Home.selectedSongs.SelectedIndex = 0
            run.Home.cmdChoose.PerformClick()
            run.Home.Button7.PerformClick()
            Assert.Equal("1862", run.Home.Button7.Text)
            ' In ID order, the first two rows keep all nine verses on (verses 5 and 9 still set).
            ' The last two rows have only their first four verses on. Verse 10 stays off in every
            ' row.
            Dim verses = ProgramRun.Query("SELECT verse1, verse4, verse5, verse9, verse10 FROM songs ORDER BY songID").Select(Function(r) String.Join(",", r)).ToArray()
            Assert.Equal({"1,1,1,1,0", "1,1,1,1,0", "1,1,0,0,0", "1,1,0,0,0"}, verses)
        End Using
    End Sub

End Class
