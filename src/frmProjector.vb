' Builds a song slide show, saves every slide as numbered JPEG files in a temp folder and shows
' them full screen in PBKey, with keyboard, mouse and wheel navigation. On load, the presentation
' comes from CurPresMarked.ppt if it exists, otherwise from the saved show path or a freshly built
' CurPres.ppt. generateFullShow assembles CurPres.ppt from per-song PowerPoint files, and
' getSongNumber2 pulls each song's number, key and CCLI flag from the database. The export loop in
' Load sets _totalSlides, and goFWD and goBack then step the shared _totalSlideCount through
' Key1.jpg to KeyN.jpg, wrapping at both ends. Option Compare Text makes string checks such as the
' format and song number tests ignore case.
Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Office = Microsoft.Office.Core
Imports ZenleLia.Module1

Public Class frmProjector
    Private Sub frmProjector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The picture box covers the whole form, so most clicks land on PBKey and reach goFWD
        ' through PBKey_Click.
        PBKey.Size = Me.Size
        Me.TopMost = True

        ' An existing CurPresMarked.ppt is shown as it is: no songs are copied and no show is
        ' built.
        If File.Exists("C:\Program Files (x86)\PHSF\Temp\CurPresMarked.ppt") Then
            myPath = "C:\Program Files (x86)\PHSF\Temp\CurPresMarked.ppt"

        Else

            deleteMyFiles()
            makeTempFolder()
            labelEsc.Left = (Me.Width - labelEsc.Width) / 2


            '' This reassigns the contents of the '_projSongs' array to 'selectedSongs' listbox
            '' so you can access them on the frmProjector.   This allows you pick songs
            '' then have up to 50 show tpgether without going back and closing the show/
            Try
                ' Each queued title is moved into the list box and its slot is cleared. An empty
                ' slot makes Items.Add throw, because a ListBox rejects Nothing, and running past
                ' the array's end throws too; the empty Catch is what ends the copy.
                For i = 0 To 50

                    selectedSongs.Items.Add(_projSongs(i))
                    _projSongs(i) = Nothing
                Next
            Catch
            End Try

            ' While the width setting still holds 25, the form's current size becomes the export
            ' size for every slide image and is saved for later runs.
            If My.Settings.slideWidth = 25 Then
                My.Settings.slideWidth = Me.Width
                My.Settings.slideHeight = Me.Height
                My.Settings.Save()
            End If


            ' A saved show is opened from _projectorSong, and no new show is built.
            If _projSaved Then

                myPath = _projectorSong

            Else

                Try
                    For i = 0 To 50

                        selectedSongs.Items.Add(_projSongs(i))
                        _projSongs(i) = Nothing
                    Next
                Catch
                End Try

                ' generateFullShow writes CurPres.ppt, which the check below then picks up.
                generateFullShow()
                _projSaved = False

            End If

            ' This check runs after both branches, so an existing CurPres.ppt replaces even the
            ' _projectorSong path.
            If File.Exists("C:\Program Files (x86)\PHSF\Temp\CurPres.ppt") Then
                myPath = "C:\Program Files (x86)\PHSF\Temp\CurPres.ppt"

            End If

        End If
        labelEsc.Left = (Me.Width - labelEsc.Width) / 2

        ' A PowerPoint failure is shown and PowerPoint is quit. loadSlides2 then shows whatever
        ' images already exist.
        Dim oPPApp As PowerPoint.Application = Nothing
        Try
            oPPApp = New PowerPoint.Application
            Dim objPres As PowerPoint.Presentation

            objPres = oPPApp.Presentations.Open(myPath, Office.MsoTriState.msoFalse, Office.MsoTriState.msoFalse, Office.MsoTriState.msoTrue)
            Dim n As Integer = 1
            Dim slideTotal As Integer = objPres.Slides.Count
            ' loadSlides2 shows Key1, so the count starts at 1 and the first forward step shows Key2.
            _totalSlides = slideTotal
            _totalSlideCount = 1
            oPPApp.WindowState = PowerPoint.PpWindowState.ppWindowMinimized

            ' Each slide becomes Key1.jpg, Key2.jpg and so on at the stored slide size; goFWD,
            ' goBack and loadSlides2 read exactly these names.
            For n = 1 To slideTotal
                objPres.Slides(n).Export("C:\Program Files (x86)\PHSF\Temp\Key" + n.ToString + ".jpg", "jpg", My.Settings.slideWidth, My.Settings.slideHeight)

                labelEsc.Text = "Loading Show: " + n.ToString + " of " + slideTotal.ToString + "...Press Esc to Exit After Load Completes"
                labelEsc.Left = (Me.Width - labelEsc.Width) / 2
            Next

            objPres.Close()
            oPPApp.Quit()

        Catch ex As Exception
            MsgBox("Cannot load the show - " & ex.Message, , "Song Solution")
            If oPPApp IsNot Nothing Then oPPApp.Quit()
        End Try

        loadSlides2()

        ' Clears the saved-show path once its slides have been exported.
        _projectorSong = "0"

        ' Timer1 hides the loading label on its first tick and then turns itself off.
        Timer1.Enabled = True

        Me.TopMost = False

    End Sub

    ''' <summary>
    ''' Builds CurPres.ppt from the blank template. For each title in selectedSongs it appends that
    ''' song's slides, labels the slide before them with the song's number, labels the song's first
    ''' slide with number, CCLI and key, and adds the user's shape. The template's own first slide
    ''' is removed before saving.
    ''' </summary>
    Private Sub generateFullShow()

        ' The slide layout comes from the settings, as for the shows built in myHome.
        getPositions()
        Dim totalSlides As Integer

        Dim h As Integer


        totalSlides = 0
        h = 1
        Dim u As Integer = selectedSongs.Items.Count - 1

        Dim pptFileName As String

        pptFileName = _installedDrive + "/tph_" + _userFormat + "/Blank_Presentation.ppt"

        Dim oPPApp As PowerPoint.Application = New PowerPoint.Application
        Dim objPres As PowerPoint.Presentation

        objPres = oPPApp.Presentations.Open(pptFileName, Office.MsoTriState.msoFalse, Office.MsoTriState.msoFalse, Office.MsoTriState.msoTrue)

        Dim lastSlide As Integer = 0
        Dim lastSong2 As String = _songNumber

        ' From here on, any failing step, such as a missing song file, is skipped and the method
        ' carries on with the next statement. The show is still saved with whatever was inserted.
        On Error Resume Next

        labelEsc.Left = (Me.Width - labelEsc.Width) / 2

        _numSongs = u + 1


        For i As Integer = 0 To u

            ' Selecting each row in turn lets the title be read from SelectedItem; getSongNumber2
            ' then loads that title's fields into the shared variables.
            selectedSongs.SelectedIndex = i

            Dim selSong2 As String = selectedSongs.SelectedItem.ToString
            _songTitle = selSong2

            getSongNumber2()

            ' Song files sit in folders named by the title's first character, and the 16x9 format
            ' adds a suffix to the file name.
            Dim folderLetter As String = selSong2.Substring(0, 1)


            If _userFormat = "16x9" Then
                myPath = _installedDrive + "/tph_" + _userFormat + "/" + folderLetter + "/" + selSong2 + "_" + _userFormat + ".ppt"
            Else
                myPath = _installedDrive + "/tph_" + _userFormat + "/" + folderLetter + "/" + selSong2 + ".ppt"

            End If


            oPPApp.Visible = Office.MsoTriState.msoTrue

            labelEsc.Text = "Getting   '" + selSong2 + "'    Total Slides = " + objPres.Slides.Count.ToString
            labelEsc.Left = (Me.Width - labelEsc.Width) / 2
            ' lastSlide always ends up equal to the current slide count. With a one-slide
            ' template, the first song gives 0 + 1 = 1; a later song might give 1 + 6 = 7 against
            ' a count of 6, which is clamped to 6. The song is then inserted after that slide, so
            ' it is appended at the end.
            lastSlide = lastSlide + objPres.Slides.Count

            If lastSlide > objPres.Slides.Count Then
                lastSlide = objPres.Slides.Count
            End If

            objPres.Slides.InsertFromFile(myPath, lastSlide, 1, -1)

            ' h is the first slide of the song just inserted, and h - 1 is the last slide before
            ' it, which is the template slide for the first song.
            h = lastSlide + 1

            If lastSong2 <> _songNumber Then
                lastSong2 = _songNumber
            End If

            ' Numbers longer than four characters get the shorter "Next:" text.
            If Len(_songNumber) > 4 Then

                objPres.Slides.Item(h - 1).Shapes.AddLabel(Office.MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft, 485, 60, 40).TextFrame.TextRange.Text = "Next: " + _songNumber
            Else
                objPres.Slides.Item(h - 1).Shapes.AddLabel(Office.MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft, 485, 60, 40).TextFrame.TextRange.Text = "Next Song: " + _songNumber

            End If

            Dim sld As PowerPoint.Slide = objPres.Slides.Item(h - 1)
            ' AddLabel appends, so the last shape on the slide is the label just added, and it
            ' gets the next-song font size.
            Dim count As Integer = sld.Shapes.Count
            Dim shape0 As PowerPoint.Shape = objPres.Slides.Item(h - 1).Shapes(count)
            Dim shapeFont0 As Office.Font2 = shape0.TextFrame2.TextRange.Font
            shapeFont0.Size = _nextSongNumberFont

            shapeFont0 = Nothing
            shape0 = Nothing
            sld = Nothing

            Dim sldKey As PowerPoint.Slide = objPres.Slides.Item(h)

            ' Labels are added in a fixed order: number, optional CCLI, then key or a blank label.
            ' The font steps below find them by counting back from the last shape.
            sldKey.Shapes.AddLabel(Office.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft, 15, 60, 40).TextFrame.TextRange.Text = _songNumber

            If _useCCLi Then

                sldKey.Shapes.AddLabel(Office.MsoTextOrientation.msoTextOrientationHorizontal, 400, 483, 100, 30).TextFrame.TextRange.Text = My.Settings.ccli

            End If

            ' A key label, or a blank one, is added only for numbers of at most four characters.
            If _key = True And Len(_songNumber) <= 4 Then

                sldKey.Shapes.AddLabel(Office.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200, 15, 60, 40).TextFrame.TextRange.Text = " " + _songKey + "/" + _startNote

            ElseIf _key = False And Len(_songNumber) <= 4 Then

                sldKey.Shapes.AddLabel(Office.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200, 15, 60, 40).TextFrame.TextRange.Text = " "


            End If

            sldKey = Nothing

            'Making the Song Number and Song Key have to different font sizes with CCLI
            count = objPres.Slides.Item(h).Shapes.Count
            ' The blank label stands last and keeps its size, so count is the label before it.
            If _key = False And Len(_songNumber) <= 4 Then count = count - 1

            ' Worked example with the key and CCLI both on: a song slide with 2 shapes gains the
            ' number as shape 3, CCLI as 4 and the key as 5. Shape 5 gets _songNumberFont - 5,
            ' shape 4 gets 18 and shape 3 gets _songNumberFont.
            If _key = True And Len(_songNumber) <= 4 Then

                Dim shape As PowerPoint.Shape = objPres.Slides.Item(h).Shapes(count)
                Dim shapeFont As Office.Font2 = shape.TextFrame2.TextRange.Font
                shapeFont.Size = _songNumberFont - 5

                shapeFont = Nothing
                shape = Nothing

                If _useCCLi Then

                    Dim shape2 As PowerPoint.Shape = objPres.Slides.Item(h).Shapes(count - 1)
                    Dim shapeFont2 As Office.Font2 = shape2.TextFrame2.TextRange.Font
                    shapeFont2.Size = 18

                    shapeFont2 = Nothing
                    shape2 = Nothing

                    Dim shape3 As PowerPoint.Shape = objPres.Slides.Item(h).Shapes(count - 2)
                    Dim shapeFont3 As Office.Font2 = shape3.TextFrame2.TextRange.Font
                    shapeFont3.Size = _songNumberFont

                    shapeFont3 = Nothing
                    shape3 = Nothing

                Else

                    Dim shape1 As PowerPoint.Shape = objPres.Slides.Item(h).Shapes(count - 1)
                    Dim shapeFont1 As Office.Font2 = shape1.TextFrame2.TextRange.Font
                    shapeFont1.Size = _songNumberFont

                    shapeFont1 = Nothing
                    shape1 = Nothing

                End If

            Else

                ' Here there is no key label, or the blank one was skipped above, so count points
                ' at the CCLI label when it is used, otherwise at the number.
                If _useCCLi Then

                    Dim shape2 As PowerPoint.Shape = objPres.Slides.Item(h).Shapes(count)
                    Dim shapeFont2 As Office.Font2 = shape2.TextFrame2.TextRange.Font
                    shapeFont2.Size = 18

                    shapeFont2 = Nothing
                    shape2 = Nothing

                    Dim shape3 As PowerPoint.Shape = objPres.Slides.Item(h).Shapes(count - 1)
                    Dim shapeFont3 As Office.Font2 = shape3.TextFrame2.TextRange.Font
                    shapeFont3.Size = _songNumberFont

                    shapeFont3 = Nothing
                    shape3 = Nothing

                Else

                    Dim shape As PowerPoint.Shape = objPres.Slides.Item(h).Shapes(count)
                    Dim shapeFont As Office.Font2 = shape.TextFrame2.TextRange.Font
                    shapeFont.Size = _songNumberFont

                    shapeFont = Nothing
                    shape = Nothing

                End If

            End If

            ' The user's shape goes on the slide before this song, the same slide that carries the
            ' next-song label.
            Dim shape4 As PowerPoint.Shape = objPres.Slides.Item(lastSlide).Shapes.AddShape(_userShape, _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
            shape4.Fill.ForeColor.RGB = _userFillColor
            shape4.Line.ForeColor.RGB = _userLineColor
            shape4 = Nothing


            ' Each song also writes an image named by its loop index; the export in Load later
            ' writes Key1.jpg onward again for every slide of CurPres.ppt.
            objPres.Slides(i).Export("C:\Program Files (x86)\PHSF\Temp\Key" + i.ToString + ".jpg", "jpg", My.Settings.slideWidth, My.Settings.slideHeight)


        Next

        ' totalSlides is the final slide count, so the last slide of the last song also gets the
        ' shape.
        totalSlides = totalSlides + objPres.Slides.Count

        '' Add last transparent to end of slideshow
        Dim shape5 As PowerPoint.Shape = objPres.Slides.Item(totalSlides).Shapes.AddShape(_userShape, _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
        shape5.Fill.ForeColor.RGB = _userFillColor
        shape5.Line.ForeColor.RGB = _userLineColor
        shape5 = Nothing

        ' Deleting the template's first slide also removes the first song's next-song label and
        ' shape. This must come after the loop, because every index above counts that slide.
        objPres.Slides(1).Delete()

        ' Load looks for the built show at this fixed temp path.
        objPres.SaveAs("C:\Program Files (x86)\PHSF\Temp\CurPres.ppt", PowerPoint.PpSaveAsFileType.ppSaveAsDefault, Office.MsoTriState.msoTriStateMixed)

        objPres.Close()
        oPPApp.Quit()


    End Sub

    ''' <summary>
    ''' Loads the fields for _songTitle into shared variables. When the stored number is "0" and
    ''' _numberPrompt is nonzero, it asks the user for a number and writes it back to that song's
    ''' row.
    ''' </summary>
    Public Sub getSongNumber2()


        ' Resetting first means a title with no row keeps no values from the previous song.
        _songNumber = Nothing
        _songVerses = 0
        _songKey = Nothing
        _startNote = Nothing

        Try

            ' Closing before Open keeps Open from failing when the shared connection was left
            ' open.
            SQLConn.Close()
            SQLCMD = New OleDbCommand("SELECT songID, songNumber, numberSlides, numberVerses, verse1, verse2, verse3, verse4, verse5, verse6, verse7, verse8, verse9, verse10, songKey, startNote, useCCLI FROM songs WHERE songTitle = ?", SQLConn)
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = _songTitle
            SQLConn.Open()

            Dim dr As OleDbDataReader = SQLCMD.ExecuteReader
            ' Every matching row is read, so with duplicate titles the last row's values stay.
            Do While dr.Read

                _selSongID2 = dr(0)
                _songNumber = dr(1)
                _numberSlides = dr(2)
                _songVerses = dr(3)

                _vs(1) = dr(4)
                _vs(2) = dr(5)
                _vs(3) = dr(6)
                _vs(4) = dr(7)
                _vs(5) = dr(8)
                _vs(6) = dr(9)
                _vs(7) = dr(10)
                _vs(8) = dr(11)
                _vs(9) = dr(12)
                _vs(10) = dr(13)

                If Not IsDBNull(dr(14)) Then

                    _songKey = dr(14)

                End If
                If Not IsDBNull(dr(15)) Then

                    _startNote = dr(15)

                End If

                _useCCLi = dr(16)

            Loop
            ' Slides per verse is the total slide count divided by the verse count; for example,
            ' 12 slides and 4 verses give 3.
            _slidesPerVerse = _numberSlides / _songVerses
            SQLConn.Close()

            If _numberPrompt = 0 Then

            ElseIf _songNumber = "0" Then

                ' Cancel returns an empty string, so both empty input and "0" skip the update; any
                ' other text is saved under the song ID read above.
                _songNumber = InputBox("Would you like to enter a number for this song: " + _songTitle + "? It will be saved for later use.", "No Number Recorded")

                If _songNumber = "" Then

                ElseIf _songNumber = "0" Then

                Else

                    Try
                        SQLConn.Open()

                        SQLCMD = New OleDb.OleDbCommand("UPDATE songs SET songNumber= ? WHERE songID = " & _selSongID2, SQLConn)
                        SQLCMD.Parameters.Add("@songNumber", OleDbType.VarChar).Value = _songNumber
                        SQLCMD.ExecuteNonQuery()
                        SQLConn.Close()
                    Catch ex As Exception
                        MsgBox("Cannot save the song number - " & ex.Message, , "Song Solution")
                    Finally
                        SQLConn.Close()
                    End Try
                End If

            End If

        Catch ex As Exception
            ' Any failure in the query, the reads or the steps after them lands here, and the
            ' message treats it as a missing title.
            MsgBox("This song is not in your database. Please go to Tools - Add Song to enter this song into your database.", vbOKOnly, "Possible New Song")
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Right and Space step forward, Left steps back, and Escape removes the temp files and closes
    ''' the form.
    ''' </summary>
    Private Sub frmProjector_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        If e.KeyCode = Keys.Right Then

            goFWD()

        End If

        If e.KeyCode = Keys.Left Then

            goBack()

        End If

        If e.KeyCode = Keys.Space Then

            goFWD()

        End If

        If e.KeyCode = Keys.Escape Then

            deleteMyFiles()
            Close()
        End If

    End Sub
    ''' <summary>
    ''' Advances _totalSlideCount and shows that KeyN.jpg. With 3 slides, a count of 2 shows Key3; a
    ''' count of 3 wraps to 0, is incremented to 1 and shows Key1. A count of 0 is first raised to
    ''' 1, and with no slides loaded the count rises past _totalSlides and nothing is shown.
    ''' </summary>
    Private Sub goFWD()

        If _totalSlideCount = 0 Then
            _totalSlideCount = 1
        End If

        ' On the last image the counter wraps to 0 before it is incremented, so Key1 is shown.
        If _totalSlideCount = _totalSlides Then
            _totalSlideCount = 0

        End If


        ' The shown image is disposed before a new one replaces it, tested against the current
        ' count's file.
        If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" + _totalSlideCount.ToString + ".jpg") Then
            PBKey.Image.Dispose()
        End If
        _totalSlideCount = _totalSlideCount + 1

        If _totalSlideCount <= _totalSlides Then

            If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" + _totalSlideCount.ToString + ".jpg") Then

                _myFileStream = New IO.FileStream("C:\Program Files (x86)\PHSF\Temp\Key" + _totalSlideCount.ToString + ".jpg", FileMode.Open, FileAccess.Read)

                PBKey.Image = System.Drawing.Image.FromStream(_myFileStream)

                PBKey.Visible = True

            End If
            ' The stream is closed after each load so the image file is not held open between
            ' steps.
            If _myFileStream IsNot Nothing Then _myFileStream.Close()

            labelEsc.Visible = False


        End If

    End Sub
    ''' <summary>
    ''' Steps back one image, wrapping from 1 to _totalSlides; in a three-slide show, Key1 goes to
    ''' Key3.
    ''' </summary>
    Private Sub goBack()
        If (File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" + _totalSlideCount.ToString + ".jpg")) Then
            PBKey.Image.Dispose()
        End If

        _totalSlideCount = _totalSlideCount - 1

        If _totalSlideCount = 0 Then
            _totalSlideCount = _totalSlides
        End If


        If (File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" + _totalSlideCount.ToString + ".jpg")) Then

            _myFileStream = New IO.FileStream("C:\Program Files (x86)\PHSF\Temp\Key" + _totalSlideCount.ToString + ".jpg", FileMode.Open, FileAccess.Read)

            PBKey.Image = System.Drawing.Image.FromStream(_myFileStream)
            PBKey.Visible = True

        End If
        If _myFileStream IsNot Nothing Then _myFileStream.Close()

    End Sub
    Private Sub frmProjector_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        goFWD()
    End Sub

    ''' <summary>
    ''' Opens every exported image in turn and then shows Key1, which matches the _totalSlideCount
    ''' of 1 set in Load. A failure inside the loop is swallowed, so Key1 is still tried.
    ''' </summary>
    Private Sub loadSlides2()

        Try
            Dim j As Integer


            For j = 1 To _totalSlides


                If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" + j.ToString + ".jpg") Then

                    _myFileStream = New IO.FileStream("C:\Program Files (x86)\PHSF\Temp\Key" + j.ToString + ".jpg", FileMode.Open, FileAccess.Read)

                    PBKey.Image = System.Drawing.Image.FromStream(_myFileStream)

                    _myFileStream.Close()


                End If
            Next


        Catch

        End Try

        If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key1.jpg") Then

            _myFileStream = New IO.FileStream("C:\Program Files (x86)\PHSF\Temp\Key1.jpg", FileMode.Open, FileAccess.Read)

            PBKey.Image = System.Drawing.Image.FromStream(_myFileStream)
            _myFileStream.Close()

        End If

        PBKey.Visible = True

        _songTitle = vbNullString

    End Sub

    ''' <summary>
    ''' Fires only once: the first tick hides the label and disables the timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        labelEsc.Visible = False
        Timer1.Enabled = False
    End Sub

    Private Sub PBKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBKey.Click
        goFWD()
    End Sub

    Private Sub frmProjector_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' A positive delta, such as 120 from turning the wheel away from the user, goes back; zero
        ' or a negative delta, such as -120, goes forward.
        If e.Delta > 1 Then
            goBack()
        Else
            goFWD()
        End If

    End Sub

End Class
