Imports System.Drawing
Imports System.Reflection
Imports ZenleLia

''' <summary>Browsing the song list, opening songs, building the plan and the window settings.</summary>
Public Class BrowseTests

    ''' <summary>
    ''' Reads the song box's items as text in the order shown, so a test can compare the whole
    ''' listing with one expected array.
    ''' </summary>
    Private Shared Function Titles(run As ProgramRun) As String()
        Return run.Home.ComboBox1.Items.Cast(Of Object)().Select(Function(o) o.ToString).ToArray()
    End Function

    ''' <summary>
    ''' Splits on both CRLF and LF and drops empty entries, so mixed line endings or a trailing
    ''' break give no blank lines; "a" &amp; vbCrLf &amp; "b" &amp; vbLf gives {"a", "b"}.
    ''' </summary>
    Private Shared Function Lines(text As String) As String()
        Return text.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Calls the control's OnKeyDown with the key through ProgramRun.Invoke, so the form's key
    ''' handlers run without focus or a real keystroke; a combination such as Keys.Control Or Keys.Z
    ''' is passed as one value.
    ''' </summary>
    Private Shared Sub Press(control As Control, key As Keys)
        ProgramRun.Invoke(control, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>Fills the named boxes of the next font or colour dialog, then clicks its named button.</summary>
    Private Shared Sub AnswerDialog(button As String, ParamArray boxTexts() As String)
        ' The handler is for the next dialog that opens, so each test calls AnswerDialog before
        ' the menu click that shows the dialog.
        ProgramRun.OnDialog(
            Sub(form)
                ' The shown form keeps its dialog in the private instance field "owner"; the
                ' dialog's boxes and buttons are private fields as well, so they are all reached
                ' by reflection.
                Dim dialog = form.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
                ' Walks up from the dialog's runtime type until a type declares the named private
                ' field, because GetField with NonPublic does not return private fields that a
                ' base class declares.
                Dim part = Function(name As String)
                               Dim t = dialog.GetType()
                               While t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
                                   t = t.BaseType
                               End While
                               Return CType(t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Control)
                           End Function
                ' boxTexts is read in pairs, field name then text, so ("redTextBox", "255",
                ' "greenTextBox", "0") fills two boxes.
                For i = 0 To boxTexts.Length - 1 Step 2
                    Dim box = part(boxTexts(i))
                    ' A list box is set by choosing an item, so the text must equal one of its
                    ' entries, such as "16".
                    If TypeOf box Is ListBox Then
                        CType(box, ListBox).SelectedItem = boxTexts(i + 1)
                    Else
                        ' A TextBox first receives a key press of the text's last character, so
                        ' its key-press handler runs, and then its text is set whole; for "255"
                        ' the key '5' is sent and then the text becomes "255".
                        If TypeOf box Is TextBox Then ProgramRun.Invoke(box, "OnKeyPress", New KeyPressEventArgs(boxTexts(i + 1).Last()))
                        box.Text = boxTexts(i + 1)
                    End If
                Next
                ' The button is clicked only after every box holds its value, so the dialog reads
                ' the filled values when it closes.
                CType(part(button), Button).PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Button5 switches the list between Z-A and A-Z, and its text always names the order the next
    ''' click gives.
    ''' </summary>
    <Fact>
    Public Sub Button5ListsTheLibraryZToAThenAToZ()
        ' start:=False holds the program back, so the files written below are in place when
        ' run.Open reads the library.
        Using run As New ProgramRun(start:=False)
            ' Within a letter the songs come in name order, whatever order the folder holds them in.
            For Each title In {"Awesome God", "Ancient Words", "All Hail", "Abide With Me"}
                ProgramRun.WriteSong(title, "1. " & title)
            Next
            ProgramRun.WriteSong("Come Thou Fount", "1. Come")
            ' A text file in a letter folder must not appear in the song list.
            File.WriteAllText(ProgramRun.Library & "A/notes.txt", "not a song")
            run.Open()
            ' Four of these titles are in the library before the test writes anything; the others
            ' come from the WriteSong calls above.
            Dim ascending = {"Abide With Me", "All Hail", "Amazing Grace", "Ancient Words", "Awesome God", "Be Thou My Vision", "Come Thou Fount", "Holy Holy Holy", "Zion Stands"}
            Assert.Equal(ascending, Titles(run))
            Assert.Equal("Z-A", run.Home.Button5.Text)
            run.Home.Button5.PerformClick()
            Assert.Equal(ascending.Reverse(), Titles(run))
            Assert.Equal("A-Z", run.Home.Button5.Text)
            ' Button11 brings the list back to A-Z order.
            run.Home.Button11.PerformClick()
            Assert.Equal(ascending, Titles(run))
        End Using
    End Sub

    <Fact>
    Public Sub SongIsFoundByItsNumberAndEnterMovesToTheNextSong()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            ' Typing a number selects the song stored with it: "3" finds Holy Holy Holy, not
            ' Amazing Grace, whose number is 12.
            run.Home.txtNumber.Text = "3"
            Assert.Equal("Holy Holy Holy", run.Home.ComboBox1.Text)
            Assert.Equal("Holy Holy Holy", run.Home.ComboBox1.SelectedItem)
            Press(run.Home.txtNumber, Keys.Enter)
            Assert.Equal("Zion Stands", run.Home.ComboBox1.SelectedItem)
            ' Enter on the last song leaves it chosen.
            Press(run.Home.txtNumber, Keys.Enter)
            Assert.Equal("Zion Stands", run.Home.ComboBox1.SelectedItem)
            ' A number that no song has and text that is not a number both leave the song box
            ' empty.
            run.Home.txtNumber.Text = "77"
            Assert.Equal("", run.Home.ComboBox1.Text)
            run.Home.txtNumber.Text = "x"
            Assert.Equal("", run.Home.ComboBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub KeyBoxListsTheSongsInThatKeyAndKeyListsAllAgain()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12", "G")
            ProgramRun.AddSongRow("Holy Holy Holy", "3", "D")
            ProgramRun.AddSongRow("Zion Stands", "40", "Gm")
            ' Choosing "G" lists Zion Stands, whose key is "Gm", as well as the song in G, so the
            ' filter does not require an exact match; "Key" lists every song again.
            run.Home.keyBox.SelectedItem = "G"
            Assert.Equal({"Amazing Grace", "Zion Stands"}, Titles(run))
            run.Home.keyBox.SelectedItem = "Key"
            Assert.Equal(ProgramRun.Songs, Titles(run))
        End Using
    End Sub

    <Fact>
    Public Sub CheckedSaveNumberStoresTheTypedNumberToTheEarlierSong()
        ' With chkBoxNumber checked, the number typed is kept for the song chosen then, and it is
        ' stored only when another song is chosen.
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            run.Home.chkBoxNumber.Checked = True
            run.Home.txtNumber.Text = "99"
            Assert.Equal("Amazing Grace", run.Home.ComboBox1.SelectedItem)
            run.Home.ComboBox1.SelectedItem = "Holy Holy Holy"
            ' Numbers are stored and read back as text, so "99" is compared as a string; Query's
            ' result is indexed by row and then by column.
            Assert.Equal("99", ProgramRun.Query("SELECT songNumber FROM songs WHERE songTitle = 'Amazing Grace'")(0)(0))
            Assert.Equal("3", ProgramRun.Query("SELECT songNumber FROM songs WHERE songTitle = 'Holy Holy Holy'")(0)(0))
            Assert.False(run.Home.chkBoxNumber.Checked)
            Assert.Equal("3", run.Home.txtNumber.Text)
        End Using
    End Sub

    ''' <summary>
    ''' With no song chosen, clicking into the song box must raise no error.
    ''' </summary>
    <Fact>
    Public Sub ClickIntoTheEmptySongBoxRaisesNoError()
        Using run As New ProgramRun()
            Assert.Null(run.Home.ComboBox1.SelectedItem)
            ProgramRun.Invoke(run.Home.ComboBox1, "OnClick", EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>
    ''' cmdSelected and cmdPreview look for the song's .ppt first and fall back to its .pptx; the
    ''' message shown names the file that was tried.
    ''' </summary>
    <Fact>
    Public Sub CmdSelectedAndPreviewOpenThePptThenThePptxThenReportAMissingSong()
        Using run As New ProgramRun()
            run.Home.cmdSelected.PerformClick()
            Assert.Equal("Please select a song.", run.Shown.Last())
            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            ' The desktop here opens no document: the program names the file and goes on.
            run.Home.cmdSelected.PerformClick()
            Assert.StartsWith("Cannot open C:/tph_4x3/A/Amazing Grace.ppt - ", run.Shown.Last())

            ProgramRun.WriteSong("Be Thou My Vision", "1. Be Thou", ".pptx")
            run.Home.ComboBox1.SelectedItem = "Be Thou My Vision"
            run.Home.cmdPreview.PerformClick()
            Assert.StartsWith("Cannot open C:/tph_4x3/B/Be Thou My Vision.ppt - ", run.Shown.Last())
            File.Delete(ProgramRun.Library & "B/Be Thou My Vision.ppt")
            run.Home.cmdSelected.PerformClick()
            Assert.StartsWith("Cannot open C:/tph_4x3/B/Be Thou My Vision.pptx - ", run.Shown.Last())

            ' A song with no file hands over nothing, not the song opened before it.
            File.Delete(ProgramRun.Library & "B/Be Thou My Vision.pptx")
            ' Amazing Grace is opened first, so a wrong result would show it being handed over
            ' again for the song that has no file.
            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            run.Home.cmdSelected.PerformClick()
            run.Home.ComboBox1.SelectedItem = "Be Thou My Vision"
            run.Home.cmdSelected.PerformClick()
            Assert.Equal("Be Thou My Vision Not found in your song files.", run.Shown.Last())
            run.Home.cmdPreview.PerformClick()
            ' Preview shows two messages in turn, the "Not found" one and then the longer one, so
            ' the last two entries are checked together.
            Assert.Equal({"Be Thou My Vision Not found in your song files.", "Be Thou My Vision not found in your song files or cannot be opened.  You may need to install your PowerPoint slides on your local hard drive."}, run.Shown.Skip(run.Shown.Count - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Previewing a song from the theme panel shows nothing and opens no document.
    ''' </summary>
    <Fact>
    Public Sub PreviewSongOfTheThemePanelRunsTheShowAndHandsNothingToTheDesktop()
        Using run As New ProgramRun()
            run.Home.AddSongToThemeToolStripMenuItem.PerformClick()
            run.Home.songList.SelectedItem = "Amazing Grace"
            run.Home.cmdPreview2.PerformClick()
            Assert.Empty(run.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub FullSongAndBlankPresentationNeedASongAndReportAFailedOpen()
        ' cmdFull and cmdBlank each report a failed open by message; cmdFull first asks for a song
        ' when none is chosen.
        Using run As New ProgramRun()
            run.Home.cmdFull.PerformClick()
            Assert.Equal("Please select a song.", run.Shown.Last())
            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            run.Home.cmdFull.PerformClick()
            Assert.StartsWith("Full Song Not Found In This Collection - ", run.Shown.Last())
            run.Home.cmdBlank.PerformClick()
            Assert.StartsWith("Check your installation path.", run.Shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub SixteenByNineLibraryIsListedAndOpenedByItsSuffixedFiles()
        ' In 16x9 format the program reads C:/tph_16x9 and the file names end in "_16x9", which
        ' the list leaves out of the title.
        Using run As New ProgramRun()
            Directory.CreateDirectory("C:/tph_16x9/H")
            File.WriteAllText("C:/tph_16x9/H/Holy Holy Holy_16x9.ppt", "1. Holy")
            ProgramRun.Query("UPDATE userSettings SET userFormat = '16x9'")
            ' Button5 is clicked to list the library again after the format is changed in the
            ' database.
            run.Home.Button5.PerformClick()
            Assert.Equal({"Holy Holy Holy"}, Titles(run))
            run.Home.ComboBox1.SelectedItem = "Holy Holy Holy"
            run.Home.cmdSelected.PerformClick()
            Assert.StartsWith("Cannot open C:/tph_16x9/H/Holy Holy Holy_16x9.ppt - ", run.Shown.Last())
        End Using
    End Sub

    <Fact>
    Public Sub FileOpenReadsATextFileIntoThePlan()
        Using run As New ProgramRun()
            Dim planFile = Path.Combine(run.Folder, "plan.txt")
            File.WriteAllText(planFile, "12 - Amazing Grace" & vbLf & "3 - Holy Holy Holy")
            ProgramRun.ChooseFile(planFile)
            ' The plan file is read line by line into RTB1, one plan line each.
            run.Home.OpenToolStripMenuItem.PerformClick()
            Assert.Equal({"12 - Amazing Grace", "3 - Holy Holy Holy"}, Lines(run.Home.RTB1.Text))

            ' Opening an old presentation shows no message.
            ProgramRun.ChooseFile(Path.Combine(run.Folder, ProgramRun.Library & "A/Amazing Grace.ppt"))
            run.Home.OpenOldPresentationToolStripMenuItem.PerformClick()
            Assert.Empty(run.Shown)
        End Using
    End Sub

    ''' <summary>
    ''' A song with no row, or with the number "0", shows as "000" in the plan; Enter and Right both
    ''' add the chosen song to the plan.
    ''' </summary>
    <Fact>
    Public Sub PlanIsBuiltWithTheButtonsAndTheKeysAndSongsWithoutANumberShow000()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "0")
            run.AddToPlan("Amazing Grace")
            run.Home.ComboBox1.SelectedItem = "Be Thou My Vision"
            Press(run.Home.ComboBox1, Keys.Enter)
            run.Home.ComboBox1.SelectedItem = "Holy Holy Holy"
            Press(run.Home.ComboBox1, Keys.Right)
            run.Home.ComboBox1.SelectedItem = "Zion Stands"
            Press(run.Home.ComboBox1, Keys.Enter)
            Assert.Equal({"12 - Amazing Grace", "000 - Be Thou My Vision", "000 - Holy Holy Holy", "000 - Zion Stands"}, Lines(run.Home.RTB1.Text))
            Assert.Equal({"Amazing Grace", "Be Thou My Vision", "Holy Holy Holy", "Zion Stands"}, run.Home.selectedSongs.Items.Cast(Of String)())

            ' Button9 removes the plan's last song.
            run.Home.Button9.PerformClick()
            Assert.Equal({"12 - Amazing Grace", "000 - Be Thou My Vision", "000 - Holy Holy Holy"}, Lines(run.Home.RTB1.Text))
            run.Home.ComboBox1.SelectedItem = "Amazing Grace"
            ' Left removes the chosen song from the plan, and Ctrl+Z does the same; selectedSongs
            ' keeps pace with RTB1.
            Press(run.Home.ComboBox1, Keys.Left)
            Assert.Equal({"000 - Be Thou My Vision", "000 - Holy Holy Holy"}, Lines(run.Home.RTB1.Text))
            run.Home.ComboBox1.SelectedItem = "Be Thou My Vision"
            Press(run.Home.ComboBox1, Keys.Control Or Keys.Z)
            Assert.Equal({"000 - Holy Holy Holy"}, Lines(run.Home.RTB1.Text))
            Assert.Equal({"Holy Holy Holy"}, run.Home.selectedSongs.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub CmdUpMovesTheSongUpAndCopyAndClearTakeTheWholePlan()
        Using run As New ProgramRun()
            ProgramRun.AddSongRow("Amazing Grace", "12")
            ProgramRun.AddSongRow("Holy Holy Holy", "3")
            run.AddToPlan("Amazing Grace", "Be Thou My Vision", "Holy Holy Holy")
            ' cmdUp swaps the chosen song with the one above it, moves its plan line in the same
            ' way, and keeps the moved song selected.
            run.Home.selectedSongs.SelectedIndex = 2
            run.Home.cmdUp.PerformClick()
            Assert.Equal({"Amazing Grace", "Holy Holy Holy", "Be Thou My Vision"}, run.Home.selectedSongs.Items.Cast(Of String)())
            Assert.Equal({"12 - Amazing Grace", "3 - Holy Holy Holy", "000 - Be Thou My Vision"}, Lines(run.Home.RTB1.Text))
            Assert.Equal("Holy Holy Holy", run.Home.selectedSongs.SelectedItem)

            run.Home.cmdCopy.PerformClick()
            Assert.Equal({"12 - Amazing Grace", "3 - Holy Holy Holy", "000 - Be Thou My Vision"}, Lines(Clipboard.GetText()))

            ' cmdClear empties the plan and sets Module1._workingDate to the date in DTP1, here
            ' one week before ProgramRun.Sunday.
            run.Home.DTP1.Value = ProgramRun.Sunday.AddDays(-7)
            run.Home.cmdClear.PerformClick()
            Assert.Equal("", run.Home.RTB1.Text)
            Assert.Empty(run.Home.selectedSongs.Items)
            Assert.Equal(ProgramRun.Sunday.AddDays(-7), Module1._workingDate)

            ' A plan's only song cannot move up: the plan stays as it is.
            run.AddToPlan("Amazing Grace")
            run.Home.selectedSongs.SelectedIndex = 0
            run.Home.cmdUp.PerformClick()
            Assert.Equal("12 - Amazing Grace", run.Home.RTB1.Text)
            Assert.Equal({"Amazing Grace"}, run.Home.selectedSongs.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub PlanFontsAreChosenSavedAndReset()
        Using run As New ProgramRun()
            Dim settings = Global.ZenleLia.My.MySettings.Default
            ' Choosing 16 sets the stored rtbFont and the fonts of RTB1 and selectedSongs;
            ' songUse's column width goes from 150 at the default 12 point to 166 at 16 point.
            AnswerDialog("okButton", "fontsizeListBox", "16")
            run.Home.MyChoiceToolStripMenuItem.PerformClick()
            Assert.Equal(16.0F, settings.rtbFont.Size)
            Assert.Equal(16.0F, run.Home.RTB1.Font.Size)
            Assert.Equal(16.0F, run.Home.selectedSongs.Font.Size)
            Assert.Equal(166, run.Home.songUse.ColumnWidth)
            ' Closing and opening the form again shows that the chosen font was saved.
            run.Home.Close()
            run.Open()
            Assert.Equal(16.0F, run.Home.RTB1.Font.Size)

            ' The default choice sets rtbFont back to rtbDefault, the song box to 12 point and the
            ' column width to 150.
            run.Home.DefaultToolStripMenuItem3.PerformClick()
            Assert.Equal(settings.rtbDefault, settings.rtbFont)
            Assert.Equal(12.0F, run.Home.ComboBox1.Font.Size)
            Assert.Equal(150, run.Home.songUse.ColumnWidth)

            run.AddToPlan("Amazing Grace", "Holy Holy Holy")
            ' The font and colour choices apply only to the selected text: characters 0 to 4 turn
            ' 20 point and red, while the text from character 8 keeps 12 point.
            run.Home.RTB1.Select(0, 5)
            AnswerDialog("okButton", "fontsizeListBox", "20")
            run.Home.SelectedTextToolStripMenuItem.PerformClick()
            Assert.Equal(20.0F, run.Home.RTB1.SelectionFont.Size)
            AnswerDialog("okButton", "redTextBox", "255", "greenTextBox", "0", "blueTextBox", "0")
            run.Home.ColorToolStripMenuItem.PerformClick()
            Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb, run.Home.RTB1.SelectionColor.ToArgb)
            run.Home.RTB1.Select(8, 3)
            Assert.Equal(12.0F, run.Home.RTB1.SelectionFont.Size)
        End Using
    End Sub

    <Fact>
    Public Sub WindowSizePrintingAndKeyPreviewPreferencesAreStored()
        Using run As New ProgramRun()
            Dim settings = Global.ZenleLia.My.MySettings.Default
            ' userScreen stores 2 for full screen and 0 for normal, and the menu check is set from
            ' it when the form is activated.
            run.Home.FullScreenToolStripMenuItem1.PerformClick()
            Assert.Equal(2, settings.userScreen)
            run.Home.Close()
            run.Open()
            ProgramRun.Invoke(run.Home, "OnActivated", EventArgs.Empty)
            Assert.True(run.Home.FullScreenToolStripMenuItem1.Checked)
            run.Home.NormalToolStripMenuItem1.PerformClick()
            Assert.Equal(0, settings.userScreen)
            Assert.False(run.Home.FullScreenToolStripMenuItem1.Checked)
            ' A window the user moved keeps its place when the user comes back to it.
            run.Home.Location = New Point(3, 4)
            ProgramRun.Invoke(run.Home, "OnActivated", EventArgs.Empty)
            Assert.Equal(New Point(3, 4), run.Home.Location)

            run.AddToPlan("Amazing Grace")
            ' Whether useWord is off or on, the song-leader list leaves exactly one frmReport form
            ' open.
            run.Home.ReportToolStripMenuItem1.PerformClick()
            Assert.False(settings.useWord)
            run.Home.SongLeaderListToolStripMenuItem.PerformClick()
            Assert.Single(Application.OpenForms.OfType(Of frmReport)())
            run.Home.WordToolStripMenuItem.PerformClick()
            Assert.True(settings.useWord)
            run.Home.SongLeaderListToolStripMenuItem.PerformClick()
            Assert.Single(Application.OpenForms.OfType(Of frmReport)())

            ' MultipleToolStripMenuItem turns multiSlidePreview on and SingleToolStripMenuItem
            ' turns it off.
            run.Home.MultipleToolStripMenuItem.PerformClick()
            Assert.True(settings.multiSlidePreview)
            run.Home.SingleToolStripMenuItem.PerformClick()
            Assert.False(settings.multiSlidePreview)
        End Using
    End Sub

    <Fact>
    Public Sub BuildFileStructureMakesTheNestedFoldersOnlyWhenTheLibraryIsMissing()
        Using run As New ProgramRun()
            ' While the library exists, building the folders shows nothing; after it is deleted
            ' the user is asked, and "No" cancels without making any folder.
            run.Home.BuildFileStructureToolStripMenuItem.PerformClick()
            Assert.Empty(run.Shown)
            Directory.Delete("C:/tph_4x3", True)
            run.Answer("No")
            run.Home.BuildFileStructureToolStripMenuItem.PerformClick()
            Assert.Equal("Action Cancelled", run.Shown.Last())
            Assert.False(Directory.Exists("C:/tph_4x3"))

            ' "Yes" makes the letter folders, Amen and FullSong in both formats, but no folder for
            ' Q.
            run.Answer("Yes")
            run.Home.BuildFileStructureToolStripMenuItem.PerformClick()
            For Each folder In {"tph_4x3", "tph_16x9"}
                For Each letter In {"A", "Z", "Amen", "FullSong/A", "FullSong/Z"}
                    ' The folders are looked for under run.Folder, which is where the test looks
                    ' for the program's C: paths.
                    Assert.True(Directory.Exists(Path.Combine(run.Folder, "C:", folder, letter)), folder & "/" & letter)
                Next
            Next
            Assert.False(Directory.Exists("C:/tph_4x3/Q"))
            Assert.StartsWith("Folders are available", run.Shown.Last())
        End Using
    End Sub

End Class
