' Builds a PowerPoint deck from the songs in selectedSongs and also saves and restores each song's
' verse choices in the songs table. For every listed song the builders copy verse slides from that
' song's file into a copy of Blank_Presentation.ppt, label the slides, drop the anchor slide and
' save the deck to a fixed temp path. cmdMarked_Click first runs markVerses to store the checkbox
' state of the selected song, then inserts the verses whose _vs flag is set. getFirstAndLast
' ignores the stored flags and inserts only the first and last verse. The shared _vs array links
' markVerses, chkTheBoxes and both builders, and each builder calls getSongNumber after setting
' _songTitle, before it reads _songNumber, _songVerses and _vs.
Option Compare Text
Imports System.Data.OleDb
Imports System.DirectoryServices
Imports System.IO

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' markVerses runs before the loop, so it reads the checkboxes against whichever song is
    ''' selected at click time; the loop then changes the list's selection song by song.
    ''' </summary>
    Private Sub cmdMarked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMarked.Click
        markVerses()
        Call getPositions()

        ' With an empty list, PowerPoint is never started and no file is written.
        If selectedSongs.Items.Count = 0 Then
            MsgBox("No Songs Have Been Selected!", MsgBoxStyle.OkOnly, "Song Solution")
            ComboBox1.Focus()

        Else

            Dim i As Integer
            Dim j As Integer
            Dim w As Integer = 0
            Dim sld As Integer = 1
            ' The base deck must already exist. Without it the user is asked to create it,
            ' PowerPoint is launched, and the procedure leaves before any presentation is opened.
            If System.IO.File.Exists(_installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.ppt") Then
            Else
                MsgBox("Please open PowerPoint and save a file called Blank_Presentation.ppt in your " & _installedDrive & "\tph_" & _userFormat & "folder.")
                System.Diagnostics.Process.Start("Powerpnt.exe")
                Exit Sub
            End If

            Dim BlankPresentation As String = _installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.ppt"
            Dim pptApplication As New PowerPoint.Application()
            ' The arguments to Open are ReadOnly, Untitled and WithWindow. The blank deck's first
            ' slide serves as the insertion anchor and is deleted before saving.
            Dim multiPresentation As PowerPoint.Presentation = pptApplication.Presentations.Open(BlankPresentation, MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
            Dim lastNumber As String = _songNumber
            Dim last As Integer = 0
            j = selectedSongs.Items.Count - 1
            _numSongs = j + 1
            For i = 0 To j
                ' Setting SelectedIndex is what makes SelectedItem return song i. When the loop
                ' ends, the list is left on the last song.
                selectedSongs.SelectedIndex = i
                Dim t As String = selectedSongs.SelectedItem.ToString
                _songTitle = t
                Call getSongNumber()
                ' Song files sit in a folder named by the title's first character. For example,
                ' "Amazing Grace" in the 16x9 format resolves to <drive>/tph_16x9/A/Amazing
                ' Grace_16x9.ppt, and in any other format to <drive>/tph_<format>/A/Amazing
                ' Grace.ppt.
                Dim directory As String = t.Substring(0, 1)
                If _userFormat = "16x9" Then
                    myPath = _installedDrive & "/tph_" & _userFormat & "/" & directory & "/" & t & "_" & _userFormat & ".ppt"
                Else
                    myPath = _installedDrive & "/tph_" & _userFormat & "/" & directory & "/" & t & ".ppt"
                End If
                pptApplication.Visible = MsoTriState.msoTrue
                pptApplication.WindowState = PowerPoint.PpWindowState.ppWindowMaximized
                ' Adding and then clamping always leaves last equal to the current slide count, so
                ' each song is inserted after the deck's final slide. For example, the first song
                ' sees 1 slide, so last = 1. If it adds 4 slides, the next song computes 1 + 5 =
                ' 6, which is clamped to 5.
                last = last + multiPresentation.Slides.Count
                If last > (multiPresentation.Slides.Count) Then last = multiPresentation.Slides.Count
                ' A song whose file is missing is reported and gets no labels.
                If Not System.IO.File.Exists(myPath) Then
                    MsgBox(t & " not found in your song files or cannot be opened.  You may need to install your PowerPoint slides on your local hard drive.", , "Song Not Found")
                    Continue For
                End If
                ' From here to the end of the procedure errors are skipped. A verse range past the
                ' file's last slide adds nothing, and the loop carries on.
                On Error Resume Next
                ' InsertFromFile always inserts right after slide last, so each later call pushes
                ' earlier insertions down. Walking the verses in reverse therefore leaves them in
                ' ascending order. With 2 slides per verse and verses 1 and 3 marked, v=3 inserts
                ' slides 5-6 and then v=1 inserts slides 1-2 ahead of them, giving 1,2,5,6.
                For v = _songVerses To 1 Step -1
                    ' Verse v is taken as slides _slidesPerVerse*(v-1)+1 through _slidesPerVerse*v
                    ' of the song file, so every verse is assumed to span exactly _slidesPerVerse
                    ' slides.
                    If _vs(v) Then multiPresentation.Slides.InsertFromFile(myPath, last, _slidesPerVerse * (v - 1) + 1, _slidesPerVerse * v)

                Next
                ' sld is this song's first inserted slide, and sld-1 (= last) is the previous
                ' song's final slide. For the first song, sld-1 is the anchor slide.
                sld = last + 1

                If lastNumber <> _songNumber Then
                    lastNumber = _songNumber
                End If
                ' The announcement of this song's number goes on the slide just before it, so it
                ' shows at the end of the previous song. Numbers longer than four characters get
                ' the shorter "Next:" prefix. For the first song the label lands on the anchor
                ' slide, which is deleted later.
                If Len(_songNumber) > 4 Then multiPresentation.Slides(sld - 1).Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft, 485, 60, 40).TextFrame.TextRange.Text = "Next: " & _songNumber
                If Len(_songNumber) <= 4 Then multiPresentation.Slides(sld - 1).Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft, 485, 60, 40).TextFrame.TextRange.Text = "Next Song: " & _songNumber

                With multiPresentation.Slides(sld - 1)
                    ' The label just added is the newest shape on that slide, so
                    ' Shapes(countShapes) is the one that gets resized.
                    Dim countShapes = .Shapes.Count
                    With multiPresentation.Slides(sld - 1).Shapes(countShapes)
                        With .TextFrame2.TextRange.Font
                            .Size = _nextSongNumberFont
                        End With
                    End With
                End With


                With multiPresentation.Slides(sld)

                    ' Labels are added in a fixed order: number, then CCLI if enabled, then key or
                    ' blank if the number is short. The index arithmetic in the sizing block below
                    ' relies on this order.
                    .Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft, 15, 60, 40).TextFrame.TextRange.Text = _songNumber
                    ' The CCLI text comes from the application settings and sits near the bottom
                    ' of the slide at a fixed position.
                    If _useCCLi Then .Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, 400, 483, 100, 30).TextFrame.TextRange.Text = My.Settings.ccli

                    ' Numbers longer than four characters get neither a key label nor a blank
                    ' label, so in that case the number or CCLI label is the last shape.
                    If _key And Len(_songNumber) <= 4 Then .Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200, 15, 60, 40).TextFrame.TextRange.Text = " " & _songKey & "/" & _startNote
                    ' The single-space label stands in for the key.
                    If Not _key And Len(_songNumber) <= 4 Then .Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200, 15, 60, 40).TextFrame.TextRange.Text = " "


                End With


                ' With key and CCLI on and a short number, the tail of the shape list is number,
                ' CCLI, key. cntShapes then points at the key label, cntShapes-1 at CCLI and
                ' cntShapes-2 at the number.
                Dim cntShapes = multiPresentation.Slides(sld).Shapes.Count
                ' The blank label stands last and keeps its size, so cntShapes is the label before it.
                If Not _key And Len(_songNumber) <= 4 Then cntShapes = cntShapes - 1

                ' A long number with _key on adds no key label, so it falls through to the ElseIf
                ' or Else branch, whose indexing assumes the number or CCLI label is last.
                If _key = True And Len(_songNumber) <= 4 Then
                    With multiPresentation.Slides(sld).Shapes(cntShapes)
                        With .TextFrame2.TextRange.Font
                            .Size = _songNumberFont - 5
                        End With
                    End With
                    If _useCCLi = True Then
                        With multiPresentation.Slides(sld).Shapes(cntShapes - 1)
                            With .TextFrame2.TextRange.Font
                                .Size = 18
                            End With
                        End With
                        With multiPresentation.Slides(sld).Shapes(cntShapes - 2)
                            With .TextFrame2.TextRange.Font
                                .Size = _songNumberFont
                            End With
                        End With
                    Else
                        With multiPresentation.Slides(sld).Shapes(cntShapes - 1)
                            With .TextFrame2.TextRange.Font
                                .Size = _songNumberFont
                            End With
                        End With
                    End If

                ElseIf _useCCLi = True Then
                    ' Here CCLI is the last counted label and the number precedes it. This covers
                    ' a long number with any key setting, and a short number with the key off once
                    ' cntShapes has been stepped back past the blank label.
                    With multiPresentation.Slides(sld).Shapes(cntShapes)
                        With .TextFrame2.TextRange.Font
                            .Size = 18
                        End With
                    End With
                    With multiPresentation.Slides(sld).Shapes(cntShapes - 1)
                        With .TextFrame2.TextRange.Font
                            .Size = _songNumberFont
                        End With
                    End With
                Else
                    ' Only the number label was added, or the number label precedes the blank one,
                    ' so cntShapes points at it.
                    With multiPresentation.Slides(sld).Shapes(cntShapes)
                        With .TextFrame2.TextRange.Font
                            .Size = _songNumberFont
                        End With
                    End With
                End If



                Dim shpe As PowerPoint.Shape
                ' The shape marks slide last, the previous song's closing slide. For the first
                ' song this is the anchor slide, so that mark disappears with it.
                shpe = multiPresentation.Slides(last).Shapes.AddShape(_userShape, _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
                shpe.Fill.ForeColor.RGB = _userFillColor
                shpe.Line.ForeColor.RGB = _userLineColor

            Next
            '=========================================================================================

            w = w + multiPresentation.Slides.Count
            Dim shp As PowerPoint.Shape
            ' No song follows the final one, so its last slide is marked here, after the loop,
            ' using the same shape settings.
            shp = multiPresentation.Slides(w).Shapes.AddShape(_userShape, _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
            shp.Fill.ForeColor.RGB = _userFillColor
            shp.Line.ForeColor.RGB = _userLineColor
            '====================================================================================
            multiPresentation.Slides(1).Delete()
            ' The anchor slide was deleted on the line above, so the saved deck holds only song
            ' slides. The PowerPoint window stays open and visible after the save.
            Call makeTempFolder()
            multiPresentation.SaveAs("C:\Program Files (x86)\PHSF\Temp\" & "CurPresMarked.ppt")
        End If
    End Sub
    ''' <summary>
    ''' Copies the ten verse checkboxes of the selected song into _vs and writes them to that song's
    ''' row in the songs table. With no song selected, the user is told and neither _vs nor the
    ''' table changes.
    ''' </summary>
    Sub markVerses()
        If selectedSongs.SelectedItem = "" Then
            MsgBox("Please select a song from the list of available songs.", , "No Song Selected")

        Else

            _songTitle = selectedSongs.SelectedItem.ToString
            Call getSongNumber()
            ' Checkbox chkN maps to _vs(N): 1 when checked, 0 otherwise. Only indexes 1 to 10 are
            ' written.
            If chk1.Checked = True Then
                _vs(1) = 1
            Else
                _vs(1) = 0
            End If
            If chk2.Checked = True Then
                _vs(2) = 1
            Else
                _vs(2) = 0
            End If
            If chk3.Checked = True Then
                _vs(3) = 1
            Else
                _vs(3) = 0
            End If
            If chk4.Checked = True Then
                _vs(4) = 1
            Else
                _vs(4) = 0
            End If
            If chk5.Checked = True Then
                _vs(5) = 1
            Else
                _vs(5) = 0
            End If
            If chk6.Checked = True Then
                _vs(6) = 1
            Else
                _vs(6) = 0
            End If
            If chk7.Checked = True Then
                _vs(7) = 1
            Else
                _vs(7) = 0
            End If
            If chk8.Checked = True Then
                _vs(8) = 1
            Else
                _vs(8) = 0
            End If
            If chk9.Checked = True Then
                _vs(9) = 1
            Else
                _vs(9) = 0
            End If
            If chk10.Checked = True Then
                _vs(10) = 1
            Else
                _vs(10) = 0
            End If
            '================================================================================================================================================================================================================================================
            Try
                ' The verse columns receive only the literal digits 0 or 1 built from _vs. The
                ' title is bound through the single ? placeholder, which OleDb fills by position,
                ' not by the parameter's name.
                Dim zUpdate As String = "UPDATE songs SET verse1 = '" & _vs(1) & _
                 "',verse2 = '" & _vs(2) & "',verse3 = '" & _vs(3) & "',verse4 = '" & _vs(4) & _
                 "',verse5 = '" & _vs(5) & "',verse6 = '" & _vs(6) & "',verse7 = '" & _vs(7) & _
                 "',verse8 = '" & _vs(8) & "',verse9 = '" & _vs(9) & "',verse10 = '" & _vs(10) & _
                 "' WHERE songTitle = ?"
                ' The connection is opened and closed around this one command, and the Catch
                ' closes it too, so a failed update still leaves it closed for the next caller.
                SQLConn.Open()
                SQLCMD = New OleDbCommand(zUpdate, SQLConn)
                SQLCMD.Parameters.AddWithValue("@songTitle", _songTitle)
                SQLCMD.ExecuteNonQuery()
                SQLConn.Close()
            Catch ex As Exception
                MsgBox("Updating VERSES " & ex.Message, MsgBoxStyle.OkOnly, "Update VERSE Information")
                SQLConn.Close()
            Finally
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reverses markVerses: each chkN is checked only when _vs(N) equals 1, and any other value
    ''' clears it.
    ''' </summary>
    Sub chkTheBoxes()
        If _vs(1) = 1 Then chk1.Checked = True Else chk1.Checked = False
        If _vs(2) = 1 Then chk2.Checked = True Else chk2.Checked = False
        If _vs(3) = 1 Then chk3.Checked = True Else chk3.Checked = False
        If _vs(4) = 1 Then chk4.Checked = True Else chk4.Checked = False
        If _vs(5) = 1 Then chk5.Checked = True Else chk5.Checked = False
        If _vs(6) = 1 Then chk6.Checked = True Else chk6.Checked = False
        If _vs(7) = 1 Then chk7.Checked = True Else chk7.Checked = False
        If _vs(8) = 1 Then chk8.Checked = True Else chk8.Checked = False
        If _vs(9) = 1 Then chk9.Checked = True Else chk9.Checked = False
        If _vs(10) = 1 Then chk10.Checked = True Else chk10.Checked = False
    End Sub
    ''' <summary>
    ''' Resets every row with songID from 3 through 1862 to verses 1-4 on and 5-10 off, one UPDATE
    ''' per ID.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim i As Integer
        For i = 3 To 1862
            ' The button caption shows the ID currently being updated as a running counter.
            Button7.Text = i
            Try
                ' The ID is concatenated straight into the WHERE clause. A failing row shows a
                ' message box and the loop moves on to the next ID.
                Dim zUpdate As String = "UPDATE songs SET verse1 = '" & 1 & _
                 "',verse2 = '" & 1 & "',verse3 = '" & 1 & "',verse4 = '" & 1 & _
                 "',verse5 = '" & 0 & "',verse6 = '" & 0 & "',verse7 = '" & 0 & _
                 "',verse8 = '" & 0 & "',verse9 = '" & 0 & "',verse10 = '" & 0 & _
                 "' WHERE songID = " & i
                SQLConn.Open()
                SQLCMD = New OleDbCommand(zUpdate, SQLConn)
                SQLCMD.ExecuteNonQuery()
                SQLConn.Close()
            Catch ex As Exception
                MsgBox("Updating VERSES " & ex.Message, MsgBoxStyle.OkOnly, "Update VERSE Information")
                SQLConn.Close()
            Finally
            End Try

        Next
    End Sub
    ''' <summary>
    ''' Both buttons run the same first-and-last deck build.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click, cmdFirstLast.Click

        getFirstAndLast()
    End Sub
    ''' <summary>
    ''' Follows the same steps as cmdMarked_Click, but it skips markVerses and overrides _vs for
    ''' each song so that only verse 1 and the song's last verse are inserted. The override stays in
    ''' the shared _vs array, so a later chkTheBoxes shows that selection rather than the stored
    ''' one.
    ''' </summary>
    Private Sub getFirstAndLast()
        Call getPositions()

        If selectedSongs.Items.Count = 0 Then
            MsgBox("No Songs Have Been Selected!", MsgBoxStyle.OkOnly, "Song Solution")
            ComboBox1.Focus()

        Else

            Dim j As Integer
            Dim w As Integer = 0
            Dim sld As Integer = 1
            If System.IO.File.Exists(_installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.ppt") Then
            Else
                MsgBox("Please open PowerPoint and save a file called Blank_Presentation.ppt in your " & _installedDrive & "\tph_" & _userFormat & "folder.")
                System.Diagnostics.Process.Start("Powerpnt.exe")
                Exit Sub
            End If

            Dim BlankPresentation As String = _installedDrive & "/tph_" & _userFormat & "/Blank_Presentation.ppt"
            Dim pptApplication As New PowerPoint.Application()
            Dim multiPresentation As PowerPoint.Presentation = pptApplication.Presentations.Open(BlankPresentation, MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
            Dim lastNumber As String = _songNumber
            Dim last As Integer = 0
            Dim i As Integer
            j = selectedSongs.Items.Count - 1
            _numSongs = j + 1
            For i = 0 To j
                selectedSongs.SelectedIndex = i
                Dim t As String = selectedSongs.SelectedItem.ToString
                _songTitle = t
                Call getSongNumber()

                Dim directory As String = t.Substring(0, 1)

                If _userFormat = "16x9" Then
                    myPath = _installedDrive & "/tph_" & _userFormat & "/" & directory & "/" & t & "_" & _userFormat & ".ppt"
                Else
                    myPath = _installedDrive & "/tph_" & _userFormat & "/" & directory & "/" & t & ".ppt"
                End If

                pptApplication.Visible = MsoTriState.msoTrue
                pptApplication.WindowState = PowerPoint.PpWindowState.ppWindowMaximized
                ' last does the same job as in cmdMarked_Click: after the clamp it equals the
                ' current slide count.
                last = last + multiPresentation.Slides.Count
                If last > (multiPresentation.Slides.Count) Then last = multiPresentation.Slides.Count
                ' A song whose file is missing is reported and gets no labels.
                If Not System.IO.File.Exists(myPath) Then
                    MsgBox(t & " not found in your song files or cannot be opened.  You may need to install your PowerPoint slides on your local hard drive.", , "Song Not Found")
                    Continue For
                End If
                On Error Resume Next
                For v = _songVerses To 1 Step -1
                    ' Only the top verse is set True. v = 1 is forced True on the next line and
                    ' every other verse is cleared. For a 4-verse song with 2 slides per verse,
                    ' slides 7-8 are inserted first and then slides 1-2 ahead of them, giving
                    ' 1,2,7,8. A one-verse song inserts just slides 1 to _slidesPerVerse.
                    If v = _songVerses Then _vs(v) = True Else _vs(v) = False
                    If v = 1 Then _vs(v) = True



                    ' Verse ranges are computed as in cmdMarked_Click, so the same fixed
                    ' slides-per-verse layout is assumed.
                    If _vs(v) Then multiPresentation.Slides.InsertFromFile(myPath, last, _slidesPerVerse * (v - 1) + 1, _slidesPerVerse * v)

                Next
                sld = last + 1

                If lastNumber <> _songNumber Then
                    lastNumber = _songNumber
                End If
                If Len(_songNumber) > 4 Then multiPresentation.Slides(sld - 1).Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft, 485, 60, 40).TextFrame.TextRange.Text = "Next: " & _songNumber
                If Len(_songNumber) <= 4 Then multiPresentation.Slides(sld - 1).Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _nextSongNumberLeft, 485, 60, 40).TextFrame.TextRange.Text = "Next Song: " & _songNumber

                With multiPresentation.Slides(sld - 1)
                    Dim countShapes = .Shapes.Count
                    With multiPresentation.Slides(sld - 1).Shapes(countShapes)
                        With .TextFrame2.TextRange.Font
                            .Size = _nextSongNumberFont
                        End With
                    End With
                End With


                With multiPresentation.Slides(sld)
                    .Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft, 15, 60, 40).TextFrame.TextRange.Text = _songNumber
                    If _useCCLi Then .Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, 400, 483, 100, 30).TextFrame.TextRange.Text = My.Settings.ccli

                    If _key And Len(_songNumber) <= 4 Then .Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200, 15, 60, 40).TextFrame.TextRange.Text = " " & _songKey & "/" & _startNote
                    If Not _key And Len(_songNumber) <= 4 Then .Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _songNumberLeft - 200, 15, 60, 40).TextFrame.TextRange.Text = " "


                End With


                Dim cntShapes = multiPresentation.Slides(sld).Shapes.Count
                ' The blank label stands last and keeps its size, so cntShapes is the label before it.
                If Not _key And Len(_songNumber) <= 4 Then cntShapes = cntShapes - 1

                If _key = True And Len(_songNumber) <= 4 Then
                    With multiPresentation.Slides(sld).Shapes(cntShapes)
                        With .TextFrame2.TextRange.Font
                            .Size = _songNumberFont - 5
                        End With
                    End With
                    If _useCCLi = True Then
                        With multiPresentation.Slides(sld).Shapes(cntShapes - 1)
                            With .TextFrame2.TextRange.Font
                                .Size = 18
                            End With
                        End With
                        With multiPresentation.Slides(sld).Shapes(cntShapes - 2)
                            With .TextFrame2.TextRange.Font
                                .Size = _songNumberFont
                            End With
                        End With
                    Else
                        With multiPresentation.Slides(sld).Shapes(cntShapes - 1)
                            With .TextFrame2.TextRange.Font
                                .Size = _songNumberFont
                            End With
                        End With
                    End If

                ElseIf _useCCLi = True Then
                    With multiPresentation.Slides(sld).Shapes(cntShapes)
                        With .TextFrame2.TextRange.Font
                            .Size = 18
                        End With
                    End With
                    With multiPresentation.Slides(sld).Shapes(cntShapes - 1)
                        With .TextFrame2.TextRange.Font
                            .Size = _songNumberFont
                        End With
                    End With
                Else
                    With multiPresentation.Slides(sld).Shapes(cntShapes)
                        With .TextFrame2.TextRange.Font
                            .Size = _songNumberFont
                        End With
                    End With
                End If


                Dim shpe As PowerPoint.Shape
                shpe = multiPresentation.Slides(last).Shapes.AddShape(_userShape, _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
                shpe.Fill.ForeColor.RGB = _userFillColor
                shpe.Line.ForeColor.RGB = _userLineColor

            Next
            '=========================================================================================

            w = w + multiPresentation.Slides.Count
            Dim shp As PowerPoint.Shape
            shp = multiPresentation.Slides(w).Shapes.AddShape(_userShape, _shapeLeft, _shapeTop, _shapeWidth, _shapeHeight)
            shp.Fill.ForeColor.RGB = _userFillColor
            shp.Line.ForeColor.RGB = _userLineColor
            '====================================================================================
            multiPresentation.Slides(1).Delete()
            Call makeTempFolder()
            ' Both builders save to this same file name, so whichever ran last determines its
            ' contents.
            multiPresentation.SaveAs("C:\Program Files (x86)\PHSF\Temp\" & "CurPresMarked.ppt")
        End If
    End Sub
    ''' <summary>
    ''' Stores _numberPrompt in the single userSettings row with ID 1, then syncs the On/Off menu
    ''' checks to it.
    ''' </summary>
    Sub updatePrompt()
        Try
            Dim zUpdate As String = "UPDATE userSettings SET numberPrompt = ?" & _
                " WHERE ID = " & 1
            SQLConn.Open()
            SQLCMD = New OleDbCommand(zUpdate, SQLConn)
            ' A Nothing prompt is sent as an empty string, so the parameter never carries a null.
            SQLCMD.Parameters.AddWithValue("@numberPrompt", If(_numberPrompt, ""))
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
        Catch ex As Exception
            MsgBox("Updating VERSES " & ex.Message, MsgBoxStyle.OkOnly, "Update VERSE Information")
            SQLConn.Close()
        Finally
        End Try
        ' Only "0" and "1" change the menu checks. Any other value leaves both items as they were.
        If _numberPrompt = "0" Then
            OffToolStripMenuItem1.Checked = True
            OnToolStripMenuItem1.Checked = False
        End If
        If _numberPrompt = "1" Then
            OffToolStripMenuItem1.Checked = False
            OnToolStripMenuItem1.Checked = True
        End If
    End Sub
End Class
