Imports System.Drawing
Imports System.Reflection
Imports ZenleLia

''' <summary>The shows the program builds, the projector, the key preview and the slide settings.</summary>
Public Class ShowTests
    ''' <summary>
    ''' Marked and first/last shows are written to this file. Each test reads it back through Slides
    ''' once cmdMarked or cmdFirstLast has run.
    ''' </summary>
    Private Const Marked As String = "C:\Program Files (x86)\PHSF\Temp\CurPresMarked.ppt"
    ''' <summary>
    ''' Projector shows are written to this file. Closing the projector with Escape deletes it,
    ''' which is checked after the keyboard test.
    ''' </summary>
    Private Const CurPres As String = "C:\Program Files (x86)\PHSF\Temp\CurPres.ppt"

    ''' <summary>
    ''' Slide pictures are numbered from 1, so Picture(8) is TempFolder &amp; "Key8.jpg". Tests
    ''' count the pictures by checking that Picture(n) exists and Picture(n + 1) does not.
    ''' </summary>
    Private Shared Function Picture(n As Integer) As String
        Return ProgramRun.TempFolder & "Key" & n & ".jpg"
    End Function

    ''' <summary>A saved show's slides, each as its lines.</summary>
    Private Shared Function Slides(file As String) As String()()
        ' TrimEnd drops the trailing newline so the last slide gets no empty tail.
        ' RemoveEmptyEntries drops only zero-length lines, so the " " spacer lines are kept. For
        ' example, "a" & vbLf & "---" & vbLf & "b" gives {{"a"}, {"b"}}.
        Return IO.File.ReadAllText(file).TrimEnd().Split({vbLf & "---" & vbLf}, StringSplitOptions.None).Select(Function(s) s.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)).ToArray()
    End Function

    Private Shared Function Projector() As frmProjector
        ' Single throws unless exactly one projector window is open, so every call also checks
        ' that.
        Return Application.OpenForms.OfType(Of frmProjector)().Single()
    End Function

    ''' <summary>Raises a control's event the way Windows Forms does, through its On... method.</summary>
    Private Shared Sub Raise(target As Control, method As String, args As EventArgs)
        ' The protected On... methods are looked up on Control itself. Invoking one through
        ' reflection still dispatches to the target's override and its attached handlers, so
        ' frmProjector's key, mouse and wheel handling all run.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    ''' <summary>Types into one of the Design menu's text boxes and leaves it, as a user does.</summary>
    Private Shared Sub TypeInto(box As ToolStripTextBox, text As String)
        Raise(box.TextBox, "OnGotFocus", EventArgs.Empty)
        box.Text = text
        Raise(box.TextBox, "OnLostFocus", EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Amazing Grace gets number 12 and a CCLI line, and Holy Holy Holy gets number 3. Later
    ''' expectations such as "Next Song: 3" and "Next Song: 12" rest on these rows.
    ''' </summary>
    Private Shared Sub PlanOfTwo(run As ProgramRun)
        ProgramRun.AddSongRow("Amazing Grace", "12", useCCLI:=True)
        ProgramRun.AddSongRow("Holy Holy Holy", "3")
        run.AddToPlan("Amazing Grace", "Holy Holy Holy")
    End Sub

    <Fact>
    Public Sub GenerateTakesUpEverySongAndRefusesAnEmptyPlanOrAMissingBlankFile()
        Using run As New ProgramRun()
            ' With nothing in the plan, the build stops at its single message.
            run.Home.cmdGenerate.PerformClick()
            Assert.Equal("No Songs Have Been Selected!", run.Shown.Single())

            ProgramRun.AddSongRow("Amazing Grace", "0")
            ProgramRun.AddSongRow("Holy Holy Holy", "3", key:="Eb")
            run.AddToPlan("Amazing Grace", "Holy Holy Holy")
            run.Shown.Clear()
            ' Amazing Grace was stored with number "0", so the build asks for a number. The queued
            ' answer is what ends up in the songs table.
            run.Answer("45")
            run.Home.cmdGenerate.PerformClick()
            ' Besides the built show's window, what shows is the walk through the songs: the
            ' number asked for and stored, and the last song taken up.
            Assert.StartsWith("Would you like to enter a number for this song: Amazing Grace?", run.Shown.Last())
            Assert.Equal("45", ProgramRun.Query("SELECT songNumber FROM songs WHERE songTitle = 'Amazing Grace'")(0)(0))
            Assert.Equal("Holy Holy Holy", run.Home.selectedSongs.SelectedItem)
            ' The label ends on the last song taken up, Holy Holy Holy, with its number 3 and key
            ' Eb.
            Assert.Equal("#3 - 2 verses KEY: Eb - D", run.Home.lblnumVerses.Text)
            Assert.Equal(2, Module1._numSongs)
            Assert.Single(run.Shown)

            ' Without the blank presentation file in the library, the build stops at the message
            ' below instead of producing a show.
            File.Delete(ProgramRun.Library & "Blank_Presentation.ppt")
            run.Home.cmdGenerate.PerformClick()
            Assert.Equal("Please open PowerPoint and save a file called Blank_Presentation.ppt in your C:\tph_4x3folder.", run.Shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub CreateShowLeavesTheShowOpenInTheStandInsWindow()
        Using run As New ProgramRun()
            PlanOfTwo(run)
            run.Home.cmdGenerate.PerformClick()
            ' For a user the message loop goes idle once the click is handled, and the window catches up.
            Application.RaiseIdle(EventArgs.Empty)
            ' The window is found by its title. Its first control holds the whole show as text,
            ' with slides separated by "---" lines and joined by CRLF.
            Dim window = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Blank_Presentation.ppt")
            ' A full build takes all four slides of each song. "Next Song" goes only on a song's
            ' last slide when another song follows, and "ccli" only on the song marked to use it.
            Assert.Equal(String.Join(vbCrLf, {
                "1. Amazing Grace first line", "12", "ccli", " ",
                "---", "Amazing Grace verse one end", "Copyright Public Domain",
                "---", "2. Amazing Grace second verse",
                "---", "Amazing Grace verse two end", "Next Song: 3", "[shape 103]",
                "---", "1. Holy Holy Holy first line", "3", " ",
                "---", "Holy Holy Holy verse one end", "Copyright Public Domain",
                "---", "2. Holy Holy Holy second verse",
                "---", "Holy Holy Holy verse two end", "[shape 103]"}), window.Controls(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub MarkedShowHoldsTheChosenVersesTheLabelsAndTheMarkers()
        ' A first start, with no saved settings: the defaults reach the show (shape 103, "ccli").
        Using run As New ProgramRun()
            PlanOfTwo(run)
            ' Choosing the first song and unchecking chk2 drops Amazing Grace's second verse. The
            ' empty Shown list proves no prompt appeared along the way.
            run.Home.selectedSongs.SelectedIndex = 0
            run.Home.cmdChoose.PerformClick()
            run.Home.chk2.Checked = False
            run.Home.cmdMarked.PerformClick()
            Assert.Empty(run.Shown)
            ' With verse two dropped, Amazing Grace keeps two slides, and its "Next Song" line and
            ' shape move onto the last slide it keeps.
            Assert.Equal({
                ({"1. Amazing Grace first line", "12", "ccli", " "}),
                ({"Amazing Grace verse one end", "Copyright Public Domain", "Next Song: 3", "[shape 103]"}),
                ({"1. Holy Holy Holy first line", "3", " "}),
                ({"Holy Holy Holy verse one end", "Copyright Public Domain"}),
                ({"2. Holy Holy Holy second verse"}),
                ({"Holy Holy Holy verse two end", "[shape 103]"})}, Slides(Marked))
            ' The choice is stored with the song.
            Assert.Equal("0", ProgramRun.Query("SELECT verse2 FROM songs WHERE songTitle = 'Amazing Grace'")(0)(0).ToString)

            ' Once the list is emptied, the marked button shows two messages in this order and
            ' builds nothing.
            run.Home.selectedSongs.Items.Clear()
            run.Home.cmdMarked.PerformClick()
            Assert.Equal({"Please select a song from the list of available songs.", "No Songs Have Been Selected!"}, run.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub FirstAndLastShowKeepsTheOuterVersesOfEachSong()
        Using run As New ProgramRun()
            ' The song file holds three slides, and the row below gives it three verses and three
            ' slides to match.
            ProgramRun.WriteSong("Zion Stands", "1. Zion one" & vbLf & "---" & vbLf & "2. Zion two" & vbLf & "---" & vbLf & "3. Zion three")
            ProgramRun.AddSongRow("Zion Stands", "77", verses:=3, slides:=3)
            ProgramRun.AddSongRow("Be Thou My Vision", "5")
            run.AddToPlan("Zion Stands", "Be Thou My Vision")
            run.Home.cmdFirstLast.PerformClick()
            ' Zion Stands keeps only its first and third slides. Be Thou My Vision keeps all four
            ' because its two verses are already its first and last.
            Assert.Equal({
                ({"1. Zion one", "77", " "}),
                ({"3. Zion three", "Next Song: 5", "[shape 103]"}),
                ({"1. Be Thou My Vision first line", "5", " "}),
                ({"Be Thou My Vision verse one end", "Copyright Public Domain"}),
                ({"2. Be Thou My Vision second verse"}),
                ({"Be Thou My Vision verse two end", "[shape 103]"})}, Slides(Marked))
            ' After the first/last build, the row for the three-verse song holds 1 in verse2, read
            ' back as a Long.
            Assert.Equal(1L, ProgramRun.Query("SELECT verse2 FROM songs WHERE songTitle = 'Zion Stands'")(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub ProjectorShowsTodaysPlanOnePicturePerSlideAndPagesWithKeysMouseAndWheel()
        Using run As New ProgramRun()
            PlanOfTwo(run)
            run.Home.cmdProjector.PerformClick()
            ' Today's plan of two songs gives eight slides and exactly eight pictures, Key1 to
            ' Key8, and the group box is hidden once the show starts.
            run.Home.cmdThis.PerformClick()
            Dim shown = Slides(CurPres)
            Assert.Equal(8, shown.Length)
            Assert.Equal({"Amazing Grace verse two end", "Next Song: 3", "[shape 103]"}, shown(3))
            Assert.Equal({"1. Holy Holy Holy first line", "3", " "}, shown(4))
            Assert.True(File.Exists(Picture(8)))
            Assert.False(File.Exists(Picture(9)))
            Dim form = Projector()
            Assert.NotNull(form.PBKey.Image)
            Assert.False(run.Home.GB4Show.Visible)

            Dim steps As New List(Of Integer)
            ' Starting from slide 1: Right gives 2, Left gives 1, and Left from the first slide
            ' wraps to 8. Space then goes forward from 8 to 1.
            For Each press In {Keys.Right, Keys.Left, Keys.Left, Keys.Space}
                Raise(form, "OnKeyDown", New KeyEventArgs(press))
                steps.Add(Module1._totalSlideCount)
            Next
            ' Mouse down steps forward to 2. A positive wheel delta of 120 steps back to 1, and
            ' -120 steps forward to 2.
            Raise(form, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            steps.Add(Module1._totalSlideCount)
            Raise(form, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 120))
            steps.Add(Module1._totalSlideCount)
            Raise(form, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 5, 5, -120))
            steps.Add(Module1._totalSlideCount)
            ' Forward from the last slide wraps to the first.
            Assert.Equal({2, 1, 8, 1, 2, 1, 2}, steps)

            ' Escape closes the projector and removes both the slide pictures and the show file.
            Raise(form, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            Assert.Empty(Application.OpenForms.OfType(Of frmProjector)())
            Assert.False(File.Exists(Picture(1)))
            Assert.False(File.Exists(CurPres))
        End Using
    End Sub

    <Fact>
    Public Sub ProjectorShowsAPastDatesSongsOrASavedShow()
        Using run As New ProgramRun()
            PlanOfTwo(run)
            ' Both songs get history rows dated one week before ProgramRun.Sunday, inserted Holy
            ' Holy Holy first.
            Dim used = ProgramRun.Sunday.AddDays(-7)
            For Each title In {"Holy Holy Holy", "Amazing Grace"}
                ProgramRun.Query("INSERT INTO history (songID, usedDate, userID, AM) SELECT songID, ?, 1, 1 FROM songs WHERE songTitle = ?", used.ToString("yyyy-MM-dd HH:mm:ss"), title)
            Next
            run.Home.cmdProjector.PerformClick()
            ' The first click, with the date untouched, asks for a past date. The second, on a
            ' date two weeks back with no history, reports that nothing was saved, and neither
            ' click opens a projector.
            run.Home.cmdHx.PerformClick()
            run.Home.DTPShow.Value = used.AddDays(-7)
            run.Home.cmdHx.PerformClick()
            Assert.Equal({"Please select a past date, then click this button again!", "No songs were saved for this date!"}, run.Shown)
            Assert.Empty(Application.OpenForms.OfType(Of frmProjector)())

            run.Home.DTPShow.Value = used
            run.Home.cmdHx.PerformClick()
            ' On the history date the show opens with Holy Holy Holy, and its fourth slide points
            ' on to song 12.
            Assert.Equal("1. Holy Holy Holy first line", Slides(CurPres)(0)(0))
            Assert.Equal("Next Song: 12", Slides(CurPres)(3)(1))
            Assert.Equal(8, Module1._totalSlides)
            ' The projector is closed here so the saved-show run below can open its own and pass
            ' the single-window check.
            Raise(Projector(), "OnKeyDown", New KeyEventArgs(Keys.Escape))

            Dim saved As String = Path.Combine(run.Folder, "Easter.ppt")
            File.WriteAllText(saved, "Easter one" & vbLf & "---" & vbLf & "Easter two" & vbLf & "---" & vbLf & "Easter three")
            run.Home.cmdProjector.PerformClick()
            ' The file is chosen before the click, so the saved-show button opens it without
            ' asking. Its three slides give three pictures.
            ProgramRun.ChooseFile(saved)
            run.Home.cmdSaved.PerformClick()
            Assert.Equal(3, Module1._totalSlides)
            Assert.True(File.Exists(Picture(3)))
            Assert.False(File.Exists(Picture(4)))
            Assert.NotNull(Projector().PBKey.Image)
        End Using
    End Sub

    <Fact>
    Public Sub KeyPreviewShowsTheFirstSlideOrPagesThroughEverySlide()
        Using run As New ProgramRun()
            ' With a single preview, the key picture is written to this fixed path rather than the
            ' numbered temp pictures.
            Dim keyPicture As String = "C:\Program Files (x86)\PHSF\Key.jpg"
            run.Home.cmdKeySig.PerformClick()
            ' With no song chosen, the preview stops at the selection message.
            Assert.Equal("Please select a song from the list of available songs.", run.Shown.Single())

            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            run.Home.cmdKeySig.PerformClick()
            Assert.True(File.Exists(keyPicture))
            Assert.True(run.Home.PBKey.Visible)
            Assert.NotNull(run.Home.PBKey.Image)
            Assert.False(run.Home.SlideBox.Visible)
            ' Clicking the label closes the preview and deletes the key picture.
            Raise(run.Home.lblPBkey, "OnClick", EventArgs.Empty)
            Assert.False(run.Home.PBKey.Visible)
            Assert.False(File.Exists(keyPicture))

            ' In multiple mode every slide gets a numbered picture, so Amazing Grace's four slides
            ' give Key1 to Key4.
            run.Home.MultipleToolStripMenuItem.PerformClick()
            run.Home.cmdKeySig.PerformClick()
            Assert.Equal(4, Module1._totalSlides)
            Assert.True(File.Exists(Picture(4)))
            Assert.True(run.Home.SlideBox.Visible)
            Dim steps As New List(Of Integer)
            ' Forward gives 2 and back gives 1, then back from the first slide wraps to 4 and
            ' forward from the last returns to 1.
            For Each button In {run.Home.cmdFwd, run.Home.cmdBack, run.Home.cmdBack, run.Home.cmdFwd}
                button.PerformClick()
                steps.Add(Module1._totalSlideCount)
            Next
            ' Forward from the last slide shows the first.
            Assert.Equal({2, 1, 4, 1}, steps)
            ' The song form's Cancel clears the slide pictures; paging the preview left open finds none.
            run.Home.UpdateSongToolStripMenuItem.PerformClick()
            Application.OpenForms.OfType(Of frmSong)().Single().cmdCancel.PerformClick()
            ' Paging after the song form's Cancel must not fail, and closing the preview then
            ' hides both boxes.
            run.Home.cmdFwd.PerformClick()
            run.Home.cmdClsPrev.PerformClick()
            Assert.False(run.Home.PBKey.Visible)
            Assert.False(run.Home.SlideBox.Visible)
            Assert.False(File.Exists(Picture(1)))
        End Using
    End Sub

    <Fact>
    Public Sub PlaceSizeAndColourSettingsAreTakenUpByTheNextShowAndTheProjectorSizesItsPictures()
        Using run As New ProgramRun()
            PlanOfTwo(run)
            ' Typing "left" into the left box is not a number, so _shapeLeft keeps 350. On focus
            ' the box shows 350 again.
            TypeInto(run.Home.ToolStripMenuItem7, "100")
            TypeInto(run.Home.ToolStripMenuItem8, "left")
            TypeInto(run.Home.ToolStripMenuItem5, "300")
            TypeInto(run.Home.ToolStripMenuItem3, "44")
            run.Home.YellowToolStripMenuItem.PerformClick()
            run.Home.BlueToolStripMenuItem1.PerformClick()
            ' The 800x600 choice sets the size of each projector picture, as the Bitmap check
            ' confirms.
            run.Home.X600ToolStripMenuItem.PerformClick()
            run.Home.cmdProjector.PerformClick()
            run.Home.cmdThis.PerformClick()
            ' The stand-in's show files keep no places, sizes or colours, so the values are read
            ' where the build took them up.
            Assert.Equal({100, 350, 300, 44, &HFFFF, &HFF0000}, {Module1._shapeTop, Module1._shapeLeft, Module1._songNumberLeft, Module1._songNumberFont, Module1._userFillColor, Module1._userLineColor})
            Raise(run.Home.ToolStripMenuItem8.TextBox, "OnGotFocus", EventArgs.Empty)
            Assert.Equal("350", run.Home.ToolStripMenuItem8.Text)
            Using bmp As New Bitmap(Picture(8))
                Assert.Equal(New Size(800, 600), bmp.Size)
            End Using
            Raise(Projector(), "OnKeyDown", New KeyEventArgs(Keys.Escape))

            ' The two Default items put the shape back at top 505 with height 30 and width 45 and
            ' the number at 600. My Display sizes pictures to the projector window.
            run.Home.DefaultToolStripMenuItem2.PerformClick()
            run.Home.DefaultToolStripMenuItem.PerformClick()
            run.Home.MyDisplayToolStripMenuItem1.PerformClick()
            run.Home.cmdProjector.PerformClick()
            run.Home.cmdThis.PerformClick()
            Assert.Equal({505, 350, 30, 45, 600}, {Module1._shapeTop, Module1._shapeLeft, Module1._shapeHeight, Module1._shapeWidth, Module1._songNumberLeft})
            ' My display: the projector's own size, kept for the next show.
            Using bmp As New Bitmap(Picture(1))
                Assert.Equal(Projector().Size, bmp.Size)
            End Using
            ' The projector width is also saved as the slideWidth setting.
            Assert.Equal(Projector().Width, Global.ZenleLia.My.MySettings.Default.slideWidth)
        End Using
    End Sub

    <Fact>
    Public Sub KeyCcliFormatAndNumberPromptSettingsReachTheNextShow()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "0", key:="F", useCCLI:=True)
            ' After these settings the number "0" is printed without a prompt, and numberPrompt is
            ' stored as "0". The custom CCLI text replaces "ccli" and the key F follows the
            ' spacer.
            run.Home.OffToolStripMenuItem1.PerformClick()
            run.AddToPlan("Amazing Grace")
            run.Home.YesToolStripMenuItem.PerformClick()
            TypeInto(run.Home.ToolStripTextBox1, "CCLI 1234567")
            run.Home.cmdFirstLast.PerformClick()
            Assert.Equal({"1. Amazing Grace first line", "0", "CCLI 1234567", " F/D"}, Slides(Marked)(0))
            Assert.Empty(run.Shown)
            Assert.Equal("0", ProgramRun.Query("SELECT numberPrompt FROM userSettings")(0)(0))

            run.Home.NoToolStripMenuItem.PerformClick()
            ' The 16x9 layout needs its own Blank_Presentation.ppt and a song file named
            ' Title_16x9.ppt in a subfolder. numberSlides is set to 2 to match the two wide
            ' slides.
            Directory.CreateDirectory("C:/tph_16x9/A")
            File.WriteAllText("C:/tph_16x9/Blank_Presentation.ppt", "")
            File.WriteAllText("C:/tph_16x9/A/Amazing Grace_16x9.ppt", "Wide one" & vbLf & "---" & vbLf & "Wide two")
            ProgramRun.Query("UPDATE songs SET numberSlides = 2")
            run.Home.X9ToolStripMenuItem1.PerformClick()
            Assert.Equal("Settings Update to 16x9 Slide Format Successful", run.Shown.Last())
            run.Home.cmdFirstLast.PerformClick()
            ' Once No is chosen, the spacer line carries no key text, and the format is stored as
            ' "16x9" in userSettings.
            Assert.Equal({({"Wide one", "0", "CCLI 1234567", " "}), ({"Wide two", "[shape 103]"})}, Slides(Marked))
            Assert.Equal("16x9", ProgramRun.Query("SELECT userFormat FROM userSettings")(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub ChosenShapeMarksTheShowAndNoneLeavesItOff()
        Using run As New ProgramRun()
            PlanOfTwo(run)
            run.Home.StarToolStripMenuItem.PerformClick()
            run.Home.cmdFirstLast.PerformClick()
            ' For each slide this takes its last "[shape" line, or Nothing. With all four slides
            ' of both songs kept, the star (92) shows only on each song's last slide, the fourth
            ' and the eighth.
            Dim shapes = Slides(Marked).Select(Function(s) s.LastOrDefault(Function(l) l.StartsWith("[shape"))).ToArray()
            Assert.Equal({Nothing, Nothing, Nothing, "[shape 92]", Nothing, Nothing, Nothing, "[shape 92]"}, shapes)

            ' With None chosen, no slide carries a shape line, yet "Next Song" stays on Amazing
            ' Grace's last slide.
            run.Home.NoneToolStripMenuItem.PerformClick()
            run.Home.cmdFirstLast.PerformClick()
            Assert.DoesNotContain("[shape", File.ReadAllText(Marked))
            Assert.Equal({"Amazing Grace verse two end", "Next Song: 3"}, Slides(Marked)(3))
        End Using
    End Sub
End Class
