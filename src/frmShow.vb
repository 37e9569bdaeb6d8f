' Lets the user pick what the projector form will show: the current song list held in _projSongs,
' a saved presentation file, or the songs recorded for a past date. Each path that opens
' frmProjector sets _projSaved first, then closes this form. On load the list box is filled from
' _projSongs, and a past-date lookup replaces both the list and _projSongs with that date's songs.
' generateFullShow builds one PowerPoint presentation from the listed songs in list order. For
' each title it calls getSongNumber2, which loads the song's number, key and verse data into
' shared fields before the slides are labelled. Option Compare Text makes string comparisons here
' ignore case, so a format of "16X9" matches "16x9".
Option Compare Text
Imports System
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.PowerPoint
Public Class frmShow

    ''' <summary>
    ''' Leaves without projecting: calls deleteMyFiles, then empties slots 0 to 50 of _projSongs so
    ''' the list starts empty next time. The Catch quietly stops the clearing if the array has fewer
    ''' slots.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        deleteMyFiles()
        Try
            For i = 0 To 50
                _projSongs(i) = Nothing
            Next
        Catch
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' The shared flag and file path are set before frmProjector is created. The form is hidden
    ''' while the dialog is open.
    ''' </summary>
    Private Sub cmdSaved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaved.Click
        Me.Hide()
        _projSaved = True
        Dim myOpen As New OpenFileDialog
        myOpen.Filter = "ppt files (*.ppt)|*.ppt|pptx files (*.pptx)|*.pptx|All files (*.*)|*.*"
        If myOpen.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            _projectorSong = myOpen.FileName
            Dim f As New frmProjector
            f.Show()
            Me.Close()
        Else
            ' Cancel brings the form back, with no saved show chosen.
            _projSaved = False
            Me.Show()
        End If

    End Sub

    Private Sub frmShow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        DTP1.Value = Today()
        lblToday.Text = Today.Day.ToString
        ' A one-digit day gets a leading space so the label keeps two characters, e.g. day 7 shows
        ' as " 7" and day 17 as "17".
        If Len(Today.Day.ToString) = 1 Then
            lblToday.Text = " " & Today.Day.ToString
        End If

        ' Slots are added in order from 0. Adding an empty slot (Nothing) to a list box raises an
        ' error, so the Catch ends the fill at the first empty slot or past the array's end.
        Try
            For i = 0 To 50
                selectedSongs.Items.Add(_projSongs(i))
            Next
        Catch
        End Try

    End Sub
    Private Sub cmdHx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHx.Click
        ' DTP1 is set to Today() on load, so an unchanged picker matches here and no lookup is
        ' made.
        If DTP1.Value = Today() Then
            MsgBox("Please select a past date, then click this button again!", , "Song Solution")

        Else
            Dim selDate As Date
            selDate = DTP1.Value.Date
            Dim sql As String
            ' Returns one row per use of a song on the chosen date, in the order the uses were
            ' stored (usedID), joined to songs for the title. The date is bound by position to the
            ' ?.
            sql = "SELECT songs.songTitle, history.usedDate FROM songs INNER JOIN history ON songs.songID=history.songID WHERE history.usedDate = ? " & _
            "ORDER BY history.usedID ASC"
            Me.selectedSongs.Items.Clear()

            Try
                ' Closing first means the Open below does not fail on a shared connection that was
                ' left open.
                SQLConn.Close()
                SQLCMD = New OleDb.OleDbCommand(sql, SQLConn)
                SQLCMD.Parameters.Add("@usedDate", OleDb.OleDbType.Date).Value = selDate
                SQLConn.Open()
                Dim dbRead As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
                Do While dbRead.Read()
                    selectedSongs.Items.Add(dbRead.Item(0))
                Loop
                SQLConn.Close()
            Catch ex As Exception
                ' After an error the list keeps whatever rows were read before it, and the count
                ' check below decides what happens next.
                MsgBox("Cannot find a record on this date." & ex.Message, , "No Worship Plan Exists")
            Finally

            End Try
            If selectedSongs.Items.Count = 0 Then
                MsgBox("No songs were saved for this date!", MsgBoxStyle.Information, "Song Solution")
            Else
                ' A date's list is projected from _projSongs, not from a saved file.
                _projSaved = False
                Try
                    ' Slots past this date's songs are emptied, so no song of an earlier list is left.
                    For i = 0 To 50
                        _projSongs(i) = If(i < selectedSongs.Items.Count, selectedSongs.Items(i).ToString, Nothing)
                    Next
                Catch
                End Try
                Me.Hide()
                Dim f As New frmProjector
                f.Show()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub cmdThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThis.Click
        ' Projects the list as it stands, with _projSaved False so no saved file is used.
        _projSaved = False
        Me.Hide()
        Dim f As New frmProjector
        f.Show()
        Me.Close()
    End Sub

    Private Sub generateFullShow()
        Dim i As Integer
        Dim totalSlides As Integer = 0
        Dim firstSlide As Integer = 1
        Dim lastSong As Integer = Me.selectedSongs.Items.Count - 1
        ' The blank presentation supplies a first slide to insert after and to carry the first
        ' song's "Next Song" label; it is deleted at the end.
        Dim blankPath As String = _installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.ppt"
        Dim objPPT As New Microsoft.Office.Interop.PowerPoint.Application()
        Dim objPres As Microsoft.Office.Interop.PowerPoint.Presentation = objPPT.Presentations.Open(blankPath, , , MsoTriState.msoTrue)
        Dim lastSlide As Integer = 0
        Dim prevNumber = _songNumber


        Dim folderLetter As String
        ' From here any failing statement is skipped, and the loop goes on with the next one.
        On Error Resume Next
        _numSongs = lastSong + 1

        For i = 0 To lastSong
            selectedSongs.SelectedIndex = i
            _songTitle = selectedSongs.SelectedItem.ToString
            Call getSongNumber2()
            ' Song files sit in a folder named by the title's first character, and 16x9 files
            ' carry a _16x9 suffix, e.g. "Amazing Grace" in 16x9 is tph_16x9/A/Amazing
            ' Grace_16x9.ppt under _installedDrive.
            folderLetter = _songTitle.Substring(0, 1)

            If _userFormat = "16x9" Then
                myPath = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & _songTitle & "_" & _userFormat & ".ppt"

            Else
                myPath = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & _songTitle & ".ppt"
            End If
            objPPT.Visible = MsoTriState.msoTrue
            ' lastSlide is never negative, so the sum is at least Slides.Count and the clamp makes
            ' it equal to the current slide count; each song therefore goes after the last slide.
            ' Example: the blank has 1 slide and the first song has 3, so lastSlide is 1 and
            ' firstSlide is 2. For the next song the sum is 1+4=5, clamped to 4, so firstSlide is
            ' 5.
            lastSlide = lastSlide + objPres.Slides.Count
            If lastSlide > objPres.Slides.Count Then
                lastSlide = objPres.Slides.Count
            End If
            objPres.Slides.InsertFromFile(myPath, lastSlide, 1)
            ' firstSlide is this song's first slide, and firstSlide - 1 is the previous
            ' song's last slide, or the blank slide for the first song.
            firstSlide = lastSlide + 1
            If prevNumber <> _songNumber Then
                prevNumber = _songNumber
            End If

            ' The label sits at top 485 on the slide just before this song and becomes that
            ' slide's last shape, which the next block resizes.
            objPres.Slides(firstSlide - 1).Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft, 485, 60, 40).TextFrame.TextRange.Text = "Next Song: " & _songNumber
            With objPres.Slides(firstSlide - 1)
                Dim iLastShape As Integer = .Shapes.Count
                With .Shapes(iLastShape)

                    With .TextFrame2.TextRange.Font
                        .Size = _nextSongNumberFont
                    End With
                End With
            End With
            With objPres.Slides(firstSlide)
                ' The number goes at the top at _songNumberLeft. When _key is on, the key and
                ' starting note go 200 points to its left, e.g. "G/D".
                .Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft, 15, 60, 40).TextFrame.TextRange.Text = _songNumber
                If _key Then
                    .Shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200, 15, 60, 40).TextFrame.TextRange.Text = _songKey & "/" & _startNote
                End If
            End With
            With objPres.Slides(firstSlide)
                If _key Then
                    ' The key label was added last, just after the number label.
                    With .Shapes(.Shapes.Count)
                        With .TextFrame2.TextRange.Font
                            .Size = _songNumberFont - 5
                        End With
                    End With
                End If
            End With
            With objPres.Slides(firstSlide)
                ' The number label is the last shape, or the second last when a key label followed
                ' it.
                With .Shapes(If(_key, .Shapes.Count - 1, .Shapes.Count))
                    With .TextFrame2.TextRange.Font
                        .Size = _songNumberFont
                    End With
                End With
            End With
            ' lastSlide still holds the index before this song's slides, so the marker shape goes
            ' on the previous song's last slide, or on the blank slide for the first song. The
            ' final song's marker is added after the loop.
            With objPres.Slides(lastSlide).Shapes.AddShape(_userShape, _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
                .Fill.ForeColor.RGB = _userFillColor
                .Line.ForeColor.RGB = _userLineColor
            End With
            ' Slide i is exported as a JPEG to the Temp folder, at the width and height stored in
            ' My.Settings.
            objPres.Slides(i).Export("C:\Program Files (x86)\PHSF\Temp\Key" & i.ToString & ".jpg", "jpg", My.Settings.slideWidth, My.Settings.slideHeight)

        Next
        ' totalSlides becomes the final slide count, which is the last slide of the last song.
        totalSlides = totalSlides + objPres.Slides.Count

        With objPres.Slides(totalSlides).Shapes.AddShape(_userShape, _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
            .Fill.ForeColor.RGB = _userFillColor
            .Line.ForeColor.RGB = _userLineColor
        End With

        ' Deleting the blank leading slide makes the show start on the first song. The
        ' presentation is left open in PowerPoint.
        objPres.Slides(1).Delete()

    End Sub


    ''' <summary>
    ''' Loads the song named by _songTitle into shared fields. The number, verse count, key and
    ''' start note are reset first, so a title with no row leaves them empty or zero rather than
    ''' holding the previous song's values. If several rows share a title, the last one read wins.
    ''' </summary>
    Sub getSongNumber2()
        _songNumber = Nothing
        _songVerses = 0
        _songKey = Nothing
        _startNote = Nothing

        Try
            SQLConn.Close()
            SQLCMD = New OleDb.OleDbCommand("SELECT songID, songNumber, numberSlides, numberVerses, verse1, verse2, verse3, verse4, verse5, verse6, verse7, verse8, verse9, verse10, songKey, startNote, useCCLI FROM songs WHERE songTitle = ?", SQLConn)
            SQLCMD.Parameters.Add("@songTitle", OleDb.OleDbType.VarChar).Value = _songTitle
            SQLConn.Open()
            Dim dbRead As OleDb.OleDbDataReader = SQLCMD.ExecuteReader
            Do While dbRead.Read()
                _selSongID2 = dbRead.Item(0) 'Used to save the song number later.
                _songNumber = dbRead.Item(1) 'This is the old original hymn book number.
                _numberSlides = dbRead.Item(2)
                _songVerses = dbRead.Item(3)
                _vs(1) = dbRead.Item(4)
                _vs(2) = dbRead.Item(5)
                _vs(3) = dbRead.Item(6)
                _vs(4) = dbRead.Item(7)
                _vs(5) = dbRead.Item(8)
                _vs(6) = dbRead.Item(9)
                _vs(7) = dbRead.Item(10)
                _vs(8) = dbRead.Item(11)
                _vs(9) = dbRead.Item(12)
                _vs(10) = dbRead.Item(13)
                ' Key and start note may be null; a null leaves the reset value of Nothing.
                If Not IsDBNull(dbRead.Item(14)) Then
                    _songKey = dbRead.Item(14)
                End If
                If Not IsDBNull(dbRead.Item(15)) Then
                    _startNote = dbRead.Item(15)
                End If
                _useCCLi = dbRead.Item(16) 'This is the new songNumber that could be from either source.
            Loop
            ' Slides per verse, e.g. 8 slides over 4 verses gives 2.
            _slidesPerVerse = _numberSlides / _songVerses
            SQLConn.Close()
            If _numberPrompt = 0 Then 'Prompt only if there is no song number at all. (Ask only once.)
                Exit Sub
            End If
            ' A stored "0" means no number, so the user may type one. An empty answer, which is
            ' also what Cancel returns, or "0" leaves the song unnumbered and skips the save.
            If _songNumber = "0" Then
                _songNumber = InputBox("Would you like to enter a number for this song: " & _songTitle & "? It will be saved for later use.", "No Number Recorded")
                If _songNumber = "" Then

                    Exit Sub
                End If
                If _songNumber = "0" Then

                    Exit Sub
                End If

                ' A failed update is shown, and the entered number is still used for this show.
                Try
                    ' The connection was closed after the read, so it is reopened for the update.
                    ' Parameters bind by position: the number first, then the ID.
                    SQLConn.Open()
                    SQLCMD = New OleDb.OleDbCommand("UPDATE songs SET songNumber= ?" & " WHERE songID = ?", SQLConn)
                    SQLCMD.Parameters.Add("@songNumber", OleDb.OleDbType.VarChar).Value = _songNumber
                    SQLCMD.Parameters.Add("@songID", OleDb.OleDbType.Integer).Value = _selSongID2
                    SQLCMD.ExecuteNonQuery()
                    SQLConn.Close()

                Catch ex As Exception
                    MsgBox("Cannot save the song number - " & ex.Message, , "Song Solution")
                Finally
                    SQLConn.Close()
                End Try

            End If


        Catch ex As Exception
            ' Any other error in the lookup, such as a failing query or a value that cannot be
            ' assigned, ends up here, and the message treats every such error as a missing song.
            MsgBox("This song is not in your database. Please go to Tools - Add Song to enter this song into your database.", , "Possible New Song")
        Finally

        End Try

    End Sub
    Private Sub lblToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblToday.Click
        ' Clicking today's date acts the same as cmdThis and projects the current list.
        cmdThis.PerformClick()
    End Sub

End Class
