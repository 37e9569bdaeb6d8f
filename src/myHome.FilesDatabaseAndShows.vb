' Builds the song folder tree, finds song files and compacts the database. It also steps through
' slide previews and keeps user choices in My.Settings. A song reaches getMyProjector in one of
' two ways: a list of titles in _projSongs with _projSaved False, or one chosen show file in
' _projectorSong with _projSaved True. The back, forward and close-preview handlers share
' _totalSlideCount, _totalSlides and _myFileStream, so each one must release the shown image
' before another handler loads or deletes a file. Menu handlers save each setting as soon as it
' changes.
Option Compare Text
Imports System.IO

Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when C:/tph_4x3 is missing, and then also builds the 16x9 tree, so an existing 4x3
    ''' root skips both trees. The Directory.Exists checks let a rerun pass over folders already
    ''' present. Declining the prompt creates nothing.
    ''' </summary>
    Public Sub buildMyFolders()
        If Directory.Exists("C:/tph_4x3") = False Then
            Dim buildFolders As Integer = MsgBox("Your computer does Not have the correct folders e.g  C:\tph_4x3 Or C:\tph_16x9!  Will you allow the program to build them?  These are needed for the program to function.", MsgBoxStyle.YesNo, "Song Solution Required Folders Missing")
            If buildFolders = MsgBoxResult.Yes Then
                Directory.CreateDirectory("C:/tph_4x3")
                Dim sFolder As String
                ' getSongToOpen picks the folder named by a title's first character, so titles
                ' must be filed in these letter folders, e.g. C:/tph_4x3/A.
                For Each c As Char In "ABCDEFGHIJKLMNOPRSTUVWYZ".ToCharArray
                    sFolder = c
                    If Directory.Exists("C:/tph_4x3/" & sFolder) = False Then Directory.CreateDirectory("C:/tph_4x3/" & sFolder)
                Next
                If Directory.Exists("C:/tph_4x3/Amen") = False Then Directory.CreateDirectory("C:/tph_4x3/Amen")
                If Directory.Exists("C:/tph_4x3/FullSong") = False Then Directory.CreateDirectory("C:/tph_4x3/FullSong")
                ' FullSong gets the same letter layout as the root folder.
                For Each c As Char In "ABCDEFGHIJKLMNOPRSTUVWYZ".ToCharArray
                    sFolder = c
                    If Directory.Exists("C:/tph_4x3/FullSong/" & sFolder) = False Then Directory.CreateDirectory("C:/tph_4x3/FullSong/" & sFolder)
                Next

                ' Unlike the 4x3 root, an existing 16x9 root is only reported, and the build still
                ' continues into it.
                If Directory.Exists("C:/tph_16x9") = False Then
                    Directory.CreateDirectory("C:/tph_16x9")
                Else
                    MsgBox("C:\tph_16x9 already exists!", MsgBoxStyle.OkOnly, "Folder Structure Exists")
                End If
                For Each c As Char In "ABCDEFGHIJKLMNOPRSTUVWYZ".ToCharArray
                    sFolder = c
                    If Directory.Exists("C:/tph_16x9/" & sFolder) = False Then Directory.CreateDirectory("C:/tph_16x9/" & sFolder)
                Next
                If Directory.Exists("C:/tph_16x9/Amen") = False Then Directory.CreateDirectory("C:/tph_16x9/Amen")
                If Directory.Exists("C:/tph_16x9/FullSong") = False Then Directory.CreateDirectory("C:/tph_16x9/FullSong")
                For Each c As Char In "ABCDEFGHIJKLMNOPRSTUVWYZ".ToCharArray
                    sFolder = c
                    If Directory.Exists("C:/tph_16x9/FullSong/" & sFolder) = False Then Directory.CreateDirectory("C:/tph_16x9/FullSong/" & sFolder)
                Next
                ' getSongToOpen puts _installedDrive before /tph_, so moved folders are found only
                ' if they keep this layout under that drive.
                MsgBox("Folders are available in C:\tph_4x3 And C:\tph_16x9 . " & _
                       "You may move these to a different drive but you MUST set the Installed Path under: " & vbCrLf & vbCrLf & _
                       "              File - Installed to" & vbCrLf & vbCrLf & _
                       "Please copy your song PowerPoint Files into these folders alphabetically." & vbCrLf & vbCrLf & _
                       "Also, open PowerPoint And save a BLANK PRESENTATION in each folder C:\tph_4x3 And C:\tph_16x9.  " & _
                       "Each should be in the appropriate format 4x3 Or 16x9 And saved as Blank_Presentation.ppt" & vbCrLf & vbCrLf & _
                       "See https//www.songsolution.example/faqs.htm", MsgBoxStyle.OkOnly, "PLEASE READ THIS MESSAGE")
            Else
                MsgBox("Action Cancelled", MsgBoxStyle.OkOnly, "Song Solution Necessary Files Unavailable - User Cancelled")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works out the song's file path from ComboBox1's selected title and stores it in _songToOpen.
    ''' The folder is the title's first character, and in 16x9 format the file name also gets a
    ''' _16x9 suffix. For example, "Amazing Grace" with drive "D:" and format 16x9 gives
    ''' D:/tph_16x9/A/Amazing Grace_16x9.ppt, then .pptx. An item must be selected, because
    ''' SelectedItem.ToString is called without a check.
    ''' </summary>
    Public Sub getSongToOpen()
        Dim targetS As String
        Dim songI As Integer
        Dim songLetter As String

        songI = ComboBox1.SelectedIndex
        targetS = ComboBox1.SelectedItem.ToString
        songLetter = targetS.Substring(0, 1)

        ' Option Compare Text makes this comparison ignore case, so "16X9" also takes this branch.
        If _userFormat = "16x9" Then
            targetS = _installedDrive & "/tph_" & _userFormat & "/" & songLetter & "/" & targetS & "_" & _userFormat
        Else
            targetS = _installedDrive & "/tph_" & _userFormat & "/" & songLetter & "/" & targetS
        End If

        ' Both candidate names share the same base path and differ only in the extension.
        Dim targetX = targetS & ".pptx"
        targetS = targetS & ".ppt"


        ' The .ppt file wins when both extensions exist. When neither exists, _songToOpen is
        ' emptied, so no song is handed over.
        If System.IO.File.Exists(targetS) = True Then
            _songToOpen = targetS
        ElseIf System.IO.File.Exists(targetX) = True Then
            _songToOpen = targetX
        Else
            _songToOpen = ""
            MsgBox(ComboBox1.SelectedItem.ToString & " Not found in your song files.", MsgBoxStyle.OkOnly, "Song Not Found")
        End If
    End Sub
    ''' <summary>
    ''' Closes the shared connection first so the database file is not held open during compaction
    ''' and renaming. Both branches take the same steps: deal with any old PHSF_Copy.accdb, compact
    ''' PHSF.accdb into Temp\PHSFCompacted.accdb, rename the original to a stamped backup, copy the
    ''' compacted file back as PHSF.accdb, then remove the temporary copy.
    ''' </summary>
    Private Sub CompactAndRepairDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompactAndRepairDatabaseToolStripMenuItem.Click
        SQLConn.Close()

        ' networkDB chooses between the fixed local install folder and the folder of the path
        ' stored in My.Settings.dataBase.
        If My.Settings.networkDB = False Then  'LOCAL DB update
            Dim sDateToday As String
            If Not Directory.Exists("C:\Program Files (x86)\PHSF\Temp") Then
                Directory.CreateDirectory("C:\Program Files (x86)\PHSF\Temp")
            End If
            Dim dateNow As Date = Now
            ' The stamp is Now.ToString with slashes, colons and spaces removed, so its form
            ' depends on the current culture; a time part of 9:05:07 AM adds 90507AM.
            sDateToday = Replace(dateNow.ToString, "/", "")
            sDateToday = Replace(sDateToday, ":", "")
            sDateToday = Replace(sDateToday, " ", "")
            Dim ans As Integer = MsgBox("This procedure attempts to repair your database by backing up your database as PHSF" & _
                                        sDateToday & ".accdb (today's date stamp) and PHSF_Copy.accdb then repairing the database.  " & _
                                        "You should rarely have to do this." & vbCrLf & vbCrLf & _
                                        "Is this what you want to do?", MsgBoxStyle.YesNo, "Compact & Repair Database?")
            If ans = MsgBoxResult.Yes Then
                ' An existing PHSF_Copy.accdb is either deleted or kept under a stamped name, so
                ' either way that name is free afterwards.
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\PHSF_Copy.accdb") = True Then
                    Dim deleteCopy As MsgBoxResult = MsgBox("A previous repair has created a PHSF_Copy.accdb  It should be safe to delete it. If not it will be renamed and saved.  Delete this file?", MsgBoxStyle.YesNo, "Song Solution Backup Databse Exists")
                    If deleteCopy = MsgBoxResult.Yes Then
                        System.IO.File.Delete("C:\Program Files (x86)\PHSF\PHSF_Copy.accdb")
                    Else
                        Rename("C:\Program Files (x86)\PHSF\PHSF_Copy.accdb", "C:\Program Files (x86)\PHSF\PHSF_Copy" & sDateToday & ".accdb")
                    End If
                End If
                Dim dbOLD As String = "C:\Program Files (x86)\PHSF\PHSF.accdb"
                Dim dbNEW As String = "C:\Program Files (x86)\PHSF\Temp\PHSFCompacted.accdb"
                Dim daoEngine As New Microsoft.Office.Interop.Access.Dao.DBEngine
                ' CompactDatabase writes to a new file instead of compacting in place, so the
                ' result goes to Temp first. The delete of PHSFCompacted.accdb further down keeps
                ' that target name free for the next run.
                daoEngine.CompactDatabase(dbOLD, dbNEW, , , ";pwd=YOUR_DB_PASSWORD")
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\PHSF.accdb") = True Then
                    ' The original is renamed, not deleted, so the database as it was before
                    ' compaction stays as PHSF<stamp>.accdb.
                    Rename("C:\Program Files (x86)\PHSF\PHSF.accdb", "C:\Program Files (x86)\PHSF\PHSF" & sDateToday & ".accdb")
                End If
                If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Temp\PHSFCompacted.accdb") = True Then
                    ' The rename above has already freed PHSF.accdb, so overwrite True only
                    ' matters if that rename was skipped.
                    System.IO.File.Copy("C:\Program Files (x86)\PHSF\Temp\PHSFCompacted.accdb", "C:\Program Files (x86)\PHSF\PHSF.accdb", True)
                    System.IO.File.Delete("C:\Program Files (x86)\PHSF\Temp\PHSFCompacted.accdb")
                End If
                ' Temp is removed only when empty: the Key*.jpg preview images that the slide
                ' buttons read from this same folder stay while a preview may still show them.
                If Directory.Exists("C:\Program Files (x86)\PHSF\Temp") AndAlso Directory.GetFileSystemEntries("C:\Program Files (x86)\PHSF\Temp").Length = 0 Then Directory.Delete("C:\Program Files (x86)\PHSF\Temp")
                MsgBox("Database Repair Complete", MsgBoxStyle.Information, "Song Solution Database Repaired")
            Else
                MsgBox("Action Canceled", MsgBoxStyle.OkOnly, "Song Solution")
            End If
            sDateToday = Nothing
        Else  'NETWORK DB update
            ' Closing an OleDb connection that is already closed does nothing, so this second
            ' Close is harmless.
            SQLConn.Close()
            ' nPath is the folder that holds the database, with its closing separator, so
            ' "\\Srv\Public\PHSF.accdb" gives "\\Srv\Public\".
            Dim nPath As String = My.Settings.dataBase.Substring(0, My.Settings.dataBase.LastIndexOfAny({"\"c, "/"c}) + 1)
            ' If dataBase holds no separator, LastIndexOfAny returns -1 and nPath is empty, so
            ' Temp and the database names resolve against the current directory.
            If Not Directory.Exists(nPath & "Temp") Then
                Directory.CreateDirectory(nPath & "Temp")
            End If
            Dim dateNow As Date = Now
            Dim sDateToday As String
            sDateToday = Replace(dateNow.ToString, "/", "")
            sDateToday = Replace(sDateToday, ":", "")
            sDateToday = Replace(sDateToday, " ", "")
            Dim ans As Integer = MsgBox("This procedure attempts to repair your database by backing up your database as PHSF" & _
                                        sDateToday & ".accdb (today's date stamp) and PHSF_Copy.accdb then repairing the database.  " & _
                                        "You should rarely have to do this." & vbCrLf & vbCrLf & _
                                        "Is this what you want to do?", MsgBoxStyle.YesNo, "Compact & Repair Database?")
            If ans = MsgBoxResult.Yes Then
                If System.IO.File.Exists(nPath & "PHSF_Copy.accdb") = True Then
                    Dim deleteCopy As MsgBoxResult = MsgBox("A previous repair has created a PHSF_Copy.accdb  It should be safe to delete it. If not it will be renamed and saved.  Delete this file?", MsgBoxStyle.YesNo, "Song Solution Backup Databse Exists")
                    If deleteCopy = MsgBoxResult.Yes Then
                        System.IO.File.Delete(nPath & "PHSF_Copy.accdb")
                    Else
                        Rename(nPath & "PHSF_Copy.accdb", nPath & "PHSF_Copy" & sDateToday & ".accdb")
                    End If
                End If
                Dim dbOLD As String = nPath & "PHSF.accdb"
                Dim dbNEW As String = nPath & "Temp\PHSFCompacted.accdb"
                Dim daoEngine As New Microsoft.Office.Interop.Access.Dao.DBEngine
                daoEngine.CompactDatabase(dbOLD, dbNEW, , , ";pwd=YOUR_DB_PASSWORD")
                If System.IO.File.Exists(nPath & "PHSF.accdb") = True Then
                    Rename(nPath & "PHSF.accdb", nPath & "PHSF" & sDateToday & ".accdb")
                End If
                If System.IO.File.Exists(nPath & "Temp\PHSFCompacted.accdb") = True Then
                    System.IO.File.Copy(nPath & "Temp\PHSFCompacted.accdb", nPath & "PHSF.accdb", True)
                    System.IO.File.Delete(nPath & "Temp\PHSFCompacted.accdb")
                End If
                ' Directory.Delete without the recursive flag needs an empty folder, which holds
                ' once PHSFCompacted.accdb has been deleted above and nothing else is left in
                ' Temp.
                If Directory.Exists(nPath & "Temp") Then
                    Directory.Delete(nPath & "Temp")
                End If
                MsgBox("Database Repair Complete", MsgBoxStyle.Information, "Song Solution Database Repaired")
            Else
                MsgBox("Action Canceled", MsgBoxStyle.OkOnly, "Song Solution")
            End If
            sDateToday = Nothing
        End If

    End Sub
    ''' <summary>
    ''' The Yes and No items work as a pair: each one writes My.Settings.key, saves it, flips both
    ''' check marks and copies the value into _key, so the field matches the saved setting.
    ''' </summary>
    Private Sub YesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YesToolStripMenuItem.Click
        My.Settings.key = True
        My.Settings.Save()
        YesToolStripMenuItem.Checked = True
        NoToolStripMenuItem.Checked = False
        _key = True
    End Sub
    Private Sub NoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoToolStripMenuItem.Click
        My.Settings.key = False
        My.Settings.Save()
        YesToolStripMenuItem.Checked = False
        NoToolStripMenuItem.Checked = True
        _key = False
    End Sub
    ''' <summary>
    ''' Steps the preview back one slide, wrapping from slide 1 to _totalSlides. With 5 slides and a
    ''' count of 1, the decrement gives 0, which becomes 5, so Key5.jpg is shown. If the
    ''' Temp\Key&lt;n&gt;.jpg file is missing, the count still moves but the old picture stays.
    ''' </summary>
    Private Sub cmdBack_Click(sender As Object, e As EventArgs) Handles cmdBack.Click
        _totalSlideCount = _totalSlideCount - 1
        If _totalSlideCount = 0 Then
            _totalSlideCount = _totalSlides
        End If
        If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Temp\" & "Key" & _totalSlideCount.ToString & ".jpg") = True Then
            ' Bitmap.FromStream needs its stream to stay open for as long as the image is in use, so
            ' the shown image and its stream are let go here, as the next slide replaces them.
            If PBKey.Image IsNot Nothing Then PBKey.Image.Dispose()
            If _myFileStream IsNot Nothing Then _myFileStream.Close()
            ' FileShare.ReadWrite lets other handles open the same Key file for reading or writing
            ' while this stream holds it.
            _myFileStream = New FileStream("C:\Program Files (x86)\PHSF\Temp\" & "Key" & _totalSlideCount.ToString & ".jpg", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            PBKey.Image = System.Drawing.Bitmap.FromStream(_myFileStream)
            PBKey.Visible = True
            SlideBox.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Steps forward; a count of 0 is treated as slide 1 before the current image is released. With
    ''' 5 slides, a count of 5 resets to 0 and then becomes 1, loading Key1.jpg; a count of 2
    ''' becomes 3.
    ''' </summary>
    Private Sub cmdFwd_Click(sender As Object, e As EventArgs) Handles cmdFwd.Click
        If _totalSlideCount = 0 Then _totalSlideCount = 1
        Dim current As Integer = _totalSlideCount
        If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Temp\" & "Key" & current.ToString & ".jpg") = True Then
            ' The shown image and the stream it needs are let go before the next one is loaded,
            ' so the file it came from is released.
            PBKey.Image.Dispose()
            If _myFileStream IsNot Nothing Then _myFileStream.Close()
        End If
        ' Forward from the last slide shows slide 1.
        If _totalSlideCount = _totalSlides Then _totalSlideCount = 0
        _totalSlideCount = _totalSlideCount + 1
        ' With _totalSlides at 0, the count goes from 0 to 1 to 2, this test fails and nothing is
        ' loaded.
        If _totalSlideCount <= _totalSlides Then
            If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Temp\" & "Key" & _totalSlideCount.ToString & ".jpg") = True Then
                _myFileStream = New FileStream("C:\Program Files (x86)\PHSF\Temp\" & "Key" & _totalSlideCount.ToString & ".jpg", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                PBKey.Image = System.Drawing.Bitmap.FromStream(_myFileStream)
                PBKey.Visible = True
                SlideBox.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Closes the preview in either mode. deleteMyFiles is called only after this form has released
    ''' its hold on the preview image, so the form holds no open file then.
    ''' </summary>
    Private Sub cmdClsPrev_Click(sender As Object, e As EventArgs) Handles cmdClsPrev.Click
        PBKey.SizeMode = PictureBoxSizeMode.Normal
        ' Single-slide mode shows Key.jpg from the install folder, and that file is deleted here
        ' directly after its image is disposed.
        If Not My.Settings.multiSlidePreview Then
            PBKey.Visible = True
            If System.IO.File.Exists("C:\Program Files (x86)\PHSF\Key.jpg") Then PBKey.Image.Dispose()
            ' FileInfo.Delete does nothing when Key.jpg is absent, so no existence check is needed
            ' before it.
            Dim keyFile As New System.IO.FileInfo("C:\Program Files (x86)\PHSF\Key.jpg")
            keyFile.Delete()
        Else
            PBKey.Visible = True
            ' In multi-slide mode the image came from a stream, so the image is disposed and the
            ' stream closed.
            PBKey.Image.Dispose()
            PBKey.Image = Nothing
            If _myFileStream IsNot Nothing Then _myFileStream.Close()
            _myFileStream = Nothing
        End If
        PBKey.Visible = False
        deleteMyFiles()
        SlideBox.Visible = False
    End Sub

    ''' <summary>
    ''' An expired license sends the user to freeMode and does nothing else. Otherwise the show
    ''' panel opens and cmdSaved asks for a file at once.
    ''' </summary>
    Private Sub OpenCreatedShowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenCreatedShowToolStripMenuItem.Click
        If _licenseExpired = True Then
            freeMode()
            Exit Sub
        End If
        GB4Show.Visible = True
        cmdSaved.PerformClick()
    End Sub

    ''' <summary>
    ''' Clears _projSongs slots 0 to 50, the same range cmdThis fills at most. Any error while
    ''' clearing is ignored, so GB4Show is still hidden.
    ''' </summary>
    Private Sub cmdShowBack_Click(sender As Object, e As EventArgs) Handles cmdShowBack.Click
        deleteMyFiles()

        Try
            Dim i As Integer = 0
            Do
                _projSongs(i) = Nothing
                i = i + 1
            Loop Until i > 50
        Catch
        End Try
        GB4Show.Visible = False
    End Sub

    ''' <summary>
    ''' Marks the show as a saved file by setting _projSaved True and passes its path in
    ''' _projectorSong to getMyProjector. Cancelling the dialog opens nothing, but _projSaved has
    ''' already been set True.
    ''' </summary>
    Private Sub cmdSaved_Click(sender As Object, e As EventArgs) Handles cmdSaved.Click
        _projSaved = True

        Dim shows As New OpenFileDialog
        shows.Filter = "ppt files (*.ppt)|*.ppt|pptx files (*.pptx)|*.pptx|All files (*.*)|*.*"

        Dim result As DialogResult = shows.ShowDialog
        If result = DialogResult.Cancel Then
        Else
            _projectorSong = shows.FileName
            GB4Show.Visible = False
            getMyProjector()
        End If
    End Sub

    ''' <summary>
    ''' Either hands off to cmdMarked when verses are chosen, or copies up to 51 selected titles
    ''' into _projSongs. Both paths then set _projSaved False, the opposite of cmdSaved, and hide
    ''' the song label through cmdHide before projecting.
    ''' </summary>
    Private Sub cmdThis_Click(sender As Object, e As EventArgs) Handles cmdThis.Click
        If chkBoxVerses.Checked Then
            cmdMarked.PerformClick()
        Else
            ' The projector builds the full show from _projSongs, as cmdHx fills it.
            For i = 0 To Math.Min(selectedSongs.Items.Count, 51) - 1
                _projSongs(i) = selectedSongs.Items(i).ToString
            Next
        End If
        _projSaved = False
        GB4Show.Visible = False
        ' Clearing the box fires CheckedChanged, but that handler acts only on True, so cmdChoose
        ' does not run again.
        chkBoxVerses.Checked = False
        If songLbl.Visible Then cmdHide.PerformClick()
        getMyProjector()
    End Sub

    Private Sub lblToday_Click(sender As Object, e As EventArgs) Handles lblToday.Click
        cmdThis.PerformClick()
    End Sub

    ''' <summary>
    ''' Ticking the box opens verse choice through cmdChoose; clearing it does nothing.
    ''' </summary>
    Private Sub chkBoxVerses_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxVerses.CheckedChanged
        If chkBoxVerses.Checked = True Then cmdChoose.PerformClick()
    End Sub

    ''' <summary>
    ''' Replays the plan for a past date. The history rows for DTPShow's date, in usedID order, fill
    ''' selectedSongs. The list is then copied into _projSongs and cleared after getMyProjector
    ''' returns. Today's date is refused at the start.
    ''' </summary>
    Private Sub cmdHx_Click(sender As Object, e As EventArgs) Handles cmdHx.Click
        If DTPShow.Value.Date = Today Then
            MsgBox("Please select a past date, then click this button again!", MsgBoxStyle.OkOnly, "Song Solution")
            Exit Sub
        End If
        Dim sSong As String = "SELECT songs.songTitle, history.usedDate FROM songs INNER JOIN history ON songs.songID=history.songID WHERE history.usedDate = ? ORDER BY history.usedID ASC"
        selectedSongs.Items.Clear()
        Dim i As Integer

        Try
            SQLConn.Close()
            SQLCMD = New OleDb.OleDbCommand(sSong, SQLConn) 'Connection calls the actual query and passes to command
            ' OleDb matches parameters by the position of each ? mark, so the name is only a
            ' label. .Date passes midnight of the chosen day.
            SQLCMD.Parameters.Add("@usedDate", OleDb.OleDbType.Date).Value = DTPShow.Value.Date
            SQLConn.Open() 'Open db connection
            Dim myReader As OleDb.OleDbDataReader = SQLCMD.ExecuteReader()
            While myReader.Read
                ' Only column 0, the song title, is added to the list.
                selectedSongs.Items.Add(myReader.Item(0))
            End While
            SQLConn.Close() 'Close db connection
        Catch ex As Exception
            MsgBox("Cannot find a record on this date." & ex.Message, MsgBoxStyle.OkOnly, "No Worship Plan Exists")
        Finally
            SQLConn.Close()
        End Try
        ' An empty list covers both a query that found no rows and one that failed, which has
        ' already shown its own message above.
        If selectedSongs.Items.Count = 0 Then
            MsgBox("No songs were saved for this date!", MsgBoxStyle.Information, "Song Solution")
            Exit Sub
        Else
            _projSaved = False

            Try
                For i = 0 To selectedSongs.Items.Count
                    _projSongs(i) = selectedSongs.Items(i).ToString
                Next
            Catch
            End Try
            GB4Show.Visible = False
            getMyProjector()
            ' The list is cleared after projecting, so the history titles do not stay in
            ' selectedSongs.
            selectedSongs.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Stores the chosen .accdb path and sets networkDB. It blanks myConnection before calling
    ''' getConnection, then sets DBUpdate. The compact handler later takes its folder from this
    ''' dataBase path. Cancelling the file dialog after agreeing changes nothing.
    ''' </summary>
    Private Sub UseNetworkDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseNetworkDatabaseToolStripMenuItem.Click
        Dim proceed As MsgBoxResult = MsgBox("This action may require closure then reopening of the program." & vbCrLf + vbCrLf + _
                    "Making this change requires that you understand Network Mapping and Sharing of Files! " & _
                    "The advantage of using this modality is that you have everything on one database." & vbCrLf + vbCrLf + _
                    "You will need to copy the database found at:" & vbCrLf + vbCrLf + _
                    vbTab & "C:\Program Files (x86)\PHSF\PHSF.accdb" & vbCrLf + vbCrLf + _
                    "Copy 'PHSF.accdb' then place it in the network shared folder. " & vbCrLf + vbCrLf + _
                    "You may reverse this process by clicking 'Use Local Database' ." & vbCrLf + vbCrLf & _
                    "Do you wish to proceed?", MsgBoxStyle.YesNo, "Song Solution Database Change to Network")
        If proceed = MsgBoxResult.No Then
            MsgBox("Action Canceled", MsgBoxStyle.OkOnly, "Song Solution Action Canceled")
            Exit Sub
        End If
        Dim database As New OpenFileDialog
        database.Filter = "access files (*.accdb)|*.accdb"
        Dim result As DialogResult = database.ShowDialog
        If result = DialogResult.Cancel Then
        Else
            My.Settings.dataBase = database.FileName
            My.Settings.Save()
            My.Settings.networkDB = True
            My.Settings.Save()
            My.Settings.myConnection = ""
            My.Settings.Save()
            getConnection()
            My.Settings.DBUpdate = True
            My.Settings.Save()
        End If
    End Sub
    Private Sub UseLocalDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseLocalDatabaseToolStripMenuItem.Click
        MsgBox("This action may require that you close then reopen the program.", MsgBoxStyle.Information, "Song Solution Database Change to Default Local Settings")
        ' |DataDirectory| is the ADO.NET token that is replaced by the application's data folder
        ' when the connection string is used.
        My.Settings.dataBase = "|DataDirectory|\PHSF.accdb"
        My.Settings.Save()
        My.Settings.networkDB = False
        My.Settings.Save()
        My.Settings.myConnection = ""
        My.Settings.Save()
        getConnection()
        My.Settings.DBUpdate = True
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Shows the saved ccli value when the box gains focus; LostFocus saves whatever is typed, so
    ''' an empty box saves an empty value.
    ''' </summary>
    Private Sub ToolStripTextBox1_GotFocus(sender As Object, e As EventArgs) Handles ToolStripTextBox1.GotFocus
        ToolStripTextBox1.Text = My.Settings.ccli
    End Sub
    Private Sub ToolStripTextBox1_LostFocus(sender As Object, e As EventArgs) Handles ToolStripTextBox1.LostFocus
        My.Settings.ccli = ToolStripTextBox1.Text
        My.Settings.Save()
    End Sub
    Private Sub RTB1_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RTB1.LinkClicked
        ' Process.Start opens the link text with the shell's default handler for it.
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    ''' <summary>
    ''' The dialog result is not checked, so Cancel applies the starting colour, RTB1.ForeColor, to
    ''' the selection.
    ''' </summary>
    Private Sub ColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColorToolStripMenuItem.Click
        Dim thatColor As New ColorDialog
        thatColor.Color = RTB1.ForeColor
        thatColor.ShowDialog()
        RTB1.SelectionColor = thatColor.Color
    End Sub
    ''' <summary>
    ''' Cancel leaves thatFont.Font at RTB1.Font, so the selection takes the box's base font.
    ''' </summary>
    Private Sub SelectedTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectedTextToolStripMenuItem.Click
        Dim thatFont As New FontDialog
        thatFont.Font = RTB1.Font
        thatFont.ShowDialog()
        RTB1.SelectionFont = thatFont.Font
    End Sub
    ''' <summary>
    ''' Saves the chosen font and applies it to the text box, the lists and the combo box. songUse's
    ''' column width grows with the point size, so 12 pt gives 162.
    ''' </summary>
    Private Sub MyChoiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MyChoiceToolStripMenuItem.Click
        Dim thatFont As New FontDialog
        thatFont.Font = RTB1.Font
        thatFont.ShowDialog()
        My.Settings.rtbFont = thatFont.Font
        My.Settings.Save()
        RTB1.Font = thatFont.Font
        ComboBox1.Font = thatFont.Font
        songUse.Font = thatFont.Font
        selectedSongs.Font = thatFont.Font
        songUse.ColumnWidth = CInt(150.0F + RTB1.Font.Size)
    End Sub
    ''' <summary>
    ''' Restores rtbDefault everywhere and resets the column width to 150, the base value MyChoice
    ''' adds the point size to.
    ''' </summary>
    Private Sub DefaultToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles DefaultToolStripMenuItem3.Click
        RTB1.Font = My.Settings.rtbDefault
        ComboBox1.Font = RTB1.Font
        selectedSongs.Font = RTB1.Font
        songUse.Font = RTB1.Font
        songUse.ColumnWidth = 150
        My.Settings.rtbFont = My.Settings.rtbDefault
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Opens RTB1's context menu at a point offset from the box's position on the form.
    ''' </summary>
    Private Sub FontToolStripMenuItem_Click(sender As Object, e As EventArgs)
        RTB1.ContextMenuStrip.Show(RTB1.Left + 200, RTB1.Top + 250)
    End Sub
    ''' <summary>
    ''' The wheel drives the preview only when _PreviewKey is set and the preview is showing. A
    ''' Delta above 1, such as 120 when scrolling away from the user, goes back; any other value
    ''' goes forward.
    ''' </summary>
    Private Sub myHome_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        If _PreviewKey Then
            If PBKey.Visible = True Then
                If e.Delta > 1 Then
                    cmdBack.PerformClick()
                Else
                    cmdFwd.PerformClick()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies all of RTB1 through the clipboard and pastes it into a new Word document. If Word
    ''' cannot be created, the Catch shows a message instead.
    ''' </summary>
    Private Sub WorshipPlanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WorshipPlanToolStripMenuItem.Click
        RTB1.SelectAll()
        RTB1.Copy()
        Try
            Dim word As Microsoft.Office.Interop.Word.Application
            word = CreateObject("Word.Application", "")
            word.Visible = True
            word.Documents.Add()
            word.Selection.Paste()
        Catch ex As Exception
            MsgBox("This requires MS Word in order to function.")
        End Try

    End Sub

    Private Sub SongLeaderListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SongLeaderListToolStripMenuItem.Click
        makeSongLeaderList()
    End Sub

    ''' <summary>
    ''' Hovering over the menu item loads the saved ccli value into the box, as GotFocus does.
    ''' </summary>
    Private Sub AddCCLiToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles AddCCLiToolStripMenuItem.MouseHover
        ToolStripTextBox1.Text = My.Settings.ccli
    End Sub

End Class
