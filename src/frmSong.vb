' Adds or edits one row of the songs table through the shared OleDb connection and command
' (SQLConn, SQLCMD), and previews the song's key slides from JPEG files. On load the form reads
' the row whose songTitle equals _newSong, fills the boxes and keeps songID in _selSongID, which
' cmdUpdate puts in its WHERE clause; cmdAdd inserts a new row instead.
' My.Settings.multiSlidePreview picks the preview mode: one Key.jpg loaded by path, or numbered
' Temp\KeyN.jpg files paged by goBack and goFWD using _totalSlideCount and _totalSlides, with the
' open stream held in _myFileStream until the image is replaced. getFirstLine opens the song's
' PowerPoint file to fill the first-line box, and cmdCancel releases the image, resets shared
' flags and closes the form. Option Compare Text makes every = and <> on strings here ignore case,
' so "NONE" matches "none".
Option Compare Text
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Public Class frmSong

#Region "Declarations"
    ''' <summary>
    ''' Read once when the form is created, so changing the setting while the form is open doesn't
    ''' change what the mouse wheel does.
    ''' </summary>
    Dim _Preview As Boolean = My.Settings.multiSlidePreview
#End Region
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        ' Undoes any stretch toggled by PBKey_Click, so the next opening starts at normal size.
        PBKey.SizeMode = PictureBoxSizeMode.Normal
        If My.Settings.multiSlidePreview = False Then
            PBKey.Visible = True
            ' Bitmap.FromFile keeps Key.jpg locked until the image is disposed, so disposal must
            ' come before the delete below. If the file is missing nothing is disposed, and
            ' FileInfo.Delete on a missing file does not throw.
            If File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") = True Then
                PBKey.Image.Dispose()
            End If
            PBKey.Visible = False
            Dim ff As New System.IO.FileInfo("C:\Program Files (x86)\PHSF\Key.jpg")
            ff.Delete()
        Else
            Try
                ' The image is disposed and its stream closed before the reference is dropped; any
                ' error here is swallowed so closing still proceeds.
                PBKey.Image.Dispose()
                PBKey.Image = Nothing
                PBKey.Visible = False
                If _myFileStream IsNot Nothing Then _myFileStream.Close()
                _myFileStream = Nothing
            Catch ex As Exception
            End Try
        End If
        ' These shared flags steer Load and makeFocus on the next opening, so they are cleared
        ' here whether or not anything was saved.
        _chgFirstLine = False
        _chgSongNumber = False
        _songEdit = False
        ' Runs only after PBKey and _myFileStream have released the preview images.
        deleteMyFiles()
        killPP()
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click

        Dim _noVerses As Integer
        Dim _noSlides As Integer

        Dim useCCLi As Boolean

        Dim _theTitle As String
        _theTitle = txtTitle.Text
        useCCLi = chkCCLi.CheckState
        ' Apostrophes are removed from the title before it is stored and shown in the success
        ' message; "God's Love" is saved as "Gods Love".
        _theTitle = Replace(_theTitle, "'", "")
        ' Defaults are written back into the boxes, so the form shows what was stored. "none" is
        ' also the value LinkLabel1_MouseDown treats as having no link.
        If txtNumber.Text = "" Then
            txtNumber.Text = "0"
        End If
        If txtLink.Text = "" Then
            txtLink.Text = "none"
        End If
        ' OleDb binds ? placeholders by position, not by name, so the Add calls below must follow
        ' this column order. Active, verse1 to verse9 and verse10 are literals (1, and 0 for
        ' verse10), and the title is bound twice, filling both songTitle and firstLine.
        Dim _stringSQL As String = "INSERT INTO songs (songNumber, songTitle, firstLine, Active, numberSlides, numberVerses, verse1,verse2,verse3,verse4,verse5,verse6,verse7,verse8,verse9,verse10,songkey,startNote,useCCLI,link)VALUES (?,?,?,1,?,?,1,1,1,1,1,1,1,1,1,0,?,?,?,?)"

        Try
            ' Both counts must be whole numbers; an empty or other box is reported below.
            _noVerses = txtVerses.Text
            _noSlides = txtSlides.Text
            ' The connection is opened here and closed on both the success and the failure path.
            SQLConn.Open()
            SQLCMD = New OleDbCommand(_stringSQL, SQLConn)
            With SQLCMD.Parameters
                .Add("@songNumber", OleDbType.VarChar).Value = txtNumber.Text
                .Add("@title", OleDbType.VarChar).Value = _theTitle
                .Add("@title2", OleDbType.VarChar).Value = _theTitle
                .Add("@noSlides", OleDbType.Integer).Value = _noSlides
                .Add("@noVerses", OleDbType.Integer).Value = _noVerses
                .Add("@songKey", OleDbType.VarChar).Value = txtKey.Text
                .Add("@startNote", OleDbType.VarChar).Value = txtNote.Text
                ' CheckState converts to True for both Checked (1) and Indeterminate (2), and to
                ' False only for Unchecked (0).
                .Add("@useCCLI", OleDbType.Boolean).Value = useCCLi
                .Add("@link", OleDbType.VarChar).Value = txtLink.Text
            End With

            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()

        Catch ex As Exception
            ' Exit Sub skips the success message, so the user sees only the error.
            MsgBox("Adding song to Database " + ex.Message)
            SQLConn.Close()
            Exit Sub
        Finally
        End Try

        MsgBox(_theTitle & " added to your database", , "Successful Song Entry")
        _stringSQL = Nothing
        _theTitle = Nothing
        _noSlides = 0
        _noVerses = 0

    End Sub

    Private Sub frmSong_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' _newSong carries the chosen title in from the caller; it is also the key of the lookup
        ' below.
        txtTitle.Text = _newSong
        lblMessage.Text = ""
        chkClose.Checked = My.Settings.chkCloseOnUpdate

        ' Cleared again by cmdCancel when the form closes.
        _songEdit = True

        Try
            ' Closing first lets Open succeed even if another handler left the shared connection
            ' open; closing a closed connection is allowed.
            SQLConn.Close()

            ' Matches by title. If several rows share a title, only the first one read is used.
            Dim _stringSQL As String = "SELECT songID, numberSlides, numberVerses, firstLine, songKey, startNote, songNumber, useCCLI, link FROM songs WHERE songTitle = ?"
            SQLCMD = New OleDb.OleDbCommand(_stringSQL, SQLConn)
            SQLCMD.Parameters.Add("@songTitle", OleDbType.VarChar).Value = _newSong
            SQLConn.Open()
            Dim _reader As OleDbDataReader
            _reader = SQLCMD.ExecuteReader

            ' Read's result is not checked. When no row matches, such as a title not yet in the
            ' table, Item throws, the Catch closes the connection, the boxes keep their current
            ' text and _selSongID keeps its earlier value.
            _reader.Read()

            _selSongID = _reader.Item("songID")

            ' Column 1 is numberSlides, read here by position and below by name.
            If Not IsDBNull(_reader(1)) = True Then
                txtSlides.Text = _reader.Item("numberSlides")
            End If
            If Not IsDBNull(_reader.Item("numberVerses")) Then
                txtVerses.Text = _reader.Item("numberVerses")
            End If
            If Not IsDBNull(_reader.Item("firstLine")) Then
                txtFirst.Text = _reader.Item("firstLine")
            End If
            If Not IsDBNull(_reader.Item("songKey")) Then
                txtKey.Text = _reader.Item("songKey")
            End If
            If Not IsDBNull(_reader.Item("startNote")) Then
                txtNote.Text = _reader.Item("startNote")
            End If
            If Not IsDBNull(_reader.Item("songNumber")) Then
                txtNumber.Text = _reader.Item("songNumber")
            End If

            If Not IsDBNull(_reader.Item("link")) Then
                txtLink.Text = _reader.Item("link")
            End If
            ' A NULL link leaves txtLink as it was, so the label shows whatever the box already
            ' held.
            LinkLabel1.Text = txtLink.Text

            If _reader.Item("useCCLI") = True Then
                chkCCLi.Checked = True
            Else
                chkCCLi.Checked = False
            End If

            SQLConn.Close()

        Catch
            SQLConn.Close()
        Finally
            SQLConn.Close()
        End Try
        ' A new song can only be added, and its title can be typed; an existing song can only be
        ' updated, and its title is locked because Update never writes it.
        If _addingNewSong = True Then
            Me.cmdAdd.Enabled = True
            Me.cmdUpdate.Enabled = False
            Me.txtTitle.Enabled = True
            ' LinkLabel1_MouseDown treats a right click on this text as a request to edit the
            ' link.
            Me.LinkLabel1.Text = "Right Click To Add Link"
        Else
            Me.cmdAdd.Enabled = False
            Me.txtTitle.Enabled = False
        End If

        ' Only when _sameSong is False, in multi-slide mode, does showKey2 run before the slides
        ' are loaded; when True, the Temp key images already on disk are reused. In single-image
        ' mode showKey runs in both cases.
        If _sameSong = False Then
            If My.Settings.multiSlidePreview = False Then
                showKey()
                If File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") = True Then
                    ' FromFile holds Key.jpg locked until cmdCancel disposes the image.
                    PBKey.Image = System.Drawing.Bitmap.FromFile("C:\Program Files (x86)\PHSF\Key.jpg")
                    PBKey.Visible = True
                End If
                SlideBox.Visible = False
                sldLabel.Visible = False
            Else
                showKey2()
                ' loadSlides2 closes its streams, so Key1 is opened again here with a stream that
                ' stays open for goBack and goFWD to close.
                loadSlides2()
                If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key1.jpg") = True Then
                    ' Bitmap.FromStream needs the stream open while the image is shown, so it is
                    ' closed where the image is disposed (goBack, goFWD, cmdCancel).
                    _myFileStream = New FileStream("C:\Program Files (x86)\PHSF\Temp\Key1.jpg", FileMode.Open, FileAccess.Read)
                    PBKey.Image = System.Drawing.Bitmap.FromStream(_myFileStream)
                    PBKey.Visible = True
                    SlideBox.Visible = True
                    sldLabel.Visible = True
                End If
            End If


        ElseIf _sameSong = True Then
            If My.Settings.multiSlidePreview = False Then
                showKey()
                If File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") = True Then
                    PBKey.Image = System.Drawing.Bitmap.FromFile("C:\Program Files (x86)\PHSF\Key.jpg")
                    PBKey.Visible = True
                End If
                SlideBox.Visible = False
                sldLabel.Visible = False
            Else
                loadSlides2()
                If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key1.jpg") = True Then
                    _myFileStream = New FileStream("C:\Program Files (x86)\PHSF\Temp\Key1.jpg", FileMode.Open, FileAccess.Read)
                    PBKey.Image = System.Drawing.Bitmap.FromStream(_myFileStream)
                    PBKey.Visible = True
                    SlideBox.Visible = True
                End If
                PBKey.Visible = True
                SlideBox.Visible = True
                sldLabel.Visible = True

            End If
        End If

        ' In first-line mode the first-line box takes the shared slot and the link controls are
        ' hidden; otherwise the slot shows the link label, captioned "Link".
        If _chgFirstLine = True Then
            Me.Label1.Visible = True
            Me.Label1.Text = "First Line"
            Me.txtFirst.Visible = True
            Me.LinkLabel1.Visible = False
            Me.txtLink.Visible = False
        End If
        If _chgFirstLine = False Then
            If Me.LinkLabel1.Text <> "" Then
                Me.txtFirst.Visible = False
                Me.txtLink.Visible = False
                Me.LinkLabel1.Visible = True
                Me.Label1.Text = "Link"
                Me.AddLinkToolStripMenuItem.Visible = True
            End If
        End If

        Me.Activate()

    End Sub
    Private Sub loadSlides2()
        Try
            ' With _totalSlides at 0 the loop does not run. Each pass replaces the previous image,
            ' and any exception ends the loop silently.
            For count As Integer = 1 To _totalSlides
                If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" & count.ToString & ".jpg") = True Then
                    _myFileStream = New FileStream("C:\Program Files (x86)\PHSF\Temp\Key" & count.ToString & ".jpg", FileMode.Open, FileAccess.Read)
                    PBKey.Image = System.Drawing.Bitmap.FromStream(_myFileStream)
                    _myFileStream.Close()
                    PBKey.Visible = True
                    SlideBox.Visible = True

                End If
            Next
        Catch
        End Try
        ' Key1 is loaded last, so the preview opens on slide 1 whatever the loop left.
        If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key1.jpg") = True Then
            _myFileStream = New FileStream("C:\Program Files (x86)\PHSF\Temp\Key1.jpg", FileMode.Open, FileAccess.Read)
            PBKey.Image = System.Drawing.Bitmap.FromStream(_myFileStream)
            _myFileStream.Close()
            PBKey.Visible = True
            SlideBox.Visible = True
        End If
        PBKey.Visible = True
        ' Clears the shared title once the slides are loaded.
        _songTitle = Nothing
        SlideBox.Visible = True
    End Sub

    Private Sub cmdUpdate_Click(sender As System.Object, e As System.EventArgs) Handles cmdUpdate.Click

        Dim _noSlides As Integer
        Dim _noVerses As Integer
        Dim useCCLi As Boolean
        useCCLi = chkCCLi.CheckState

        If txtLink.Text = "" Then
            txtLink.Text = "none"
        End If

        ' Closed first so the Open below cannot fail on a connection left open elsewhere.
        SQLConn.Close()

        Try
            ' Same rule as Add: both boxes must hold whole numbers.
            _noSlides = txtSlides.Text
            _noVerses = txtVerses.Text
            SQLConn.Open()

            ' songID comes from _selSongID, set in Load, and is joined into the text; the rest
            ' bind by position, so the Add order below must match the SET order.
            SQLCMD = New OleDbCommand("UPDATE songs SET numberSlides=?, numberVerses=?, firstLine=?, songKey=?, startNote=?, songNumber=?, useCCLI=?, link=? WHERE songID = " & _selSongID, SQLConn)

            With SQLCMD.Parameters
                .Add("@numberSlides", OleDbType.Integer).Value = _noSlides
                .Add("@numberVerses", OleDbType.Integer).Value = _noVerses
                .Add("@firstLine", OleDbType.VarChar).Value = txtFirst.Text
                .Add("@songKey", OleDbType.VarChar).Value = txtKey.Text
                .Add("@startNote", OleDbType.VarChar).Value = txtNote.Text
                .Add("@songNumber", OleDbType.VarChar).Value = txtNumber.Text
                .Add("@useCCLI", OleDbType.Boolean).Value = useCCLi
                .Add("@link", OleDbType.VarChar).Value = txtLink.Text
            End With


            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
            ' Shown only when the update ran without an exception.
            lblMessage.Text = "Update Complete"
        Catch ex As Exception
            lblMessage.Text = "Error Updating Song Number"
            SQLConn.Close()
            ' The form stays open on a failure, so the message is seen and the edits kept.
            Exit Sub
        Finally
            ' Finally also runs after the Exit Sub in the Catch; the repeated Close calls on a
            ' closed connection are allowed.
            SQLConn.Close()
        End Try

        _songTitle = Nothing
        _songNumber = Nothing
        ' PerformClick runs the full cmdCancel cleanup: it releases the image, resets the flags
        ' and closes the form.
        If chkClose.Checked = True Then
            cmdCancel.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Called from Shown because a control can take focus only once the form is visible. If several
    ''' flags are set, the last Focus call wins: song number, then verses, then first line.
    ''' </summary>
    Private Sub makeFocus()
        If _chgFirstLine = True Then
            txtFirst.Focus()
        End If
        If _chgNumberVerses = True Then
            txtVerses.Focus()
        End If
        If _chgSongNumber = True Then
            txtNumber.Focus()
        End If
        If _addingNewSong = True Then
            cmdAdd.Enabled = True
            cmdUpdate.Enabled = False
            txtTitle.Enabled = True
        Else
            cmdAdd.Enabled = False
            txtTitle.Enabled = False
        End If
        ' Only these two flags are cleared here; _chgFirstLine and _chgSongNumber are cleared by
        ' cmdCancel.
        _chgNumSlides = False
        _chgNumberVerses = False
    End Sub

    Private Sub frmSong_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        makeFocus()

    End Sub
    Private Sub chkClose_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkClose.CheckedChanged
        ' The setting is saved on every change, so it carries over to later runs. Load sets
        ' Checked from the same setting, which can fire this handler and save the same value
        ' again.
        If chkClose.Checked = True Then
            My.Settings.chkCloseOnUpdate = True
            My.Settings.Save()
        End If
        If chkClose.Checked = False Then
            My.Settings.chkCloseOnUpdate = False
            My.Settings.Save()
        End If
    End Sub

    Private Sub txtNote_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNote.TextChanged

    End Sub

    Private Sub PBKey_Click(sender As System.Object, e As System.EventArgs) Handles PBKey.Click
        ' Each click toggles between actual size and fitting the picture box.
        If PBKey.SizeMode = PictureBoxSizeMode.Normal Then
            PBKey.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            PBKey.SizeMode = PictureBoxSizeMode.Normal
        End If
    End Sub
    Sub getFirstLine()
        Dim title As String = ""
        Dim firstChar As String = ""
        Dim lyrics As String = ""
        title = Me.txtTitle.Text
        ' Needs a non-empty title; Substring(0, 1) throws on an empty one.
        firstChar = title.Substring(0, 1)

        ' The path is drive, format folder, first letter, then file, with "_16x9" added only for
        ' that format; "Amazing Grace" in 16x9 gives _installedDrive/tph_16x9/A/Amazing
        ' Grace_16x9.ppt.
        If _userFormat = "16x9" Then
            _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & firstChar & "/" & title & "_" & _userFormat & ".ppt" 'title plus format
        Else
            _selThemeSong = _installedDrive & "/tph_" & _userFormat & "/" & firstChar & "/" & title & ".ppt"
        End If

        lyrics = ""

        ' Each call starts its own PowerPoint instance, shown minimized below. The file is opened
        ' with ReadOnly and Untitled off and WithWindow on.
        Dim objApp As New Microsoft.Office.Interop.PowerPoint.Application
        Dim objPres As Microsoft.Office.Interop.PowerPoint.Presentation
        If System.IO.File.Exists(_selThemeSong) Then
            objPres = objApp.Presentations.Open(_selThemeSong, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue)
        End If
        objApp.Visible = Microsoft.Office.Core.MsoTriState.msoTrue
        objApp.WindowState = PowerPoint.PpWindowState.ppWindowMinimized
        ' The path is no longer needed, and _selThemeSong is reused to hold the plain title.
        _selThemeSong = txtTitle.Text 'Song title
        lyrics = ""

        Try
            'loop through the Silds collection.
            Dim objSlide As PowerPoint.Slide
            ' Reads ActivePresentation, not objPres. If nothing was opened, this throws and the
            ' Catch leaves lyrics empty.
            For Each objSlide In objApp.ActivePresentation.Slides
                'loop through the Shapes collection.
                Dim objShape As Microsoft.Office.Interop.PowerPoint.Shape
                For Each objShape In objSlide.Shapes

                    If objShape.HasTextFrame Then
                        If objShape.TextFrame.HasText Then

                            If InStr(objShape.TextFrame.TextRange.Text, "SollaLin.com", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "Words and Music by", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "Words & Music by", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "Words by", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "Words:", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "c - " & title, CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "C - " & title, CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "copyright", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "Copyright", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "1 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "2 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "3 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "4 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "5 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "6 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "7 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "8 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "9 - ", CompareMethod.Text) = 0 AndAlso
                                InStr(objShape.TextFrame.TextRange.Text, "10 - ", CompareMethod.Text) = 0 Then
                                lyrics = lyrics & vbCrLf & objShape.TextFrame.TextRange.Text
                            End If
                        End If
                    End If
                Next
            Next
        Catch

        End Try
        ' Strips leftover title headings and verse numbers anywhere in the text; vbCrLf & "1.
        ' Amazing grace" becomes vbCrLf & " Amazing grace".
        lyrics = Replace(lyrics, "c - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "1 - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "2 - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "3 - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "4 - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "5 - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "6 - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "7 - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "1.", "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "2.", "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "3.", "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "4.", "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "5.", "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "6.", "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "7.", "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "C - " & title, "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "'", "", Compare:=CompareMethod.Text)
        lyrics = Replace(lyrics, "''", "", Compare:=CompareMethod.Text)

        ' Empty lyrics leave the box unchanged. Otherwise the box gets at most 40 characters, and
        ' the leading CRLF counts among them: a 100-character text keeps its first 40.
        If Len(lyrics) > 0 Then
            If Len(lyrics) < 40 Then
                txtFirst.Text = lyrics.Substring(0, Len(lyrics))
            Else
                txtFirst.Text = lyrics.Substring(0, 40)
            End If
        End If
        Try
            ' objPres is Nothing when the file wasn't found, so Close throws and the message box
            ' reports that no first line is available.
            objPres.Close()
        Catch
            MsgBox("No first line data available!", MsgBoxStyle.Information, "Song Solution")
        End Try

        lyrics = ""
    End Sub
    Private Sub GetFirstLineToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles GetFirstLineToolStripMenuItem1.Click
        getFirstLine()
    End Sub

    Private Sub cmdBack_Click(sender As System.Object, e As System.EventArgs) Handles cmdBack.Click

        goBack()

    End Sub
    ''' <summary>
    ''' Steps back one slide, wrapping from 1 to _totalSlides; with 5 slides, 1 goes to 5. A count
    ''' still 0, before any paging, stands for slide 1 and wraps too.
    ''' </summary>
    Private Sub goBack()
        ' The image is released only when the current slide's file exists; its stream is closed
        ' here because FromStream kept it open.
        If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" & _totalSlideCount.ToString & ".jpg") Then
            PBKey.Image.Dispose()
            If _myFileStream IsNot Nothing Then _myFileStream.Close()
        End If

        ' With 5 slides, 3 goes to 2 and 1 wraps to 5.
        _totalSlideCount = _totalSlideCount - 1
        If _totalSlideCount < 1 Then
            _totalSlideCount = _totalSlides
        End If

        If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" & _totalSlideCount.ToString & ".jpg") = True Then
            _myFileStream = New FileStream("C:\Program Files (x86)\PHSF\Temp\Key" & _totalSlideCount.ToString & ".jpg", FileMode.Open, FileAccess.Read)
            PBKey.Image = System.Drawing.Bitmap.FromStream(_myFileStream)
            PBKey.Visible = True
            SlideBox.Visible = True
        End If
        ' The label text also feeds goFWD's "First Slide" check.
        sldLabel.Text = "Slide " & _totalSlideCount.ToString

    End Sub

    Private Sub cmdFwd_Click(sender As System.Object, e As System.EventArgs) Handles cmdFwd.Click
        goFWD()
    End Sub
    Private Sub goFWD()
        ' "First Slide" and a count of 0 both count as slide 1, so the first press moves to slide
        ' 2. With 5 slides, 5 wraps to 1.
        If sldLabel.Text = "First Slide" Then
            _totalSlideCount = 1
        End If
        If _totalSlideCount = 0 Then
            _totalSlideCount = 1
        End If
        If _totalSlideCount = _totalSlides Then
            _totalSlideCount = 1
        Else
            _totalSlideCount = _totalSlideCount + 1
        End If
        ' The new slide's file is checked before the current image is released; if it is missing,
        ' the current slide stays shown while the label moves on.
        If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" & _totalSlideCount.ToString & ".jpg") Then
            PBKey.Image.Dispose()
            If _myFileStream IsNot Nothing Then _myFileStream.Close()
        End If

        If File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" & _totalSlideCount.ToString & ".jpg") = True Then
            _myFileStream = New FileStream("C:\Program Files (x86)\PHSF\Temp\Key" & _totalSlideCount.ToString & ".jpg", FileMode.Open, FileAccess.Read)
            PBKey.Image = System.Drawing.Bitmap.FromStream(_myFileStream)
            PBKey.Visible = True
            SlideBox.Visible = True
        End If
        sldLabel.Text = "Slide " & _totalSlideCount.ToString
    End Sub

    Private Sub cmdProject_Click(sender As System.Object, e As System.EventArgs) Handles cmdProject.Click
        ' Height 550 marks the large layout, and this click toggles between the compact 638x286
        ' form with a small preview on the right and the 750x550 form with the preview filling it.
        If Me.Height = 550 Then
            Me.Width = 638
            Me.Height = 286
            PBKey.Height = 220
            PBKey.Width = 217
            PBKey.Left = 398
            PBKey.Top = 2
            CenterToScreen()
        Else
            Me.Height = 550
            Me.Width = 750
            PBKey.Height = 450
            PBKey.Width = 650
            PBKey.Left = 0
            PBKey.Top = 0
            CenterToScreen()
        End If
    End Sub

    Private Sub frmSong_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel

        ' A positive Delta (scrolling up, usually 120) steps back; zero or negative steps forward.
        If _Preview = True Then
            If e.Delta > 1 Then
                goBack()
            Else
                goFWD()
            End If
        End If
    End Sub

    Private Sub frmSong_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Heights above 290 mean the large layout, so the arrow and space keys page only there.
        ' Escape returns to the compact layout in either size.
        If Me.Height > 290 Then
            If e.KeyCode = Keys.Right Then
                goFWD()
            End If
            If e.KeyCode = Keys.Left Then
                goBack()
            End If
            If e.KeyCode = Keys.Space Then
                goFWD()
            End If
            If e.KeyCode = Keys.Up Then
                goFWD()
            End If
            If e.KeyCode = Keys.Down Then
                goBack()
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Width = 638
            Me.Height = 286
            PBKey.Height = 220
            PBKey.Width = 217
            PBKey.Left = 398
            PBKey.Top = 2
            LinkLabel1.Visible = True
            CenterToScreen()
        End If
    End Sub

    Private Sub SlideShowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SlideShowToolStripMenuItem.Click
        showSlides()

    End Sub
    Private Sub txtNote_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNote.KeyUp
        Dim TextPosition As Integer
        Dim TextLength As Integer

        ' Setting Text moves the caret, so the selection is saved and restored. Only the first
        ' letter is upper-cased: "bB" becomes "Bb", and "f#" becomes "F#".
        TextPosition = txtNote.SelectionStart
        TextLength = txtNote.SelectionLength

        If txtNote.TextLength > 1 Then
            txtNote.Text = txtNote.Text.Substring(0, 1).ToUpper & txtNote.Text.Substring(1).ToLower
        ElseIf txtNote.TextLength = 1 Then
            txtNote.Text = txtNote.Text.ToUpper
        End If
        txtNote.SelectionStart = TextPosition
        txtNote.SelectionLength = TextLength
    End Sub

    Private Sub txtKey_LostFocus(sender As Object, e As System.EventArgs) Handles txtKey.LostFocus

        ' Same casing rule as txtNote, applied once when focus leaves the box.
        If txtKey.TextLength > 1 Then
            txtKey.Text = txtKey.Text.Substring(0, 1).ToUpper & txtKey.Text.Substring(1).ToLower
        ElseIf txtKey.TextLength = 1 Then
            txtKey.Text = txtKey.Text.ToUpper
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as cmdProject, but the link label is hidden in both layouts.
    ''' </summary>
    Private Sub showSlides()
        If Me.Height = 550 Then


            Me.Width = 638
            Me.Height = 286
            PBKey.Height = 220
            PBKey.Width = 217
            PBKey.Left = 398
            PBKey.Top = 2
            LinkLabel1.Visible = False
            CenterToScreen()
        Else
            Me.Height = 550
            Me.Width = 750
            PBKey.Height = 450
            PBKey.Width = 650
            PBKey.Left = 0
            PBKey.Top = 0
            LinkLabel1.Visible = False
            CenterToScreen()
        End If
    End Sub
    Private Sub LinkLabel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LinkLabel1.MouseDown
        ' With the "none" link any button opens the editor. The box's text is selected and Ctrl+V
        ' is sent, so the clipboard replaces "none".
        If LinkLabel1.Text = "none" Then
            LinkLabel1.Visible = False
            txtLink.Visible = True
            lblLink.Visible = True
            cmdBrowse.Visible = True
            Label5.Visible = True
            txtLink.Focus()
            txtLink.SelectAll()
            SendKeys.Send("^V")
        Else
            If e.Button = MouseButtons.Right Then
                LinkLabel1.Visible = False
                txtLink.Visible = True
                lblLink.Visible = True
                cmdBrowse.Visible = True
                Label5.Visible = True
                txtLink.Focus()
                txtLink.SelectAll()
            Else
                Dim link As String = LinkLabel1.Text
                Try
                    ' Process.Start hands the text to the shell, so a file path or a web address
                    ' opens in its default program; it then switches layout through showSlides.
                    ' Failures are ignored.
                    System.Diagnostics.Process.Start(link)
                    showSlides()
                    LinkLabel1.Visible = False
                    cmdBrowse.Visible = False
                Catch ex As Exception

                End Try
                link = Nothing
            End If

        End If
    End Sub

    Private Sub cmdBrowse_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "All files (*.*)|*.*"
        ' The dialog starts with the song title as the file name; Cancel leaves the link
        ' unchanged.
        dlgOpen.FileName = txtTitle.Text
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.Cancel Then

        Else
            txtLink.Text = dlgOpen.FileName
        End If
    End Sub

    Private Sub AddLinkToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddLinkToolStripMenuItem.Click
        LinkLabel1.Visible = False
        Label1.Visible = False
        txtLink.Visible = True
        lblLink.Visible = True
        cmdBrowse.Visible = True
        Label5.Visible = True
        txtLink.Focus()
        txtLink.SelectAll()
    End Sub

    Private Sub DarkMode2()
        Me.BackColor = Color.Black
        ' Only the form's direct controls are recolored; controls inside containers keep their
        ' colors. LinkLabel derives from Label, so the link gets the label colors.
        For Each ctrl As Control In Me.Controls

            If TypeOf ctrl Is MenuStrip Then
                ctrl.BackColor = Color.Black
                ctrl.ForeColor = Color.White
            End If
            If TypeOf ctrl Is Label Then
                ctrl.BackColor = Color.Black
                ctrl.ForeColor = Color.White
            End If
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = Color.DarkGray
                ctrl.ForeColor = Color.Black
            End If

            If TypeOf ctrl Is Button Then
                ctrl.BackColor = Color.Black
                ctrl.ForeColor = Color.White
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = Color.Black
                ctrl.ForeColor = Color.White
            End If
        Next

    End Sub

    Private Sub frmSong_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        ' Runs on each activation, so the dark colors are set again every time the form regains
        ' focus.
        If My.Settings.darkMode = True Then
            DarkMode2()
        End If
    End Sub


End Class
