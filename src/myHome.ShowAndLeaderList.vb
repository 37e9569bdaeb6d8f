' Builds a PowerPoint service presentation from the songs listed in selectedSongs, and a song
' leader list shown through frmReport or Word, using song details read from an OleDb database.
' generateShow opens Blank_Presentation.ppt, appends each song's slide file and calls
' getSongNumber for each song. getSongNumber loads that song's number, verses, key, start note,
' CCLI flag and link into shared form fields, which generateShow then writes onto the slides as
' labels. makeSongLeaderList runs its own query per song and hands the finished text to frmReport
' or printMe. getUserPath and the folder menu handler keep the install drive and slide format that
' every song file path is built from; all queries share SQLConn and SQLCMD, and Option Compare
' Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Core

Imports Microsoft.Office.Interop.PowerPoint
Imports Microsoft.Office.Interop.PowerPoint.Presentation
Imports Microsoft.Office.Interop.PowerPoint.Slides
Imports Microsoft.Office.Interop.PowerPoint.Shape
Imports Microsoft.Office.Interop.PowerPoint.TextRange

Imports Microsoft.Office.Core.Font2
Imports Microsoft.Office.Core.TextFrame2
Imports Microsoft.Office.Core.TextRange2
Imports Microsoft.Office.Interop.Word

Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves the built presentation open and visible in PowerPoint; nothing here saves it. Each
    ''' song's slides are appended in list order, then the song's first slide gets its number, key
    ''' and CCLI labels, and the slide before it gets a "Next" label and the user's shape.
    ''' </summary>
    Private Sub generateShow()
        Dim j As Integer
        Dim num As Integer = 0
        Dim firstSlide As Integer = 1

        Dim lastSong As Integer = 0  ' index of the last selected song
        ' With an empty list lastSong is -1, so the loop is skipped, the shape goes on slide 1,
        ' and slide 1 is then deleted.
        lastSong = selectedSongs.Items.Count - 1

        If File.Exists(_installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.ppt") = True Then
        Else
            MsgBox("Please open PowerPoint and save a file called Blank_Presentation.ppt in your " & _
                _installedDrive & "\tph_" & _userFormat & "folder.")
            Return
        End If

        Dim fn As String = _installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.ppt"

        Dim ppApp As Microsoft.Office.Interop.PowerPoint.Application = New Microsoft.Office.Interop.PowerPoint.Application


        ' The arguments are ReadOnly false, Untitled false and WithWindow true, so the blank file
        ' itself is opened with a window and is what gets edited.
        Dim ppPres As Microsoft.Office.Interop.PowerPoint.Presentation = ppApp.Presentations.Open(fn,
                    Microsoft.Office.Core.MsoTriState.msoFalse,
                   Microsoft.Office.Core.MsoTriState.msoFalse,
                   Microsoft.Office.Core.MsoTriState.msoTrue)

        Dim slideCount As Integer = 0
        Dim prevSongNumber As String = _songNumber

        ' From here on any runtime error moves silently to the next statement. Only the slide
        ' insertion checks Err, so a failed label, font change or shape gives no message.
        On Error Resume Next
        ' Counts every selected item, including songs whose file later fails to insert.
        _numSongs = lastSong + 1

        For j = 0 To lastSong
            selectedSongs.SelectedIndex = j
            Dim selectedsong As String = selectedSongs.SelectedItem.ToString
            Dim folderLetter As String = selectedsong.Substring(0, 1)
            _songTitle = selectedsong
            ' Runs before the slide file is inserted, so it also runs, and may show its number
            ' prompt, for songs whose file is missing. Its _songNumber, _songKey, _startNote and
            ' _useCCLi feed the labels below.
            getSongNumber()



            ' With _installedDrive "D:" and song "Amazing Grace", 16x9 gives
            ' "D:/tph_16x9/A/Amazing Grace_16x9.ppt" and any other format gives
            ' "D:/tph_4x3/A/Amazing Grace.ppt" when the format is 4x3.
            If _userFormat = "16x9" Then
                myPath = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & selectedsong & "_" & _userFormat & ".ppt"
            Else
                myPath = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & selectedsong & ".ppt"
            End If
            ppApp.Visible = MsoTriState.msoTrue
            ppApp.WindowState = PpWindowState.ppWindowMaximized
            ' Adding then clamping always leaves slideCount equal to the current slide count, so
            ' each song goes after the last slide. Example: the blank file has 1 slide, giving 1;
            ' after a 3-slide song there are 4 slides, 1 + 4 = 5 is clamped to 4.
            slideCount = slideCount + ppPres.Slides.Count
            If slideCount > ppPres.Slides.Count Then slideCount = ppPres.Slides.Count

            ' SlideStart 1 with SlideEnd -1 inserts every slide of the song file after slide
            ' slideCount. A song whose file cannot be inserted is reported and gets no labels.
            Err.Clear()
            ppPres.Slides.InsertFromFile(myPath, slideCount, 1, -1)
            If Err.Number <> 0 Then
                MsgBox(selectedsong & " not found in your song files or cannot be opened.  You may need to install your PowerPoint slides on your local hard drive.", , "Song Not Found")
                Continue For
            End If


            ' firstSlide is the first slide of the song just inserted. firstSlide - 1 is the slide before it,
            ' which gets the "Next" label for this song; on the first pass that is the blank slide
            ' 1.
            firstSlide = slideCount + 1
            If prevSongNumber <> _songNumber Then    ' need to add a page number for next
                prevSongNumber = _songNumber
            End If
            ' Numbers longer than 4 characters get the shorter "Next: " prefix and, further down,
            ' no key label.
            If Len(_songNumber) > 4 Then

                ppPres.Slides(firstSlide - 1).Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft,
                                            485.0F, 60.0F, 40.0F).TextFrame.TextRange.Text = "Next: " & _songNumber

            Else

                ppPres.Slides(firstSlide - 1).Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft,
                                            485.0F, 60.0F, 40.0F).TextFrame.TextRange.Text = "Next Song: " & _songNumber

            End If


            ' AddLabel appends, so the last shape on the slide is the label just added.
            Dim intShapes As Integer = ppPres.Slides(firstSlide - 1).Shapes.Count
            Dim nextLabel As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(firstSlide - 1).Shapes(intShapes)
            nextLabel.TextFrame2.TextRange.Font.Size = _nextSongNumberFont


            ' The labels are added in the order number, optional CCLI, then key or blank label,
            ' and the font sizing below finds them by counting back from the last shape, so this
            ' order must be kept.
            With ppPres.Slides(firstSlide)
                .Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft,
                                 15.0F, 60.0F, 40.0F).TextFrame.TextRange.Text = _songNumber
                If _useCCLi = True Then
                    .Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, 400.0F,
                                                483.0F, 100.0F, 30.0F).TextFrame.TextRange.Text = My.Settings.ccli
                End If

                If _key = True And Len(_songNumber) <= 4 Then    'places the starting note by key on the page containing song number, just to the left of number
                    .Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200,
                            15.0F, 60.0F, 40.0F).TextFrame.TextRange.Text = " " & _songKey & " / " & _startNote
                ElseIf _key = False And Len(_songNumber) <= 4 Then
                    .Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200,
                           15.0F, 60.0F, 40.0F).TextFrame.TextRange.Text = " "

                End If

            End With

            intShapes = ppPres.Slides(firstSlide).Shapes.Count
            ' The blank label stands last and keeps its size, so intShapes is the label before it.
            If _key = False And Len(_songNumber) <= 4 Then intShapes = intShapes - 1

            ' With a key label the shapes from the end are key, CCLI and number; without CCLI the
            ' number sits just before the key. When the number is longer than 4 characters no key
            ' label exists, and the Else branch takes the last shape as CCLI or number.
            If _key = True And Len(_songNumber) <= 4 Then

                Dim keyLabel As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(firstSlide).Shapes(intShapes)
                keyLabel.TextFrame2.TextRange.Font.Size = _songNumberFont - 5

                If _useCCLi = True Then

                    Dim ccliLabel As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(firstSlide).Shapes(intShapes - 1)
                    ccliLabel.TextFrame2.TextRange.Font.Size = 18

                    Dim numberLabel As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(firstSlide).Shapes(intShapes - 2)
                    numberLabel.TextFrame2.TextRange.Font.Size = _songNumberFont

                Else   ' no CCLI

                    Dim numberLabel As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(firstSlide).Shapes(intShapes - 1)
                    numberLabel.TextFrame2.TextRange.Font.Size = _songNumberFont
                End If
            Else    'key = False

                If _useCCLi = True Then
                    Dim ccliLabel As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(firstSlide).Shapes(intShapes)
                    ccliLabel.TextFrame2.TextRange.Font.Size = 18
                    intShapes = intShapes - 1
                End If

                Dim numberLabel As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(firstSlide).Shapes(intShapes)
                numberLabel.TextFrame2.TextRange.Font.Size = _songNumberFont


            End If

            ' The shape goes on slide slideCount, the last slide before this song, which on the
            ' first pass is the blank slide 1.
            Dim newShape As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(slideCount).Shapes.AddShape(_userShape, _
                              _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
            newShape.Fill.ForeColor.RGB = _userFillColor
            newShape.Line.ForeColor.RGB = _userLineColor

        Next

        ' num is the final slide count, so the last song's final slide also gets the user's shape.
        num = num + ppPres.Slides.Count

        Dim lastnewShape As Microsoft.Office.Interop.PowerPoint.Shape = ppPres.Slides(num).Shapes.AddShape(_userShape, _
                           _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
        lastnewShape.Fill.ForeColor.RGB = _userFillColor
        lastnewShape.Line.ForeColor.RGB = _userLineColor


        ' Removes the blank slide 1, and with it the first "Next" label and shape placed on it on
        ' the first pass; the remaining slides move down by one.
        ppPres.Slides(1).Delete()
    End Sub


    ''' <summary>
    ''' Fills the shared song fields for _songTitle, sets the Play and YouTube buttons, writes
    ''' lblnumVerses and may ask for a missing number and save it. Errors are shown in a message and
    ''' leave the fields as far as they were set.
    ''' </summary>
    Sub getSongNumber()

        _songNumber = Nothing
        _songVerses = 0
        _songKey = Nothing
        _startNote = Nothing
        _songLink = Nothing
        cmdPlay.Visible = False


        ' Every query in this file closes SQLConn before opening it, because early returns, such
        ' as the one when there are no slides, leave the connection and its reader open.
        SQLConn.Close()
        Try         'to retrieve the song number from the songs table
            SQLConn.Close()

            SQLCMD = New OleDbCommand("SELECT songID, songNumber, numberSlides, numberVerses, verse1, verse2, verse3, verse4, verse5, verse6, verse7, verse8, verse9, verse10, songKey, startNote, useCCLI, link FROM songs WHERE songTitle = ?", SQLConn)
            ' A Nothing title is sent as an empty string.
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = If(_songTitle, "")

            SQLConn.Open()
            Dim SQLreader As OleDbDataReader
            SQLreader = SQLCMD.ExecuteReader

            ' Each matching row overwrites the fields, so with duplicate titles the last row read
            ' wins. With no row the fields stay as reset above, but _numberSlides is not reset
            ' here and keeps its previous value.
            While SQLreader.Read
                ' Columns are read by ordinal and must match the SELECT list order. A DBNull in a
                ' column read without an IsDBNull check throws, and the outer Catch then shows the
                ' error and skips the rest of the method.
                _selSongID2 = SQLreader(0)
                _songNumber = SQLreader(1)
                _numberSlides = SQLreader(2)
                _songVerses = SQLreader(3)
                _vs(1) = SQLreader(4)
                _vs(2) = SQLreader(5)
                _vs(3) = SQLreader(6)
                _vs(4) = SQLreader(7)
                _vs(5) = SQLreader(8)
                _vs(6) = SQLreader(9)
                _vs(7) = SQLreader(10)
                _vs(8) = SQLreader(11)
                _vs(9) = SQLreader(12)
                _vs(10) = SQLreader(13)
                If IsDBNull((SQLreader(14))) = False Then
                    _songKey = SQLreader(14)
                End If
                If IsDBNull((SQLreader(15))) = False Then
                    _startNote = SQLreader(15)
                End If
                _useCCLi = SQLreader(16)
                If IsDBNull((SQLreader(17))) = False Then
                    _songLink = SQLreader(17)
                End If

            End While


            ' A link of "none", empty or missing shows the YouTube button; any other value shows
            ' the Play button.
            If _songLink = "none" Then
                cmdPlay.Visible = False
                cmdYouTube.Visible = True
            ElseIf _songLink = "" Then
                cmdPlay.Visible = False
                cmdYouTube.Visible = True
            ElseIf _songLink Is Nothing Then
                cmdPlay.Visible = False
                cmdYouTube.Visible = True
            Else
                cmdPlay.Visible = True
                cmdYouTube.Visible = False
            End If

            ' Returns with the connection still open, without updating lblnumVerses or prompting
            ' for a number.
            If _numberSlides = Nothing Then
                Return
            End If

            ''Problem Dividing by Decimal Very small Number below
            Try
                ' Any exception from the division is swallowed, leaving _slidesPerVerse with its
                ' previous value.
                _slidesPerVerse = _numberSlides / _songVerses
            Catch
            End Try

            SQLConn.Close()
            ' One verse gets the singular wording and the "complex arrangement" note.
            If _songVerses = 1 Then
                lblnumVerses.Text = "#" & _songNumber & " - " & _songVerses & " verse or complex arrangement  KEY: " & _songKey & " - " & _startNote
            Else
                lblnumVerses.Text = "#" & _songNumber & " - " & _songVerses & " verses KEY: " & _songKey & " - " & _startNote
            End If

            ' _numberPrompt comes from userSettings in getUserPath; 0 turns the number prompt off.
            If _numberPrompt = 0 Then Return

            ' A stored number of "0" is what triggers the prompt.
            If _songNumber = "0" Then

                ' The typed answer stays in _songNumber, so generateShow labels the slides with
                ' it. Cancel returns an empty string, which leaves the database unchanged.
                _songNumber = InputBox("Would you like to enter a number for this song: " & _songTitle & "? It will be saved for later use.", "No Number Recorded")

                If _songNumber = "" Then
                    Return
                ElseIf _songNumber = "0" Then
                    Return
                Else    'update database with new number
                    Try  'to save the new number
                        SQLConn.Open()
                        ' Uses the songID read above to update only that row; the new number is
                        ' saved as text.
                        SQLCMD = New OleDb.OleDbCommand("UPDATE songs SET songNumber= ? WHERE songID = " & _selSongID2, SQLConn)
                        SQLCMD.Parameters.Add("@songNumber", OleDbType.VarChar).Value = _songNumber
                        SQLCMD.ExecuteNonQuery()
                        SQLConn.Close()

                    Catch ex As Exception
                        MsgBox("Saving Song Number " & ex.Message, , "Song Number Not Saved")
                    Finally
                        SQLConn.Close()
                    End Try
                End If
            Else
                SQLConn.Close()
            End If
        Catch ex As Exception
            MsgBox("Getting Song Information " & ex.Message, , "Song Information")
        End Try


        SQLConn.Close()

    End Sub

    ''' <summary>
    ''' Builds _mySongLeaderList and RTB2 line by line from the selected items, records each song in
    ''' the _r arrays and sets _numLines. It then shows the list through frmReport, or through Word
    ''' when _useWord is set.
    ''' </summary>
    Private Sub makeSongLeaderList()
        ''''''''''''''''''''''''''''''''''''
        ''''Make Song Leader List''''''''''
        ''''''''''''''''''''''''''''''''''''

        _songNumber = Nothing
        _songVerses = 0
        _songKey = Nothing
        _startNote = Nothing
        RTB2.Clear()

        ' With an empty list nothing is built and the shared song fields are left reset.
        If selectedSongs.Items.Count = 0 Then
            MsgBox("There are no entries in the Presentation Songs list.  Please enter a Worship Plan.", MsgBoxStyle.Exclamation, "Song Solution")
            Return
        End If
        Dim rsong As Integer = 0
        Try
            rsong = 0

            Dim lastSong As Integer = _
                selectedSongs.Items.Count - 1
            For rsong = 0 To lastSong
                ' Closing here also releases the previous iteration's open reader before the
                ' connection is reopened.
                SQLConn.Close()
                selectedSongs.SelectedIndex = rsong
                _songTitle = selectedSongs.SelectedItem.ToString
                SQLCMD = _
                   New OleDbCommand(
                        "SELECT songNumber, songKey, startNote " &
                        "FROM songs WHERE songTitle = ?", SQLConn)
                SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = If(_songTitle, "")

                SQLConn.Open()
                Dim SQLreader As OleDbDataReader
                SQLreader = SQLCMD.ExecuteReader

                While SQLreader.Read

                    _songNumber = SQLreader(0)
                    ' Each song starts with no key or note, so a song without them shows none.
                    _songKey = Nothing
                    _startNote = Nothing
                    If IsDBNull((SQLreader(1))) = False Then
                        _songKey = SQLreader(1)
                    End If
                    If IsDBNull((SQLreader(2))) = False Then
                        _startNote = SQLreader(2)
                    End If

                    ' These service items show only their title, with no number, key or note;
                    ' Option Compare Text makes the match ignore case.
                    If _songTitle = "Welcome And Announcements" Then
                        _mySongLeaderList = _mySongLeaderList & vbCrLf & _songTitle
                        RTB2.Text = RTB2.Text & vbCrLf & _songTitle
                    ElseIf _songTitle = "Prayer" Then
                        _mySongLeaderList = _mySongLeaderList & vbCrLf & _songTitle
                        RTB2.Text = RTB2.Text & vbCrLf & _songTitle
                    ElseIf _songTitle = "Lords Supper" Then
                        _mySongLeaderList = _mySongLeaderList & vbCrLf & _songTitle
                        RTB2.Text = RTB2.Text & vbCrLf & _songTitle
                    ElseIf _songTitle = "Sermon" Then
                        _mySongLeaderList = _mySongLeaderList & vbCrLf & _songTitle
                        RTB2.Text = RTB2.Text & vbCrLf & _songTitle
                    ElseIf _songTitle = "Scripture Reading" Then
                        _mySongLeaderList = _mySongLeaderList & vbCrLf & _songTitle
                        RTB2.Text = RTB2.Text & vbCrLf & _songTitle
                    ElseIf _songTitle = "Collection" Then
                        _mySongLeaderList = _mySongLeaderList & vbCrLf & _songTitle
                        RTB2.Text = RTB2.Text & vbCrLf & _songTitle
                    ElseIf _songTitle = "Call To Worship" Then
                        _mySongLeaderList = _mySongLeaderList & vbCrLf & _songTitle
                        RTB2.Text = RTB2.Text & vbCrLf & _songTitle
                    Else
                        ' Song number 123 with key G and start note B gives "123 - title", a tab,
                        ' then "G - B"; RTB2 gets spaces instead of the tab. Every entry starts
                        ' with a line break, so the text begins with an empty line.
                        _mySongLeaderList = _mySongLeaderList & vbCrLf & _songNumber & " - " & _songTitle & vbTab & _songKey & " - " & _startNote
                        RTB2.Text = RTB2.Text & vbCrLf & _songNumber & " - " & _songTitle & "     " & _songKey & " - " & _startNote
                    End If
                    ' Arrays are indexed by position in selectedSongs. A title with no row adds no
                    ' line and leaves its slot unchanged; a title with several rows writes the
                    ' slot several times.
                    _rSongNumber(rsong) = _songNumber
                    _rSong(rsong) = _songTitle
                    _rKey(rsong) = _songKey
                    _rStartNote(rsong) = _startNote

                End While

            Next
            ' After a full loop, rsong is one past lastSong, which is the item count: 5 items give
            ' 5. An exception skips this line.
            _numLines = rsong
            rsong = 0
        Catch
            SQLConn.Close()

        End Try

        SQLConn.Close()

        ' Puts the list on the clipboard before RTB2 is cleared.
        RTB2.SelectAll()
        RTB2.Copy()

        ' With _Report False, printMe takes its text box branch.
        _Report = False
        _numberOfPages = 1  ' cause u dunno

        _Report = False
        RTB2.Clear()

        If _useWord = False Then
            Dim printForm As New frmReport
            printForm.Show()
        Else
            printMe()
        End If

        ' Resets the shared fields so later code does not see the last song's values.
        _songNumber = Nothing
        _songVerses = 0
        _songKey = Nothing
        _startNote = Nothing
    End Sub

    ''' <summary>
    ''' Opens a visible new Word document holding _mySongLeaderList, either in a text box or as the
    ''' body text, depending on _Report. The list is cleared afterwards, whether or not Word could
    ''' be started.
    ''' </summary>
    Private Sub printMe()
        ''''''''''''''''''''''''''''
        ''''print doc''''''''''''''
        ''''''''''''''''''''''''''''
        Try
            ' Late binding through CreateObject requires Word to be installed; without it the
            ' Catch shows both messages.
            Dim myWordApp As Microsoft.Office.Interop.Word.Application = CreateObject("Word.Application")
            myWordApp.Visible = True

            Dim WD1 As Microsoft.Office.Interop.Word.Document = myWordApp.Documents.Add
            If _Report = False Then
                With WD1.Shapes
                    ' The text box is placed at 50, 50 with its size scaled from RTB1's width and
                    ' height, given a black outline, and then auto-sized to fit the text.
                    Dim myTextbox As Microsoft.Office.Interop.Word.Shape = .AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, 50, 50, RTB1.Width * 0.65, RTB1.Height * 1.109)
                    myTextbox.TextFrame.TextRange.Text = _mySongLeaderList
                    myTextbox.Line.ForeColor.RGB = (0)
                    myTextbox.TextFrame.AutoSize = True
                End With
            Else
                ' Used when _Report is True: the whole document body is replaced and set to single
                ' line spacing.
                WD1.Range.Text = _mySongLeaderList
                WD1.Paragraphs.Space1()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
            MsgBox("This requires MS Word in order to function.")
        End Try

        ' makeSongLeaderList only appends to this field, so clearing it here keeps the next list
        ' from repeating this one.
        _mySongLeaderList = Nothing
    End Sub

    ''' <summary>
    ''' Sets myPath for the clicked song and does nothing when the selected item is empty.
    ''' </summary>
    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        If ComboBox1.SelectedItem = "" Then
            Exit Sub
        End If
        Dim selectedsong As String = ComboBox1.SelectedItem.ToString
        ' Uses the same path rule as generateShow, so keep both in step.
        Dim folderLetter As String = selectedsong.Substring(0, 1)

        If _userFormat = "16x9" Then
            myPath = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & selectedsong & "_" & _userFormat & ".ppt"

        Else
            myPath = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & selectedsong & ".ppt"
        End If
    End Sub

    ''' <summary>
    ''' Loads the install path, slide format and number prompt from userSettings row 1, sets the
    ''' format menu checks and fills ComboBox2 with user names. Each part has its own error message,
    ''' so a failure in the settings part still lets the user list load.
    ''' </summary>
    Private Sub getUserPath()
        ''''''''''''''''''''''''''''''''''''
        '''get UserSettings''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''

        SQLConn.Close()
        Try
            SQLConn.Close()
            SQLCMD = New OleDbCommand("SELECT userPath, userFormat, numberPrompt FROM userSettings WHERE ID = 1", SQLConn)
            SQLConn.Open()
            Dim SQLreader As OleDbDataReader
            SQLreader = SQLCMD.ExecuteReader

            ' The result of Read is not checked, so with no row the reads below throw and the
            ' Catch shows the message.
            SQLreader.Read()

            _userPath = SQLreader(0)
            _userFormat = SQLreader(1)
            _numberPrompt = SQLreader(2)


            SQLConn.Close()

            ' A non-empty My.Settings.tphFiles wins over the database path; an empty one is filled
            ' from the database and saved.
            If My.Settings.tphFiles = "" Then
                My.Settings.tphFiles = _userPath
                My.Settings.Save()
            Else
                _userPath = My.Settings.tphFiles
            End If
            _installedDrive = _userPath

            Me.InstallFolderToolStripMenuItem.Text = "Song Files Installed on " & _installedDrive

        Catch ex As Exception
            MsgBox("Getting Settings " & ex.Message, , "Getting Path Information")
        Finally
        End Try

        ' Any format other than 16x9, including one left unset by a failed read, checks the 4x3
        ' item.
        If _userFormat = "16x9" Then
            Me.X9ToolStripMenuItem1.Checked = True
            Me.X3ToolStripMenuItem1.Checked = False

        Else
            Me.X3ToolStripMenuItem1.Checked = True
            Me.X9ToolStripMenuItem1.Checked = False
        End If


        '****************************
        '****Populate Users Here*****
        '****************************
        Try
            SQLConn.Close()
            SQLCMD = New OleDbCommand("SELECT userID, userName FROM users", SQLConn)
            SQLConn.Open()
            Dim SQLreader As OleDbDataReader
            SQLreader = SQLCMD.ExecuteReader

            While SQLreader.Read
                ' The Contains check stops repeat calls, such as the one from the folder menu
                ' handler, from listing a name twice.
                If ComboBox2.Items.Contains(SQLreader(1)) = False Then
                    ComboBox2.Items.Add(SQLreader(1))
                End If
            End While

            ' Only the stored name is read here; the combo box selection is not changed.
            _userName = My.Settings.lastUser
            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Getting Users " & ex.Message, , "Getting User names")
        Finally
            SQLConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick the song folder, keeps only its drive part, saves it to My.Settings and
    ''' userSettings, then reloads settings and refreshes the song list through Button5.
    ''' </summary>
    Private Sub InstallFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallFolderToolStripMenuItem.Click


        Dim MyFolder As New FolderBrowserDialog()
        MyFolder.Description = " Select tph_4x3 or tph_16x9 ONLY"
        ' The dialog starts in the current tph_<format> folder.
        MyFolder.SelectedPath = _userPath & "\tph_" & _userFormat
        If MyFolder.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            MsgBox("Path not changed due to Cancellation.", , "Installation Path Unchanged")
            Return

        Else
            _userPath = MyFolder.SelectedPath
        End If
        Dim separators() As Char = {"\"c}
        ' Only the text before the first backslash is kept: "D:\tph_4x3" and "C:\Users\x\tph_4x3"
        ' both become the drive. Song files must therefore sit in tph_<format> at the root of that
        ' drive. A path with no backslash, as on Linux, keeps the folder that holds tph_<format>.
        Dim thewords() As String = _userPath.Split(separators)
        _userPath = thewords(0)
        ' For example "/mnt/songs/tph_4x3" becomes "/mnt/songs", while "D:" is left as it is.
        If Path.GetFileName(_userPath).StartsWith("tph_") Then _userPath = Path.GetDirectoryName(_userPath)
        My.Settings.tphFiles = _userPath
        My.Settings.Save()


        Try  'to save the new path
            SQLConn.Close()
            ' The statement has no WHERE clause, so every row of userSettings gets the path,
            ' including row 1, which getUserPath reads.
            Dim sqlString As String = "UPDATE userSettings SET userPath=?"
            SQLConn.Open()
            SQLCMD = New OleDb.OleDbCommand(sqlString, SQLConn)
            SQLCMD.Parameters.Add("@userPath", OleDbType.VarChar).Value = _userPath
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()

        Catch ex As Exception
            MsgBox("Updating Settings " & ex.Message, , "Update Path Information")

        Finally
        End Try

        MsgBox("Your Installation Drive is now set to " & _userPath & _
               ".  If this is not where you installed the SollaLin files then" & _
               " there will be errors.", , "Data Path Changed")
        Me.InstallFolderToolStripMenuItem.Text = Me.InstallFolderToolStripMenuItem.Text & " " & _userPath

        ' getUserPath now takes the new path from My.Settings, sets _installedDrive from it, and
        ' the next line replaces the menu text set just above.
        getUserPath()
        Me.InstallFolderToolStripMenuItem.Text = "Song Files Installed on " & _installedDrive


        ' Sets the button's text to "A-Z" and runs its Click handler.
        Button5.Text = "A-Z"
        Button5.PerformClick()

    End Sub

    ''' <summary>
    ''' CalendarChange is skipped while _recycle is True.
    ''' </summary>
    Private Sub DTP1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP1.ValueChanged
        If _recycle = False Then CalendarChange()
    End Sub

End Class
