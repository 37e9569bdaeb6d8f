Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Office.Core
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

''' <summary>
''' State and procedures shared by every form: the database connections, the song being worked
''' on, the user's settings and the preview files in C:\Program Files (x86)\PHSF.
''' </summary>
Module Module1

#Region "Database"
    ''' <summary>
    ''' getConnection builds all three connections from the same string. The procedures in this
    ''' module use only SQLConn, and they close it before each Open because Open throws on a
    ''' connection that is already open.
    ''' </summary>
    Public SQLConn As OleDbConnection
    Public SQLConn2 As OleDbConnection
    Public SQLConn3 As OleDbConnection
    ''' <summary>
    ''' Each query procedure replaces this shared command with a new one. A command built in one
    ''' procedure is therefore lost as soon as another procedure runs.
    ''' </summary>
    Public SQLCMD As OleDbCommand
    Public SQLDA As OleDbDataAdapter
    Public SQLDataSet As DataSet
#End Region

#Region "Song, plan and user"
    Public _songTitle As String
    Public _songNumber As String
    Public _songKey As String
    Public _startNote As String
    Public _songLink As String
    Public _songVerses As Integer
    Public _numberSlides As Integer
    Public _slidesPerVerse As Integer
    Public _useCCLi As Boolean
    ''' <summary>
    ''' A Visual Basic array declared with bound n holds n + 1 items, indexed 0 to n. So _vs has 11
    ''' slots, the (100) arrays have 101 and _projSongs has 51.
    ''' </summary>
    Public _vs(10) As Integer
    Public _selSongID As Integer
    Public _selSongID2 As Integer
    Public _selSongList(100) As String
    Public _projSongs(50) As String
    Public _rSong(100) As String
    Public _rSongNumber(100) As String
    Public _rKey(100) As String
    Public _rStartNote(100) As String
    Public _numLines As Integer
    Public _numSongs As Integer
    Public _slideCount As Integer
    Public _totalSlides As Integer
    Public _totalSlideCount As Integer
    Public _songToOpen As String
    Public _newSong As String
    Public _addingNewSong As Boolean
    Public _songEdit As Boolean
    Public _sameSong As Boolean
    Public _chgFirstLine As Boolean
    Public _chgNumberVerses As Boolean
    Public _chgSongNumber As Boolean
    Public _chgNumSlides As Boolean
    Public _addingSongs As Boolean
    Public _selTheme As String
    Public _selThemeSong As String
    Public _selThemeExists As Boolean
    Public _themeID As Integer
    Public _findTheme As String
    ''' <summary>
    ''' This is text, not a number. getUserID puts it back to "0" whenever no users row matches.
    ''' </summary>
    Public _userID As String = "0"
    Public _userName As String
    Public _userIDHx As Integer
    Public _userNameHx As String
    Public _userNameSongHx As String
    Public _mySongUse As String
    Public _serviceID As Integer
    Public _workingDate As Date = Today
    Public _workingAMPM As String = "AM"
    Public _calendarChange As Integer
    Public _recycle As Boolean
    Public _emergencyText As String
    Public OldText As String
    Public _oldDate As String
    Public _Report As Boolean
    Public _numberOfPages As Integer
    Public _mySongLeaderList As String
    Public _projectorSong As String
    Public _projSaved As Boolean
    Public _myFileStream As FileStream
    Public myPath As String
#End Region

#Region "Settings and license"
    Public _installedDrive As String
    Public _userPath As String
    Public _userFormat As String
    Public _userFormat2 As String
    Public _numberPrompt As String
    ''' <summary>
    ''' These two are read from settings once, when the module is first used. getPositions later
    ''' refreshes _key but never _useWord.
    ''' </summary>
    Public _key As Boolean = My.Settings.key
    Public _useWord As Boolean = My.Settings.useWord
    Public _songNumberLeft As Integer
    Public _nextSongNumberLeft As Integer
    Public _songNumberFont As Integer
    Public _nextSongNumberFont As Integer
    Public _shapeTop As Integer
    Public _shapeLeft As Integer
    Public _shapeHeight As Integer
    Public _shapeWidth As Integer
    Public _userShape As Integer
    Public _userFillColor As Integer
    Public _userLineColor As Integer
    Public _license As String
    Public _oldLicense As String
    Public _installDate As Date
    Public _licenseExpired As Boolean
    Public _myVerifyNumber As String
    Public _BIT As String
    ''' <summary>
    ''' Holds the assembly version as dotted text.
    ''' </summary>
    Public _SSVersion As String = My.Application.Info.Version.ToString
#End Region

    ''' <summary>
    ''' Must run before any procedure here that uses SQLConn. The connections are created but not
    ''' opened. Once myConnection is non-empty it is reused as saved, so later changes to networkDB
    ''' or dataBase have no effect until myConnection is emptied again.
    ''' </summary>
    Public Sub getConnection()
        ' An empty myConnection is built once from the database choice and saved.
        If My.Settings.myConnection = "" Then
            If My.Settings.networkDB = True Then
                My.Settings.myConnection = "Provider=Microsoft.ACE.OLEDB.15.0;Data Source=" & My.Settings.dataBase
            Else
                My.Settings.myConnection = My.Settings.PHSFConnectionString
            End If
            My.Settings.Save()
        End If
        SQLConn = New OleDbConnection(My.Settings.myConnection)
        SQLConn2 = New OleDbConnection(My.Settings.myConnection)
        SQLConn3 = New OleDbConnection(My.Settings.myConnection)
    End Sub

    ''' <summary>
    ''' Reads the single userSettings row with ID 1. With no row, Read returns False and reading a
    ''' column throws, so both fields keep their old values. A null license has the same effect. A
    ''' null instDate still leaves _license set while _installDate stays unchanged.
    ''' </summary>
    Public Sub getlicense()
        Try
            SQLConn.Close()
            SQLCMD = New OleDbCommand("SELECT license, instDate FROM userSettings WHERE ID = 1", SQLConn)
            SQLConn.Open()
            Dim SQLreader As OleDbDataReader = SQLCMD.ExecuteReader
            SQLreader.Read()
            _license = SQLreader(0)
            _installDate = SQLreader(1)
            SQLConn.Close()
        Catch ex As Exception
            SQLConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stores today's date with a midnight time in row 1. Any error is swallowed, so a failed
    ''' update gives no sign.
    ''' </summary>
    Public Sub UpdateInstallDate()
        Try
            SQLConn.Close()
            SQLConn.Open()
            SQLCMD = New OleDbCommand("UPDATE userSettings SET instDate = ? WHERE ID = 1", SQLConn)
            SQLCMD.Parameters.Add("@instDate", OleDbType.Date).Value = Today
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
        Catch ex As Exception
            SQLConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each column gets its own open, run and close, so one failed ALTER does not stop the others.
    ''' </summary>
    Public Sub AddFields()
        If My.Settings.DBUpdate = False Then Return
        ' A column that already exists makes ALTER TABLE throw, and that column is skipped.
        For Each newField As String In {"link TEXT(255)", "deepIndex LONGTEXT", "useCCLI BIT"}
            Try
                SQLConn.Close()
                SQLConn.Open()
                SQLCMD = New OleDbCommand("ALTER TABLE songs ADD COLUMN " & newField, SQLConn)
                SQLCMD.ExecuteNonQuery()
            Catch ex As Exception
            Finally
                SQLConn.Close()
            End Try
        Next
        ' The flag is cleared whichever ALTERs succeeded, so the column adds are tried only once
        ' per DBUpdate request.
        My.Settings.DBUpdate = False
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Strips the time from every history usedDate, so a stamp of 14:30 becomes 00:00 on the same
    ''' day. All rows are read into two parallel lists first, and the updates run only after the
    ''' reader's connection is closed. There is no Try, so a null usedDate or a database error
    ''' reaches the caller.
    ''' </summary>
    Public Sub fixHistory()
        Dim usedIDs As New List(Of Integer)
        Dim usedDates As New List(Of Date)
        SQLConn.Close()
        SQLCMD = New OleDbCommand("SELECT usedID, usedDate FROM history", SQLConn)
        SQLConn.Open()
        Dim SQLreader As OleDbDataReader = SQLCMD.ExecuteReader
        While SQLreader.Read
            usedIDs.Add(SQLreader(0))
            usedDates.Add(SQLreader(1))
        End While
        SQLConn.Close()
        For i = 0 To usedIDs.Count - 1
            SQLConn.Open()
            SQLCMD = New OleDbCommand("UPDATE history SET usedDate = ? WHERE usedID = ?", SQLConn)
            SQLCMD.Parameters.Add("@usedDate", OleDbType.Date).Value = usedDates(i).Date
            SQLCMD.Parameters.Add("@usedID", OleDbType.Integer).Value = usedIDs(i)
            SQLCMD.ExecuteNonQuery()
            SQLConn.Close()
        Next
    End Sub

    ''' <summary>
    ''' This tests the operating system, not the process. A 32-bit process on 64-bit Windows still
    ''' gets "64bit".
    ''' </summary>
    Public Sub setBitVersion()
        If Environment.Is64BitOperatingSystem Then
            _BIT = "64bit"
        Else
            _BIT = "32bit"
        End If
    End Sub

    ''' <summary>
    ''' A Nothing _userName is sent as an empty string. If several rows share the name, the first
    ''' one read gives the ID.
    ''' </summary>
    Public Sub getUserID()
        _userID = "0"
        Try
            SQLConn.Close()
            SQLCMD = New OleDbCommand("SELECT userID FROM users WHERE userName = ?", SQLConn)
            SQLCMD.Parameters.Add("@userName", OleDbType.VarChar).Value = If(_userName, "")
            SQLConn.Open()
            Dim SQLreader As OleDbDataReader = SQLCMD.ExecuteReader
            If SQLreader.Read Then
                _userID = SQLreader(0).ToString
            End If
            SQLConn.Close()
        Catch ex As Exception
            SQLConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the saved layout settings into the fields the slides use. The myHome menu handlers
    ''' set both the settings and these fields, so this copy is needed only when the values are
    ''' loaded.
    ''' </summary>
    Public Sub getPositions()
        _songNumberLeft = My.Settings.songNumberLeft
        _nextSongNumberLeft = My.Settings.nextSongNumberleft
        _songNumberFont = My.Settings.songNumberFont
        _nextSongNumberFont = My.Settings.nextSongNumberFont
        _shapeTop = My.Settings.shapeTop
        _shapeLeft = My.Settings.shapeLeft
        _shapeHeight = My.Settings.shapeHeight
        _shapeWidth = My.Settings.shapeWidth
        _userShape = My.Settings.userShape
        _userFillColor = My.Settings.fillColor
        _userLineColor = My.Settings.lineColor
        _key = My.Settings.key
    End Sub

    ''' <summary>
    ''' CreateDirectory also creates any missing parent folders.
    ''' </summary>
    Public Sub makeTempFolder()
        If Directory.Exists("C:\Program Files (x86)\PHSF\Temp") = False Then
            Directory.CreateDirectory("C:\Program Files (x86)\PHSF\Temp")
        End If
    End Sub

    ''' <summary>
    ''' File.Delete does not throw when a file is absent, so each fixed file is attempted in turn.
    ''' The numbered loop stops at the first missing number: if Key1, Key2 and Key4 exist, Key4 is
    ''' left. Any other error skips every delete after it.
    ''' </summary>
    Public Sub deleteMyFiles()
        Try
            File.Delete("C:\Program Files (x86)\PHSF\Key.jpg")
            File.Delete("C:\Program Files (x86)\PHSF\Temp\CurPres.ppt")
            File.Delete("C:\Program Files (x86)\PHSF\Temp\CurPresMarked.ppt")
            ' The slide pictures are numbered from 1 without gaps.
            Dim n As Integer = 1
            Do While File.Exists("C:\Program Files (x86)\PHSF\Temp\Key" & n.ToString & ".jpg")
                File.Delete("C:\Program Files (x86)\PHSF\Temp\Key" & n.ToString & ".jpg")
                n = n + 1
            Loop
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Ends every process named POWERPNT, including PowerPoint windows opened outside this program,
    ''' and their unsaved work is lost. If one Kill throws, the remaining processes are left
    ''' running.
    ''' </summary>
    Public Sub killPP()
        Try
            For Each pp As Process In Process.GetProcessesByName("POWERPNT")
                pp.Kill()
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens _songTitle's song file, by the same path rule as the shows use.
    ''' </summary>
    Private Function openSong(ppApp As PowerPoint.Application) As PowerPoint.Presentation
        ' An empty _songTitle makes Substring throw, and the callers' Catch blocks then swallow
        ' that error.
        Dim folderLetter As String = _songTitle.Substring(0, 1)
        Dim songPath As String
        If _userFormat = "16x9" Then
            songPath = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & _songTitle & "_" & _userFormat & ".ppt"
        Else
            songPath = _installedDrive & "/tph_" & _userFormat & "/" & folderLetter & "/" & _songTitle & ".ppt"
        End If
        ' The arguments are ReadOnly true, Untitled false and WithWindow false, so the song opens
        ' with no visible window.
        Return ppApp.Presentations.Open(songPath, MsoTriState.msoTrue, MsoTriState.msoFalse, MsoTriState.msoFalse)
    End Function

    ''' <summary>
    ''' Exports only the first slide to Key.jpg, at the width and height held in settings. A missing
    ''' file or any PowerPoint error leaves no picture and shows no message.
    ''' </summary>
    Public Sub showKey()
        Try
            Dim ppApp As New PowerPoint.Application
            Dim ppPres As PowerPoint.Presentation = openSong(ppApp)
            ppPres.Slides(1).Export("C:\Program Files (x86)\PHSF\Key.jpg", "jpg", My.Settings.slideWidth, My.Settings.slideHeight)
            ppPres.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Exports every slide as Key1.jpg, Key2.jpg and so on. The numbering follows PowerPoint's
    ''' 1-based Slides collection, which is the unbroken sequence deleteMyFiles expects.
    ''' _totalSlides gets the slide count and _totalSlideCount is reset to 1.
    ''' </summary>
    Public Sub showKey2()
        Try
            makeTempFolder()
            Dim ppApp As New PowerPoint.Application
            Dim ppPres As PowerPoint.Presentation = openSong(ppApp)
            _totalSlides = ppPres.Slides.Count
            _totalSlideCount = 1
            For n = 1 To _totalSlides
                ppPres.Slides(n).Export("C:\Program Files (x86)\PHSF\Temp\Key" & n.ToString & ".jpg", "jpg", My.Settings.slideWidth, My.Settings.slideHeight)
            Next
            ppPres.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each call opens another non-modal projector form, so earlier ones stay open.
    ''' </summary>
    Public Sub getMyProjector()
        Dim f As New frmProjector
        f.Show()
    End Sub

    ''' <summary>
    ''' Adds the same column that AddFields adds. When the column already exists, ALTER throws and
    ''' the error is ignored.
    ''' </summary>
    Public Sub setUpDeepIndex()
        Try
            SQLConn.Close()
            SQLConn.Open()
            SQLCMD = New OleDbCommand("ALTER TABLE songs ADD COLUMN deepIndex LONGTEXT", SQLConn)
            SQLCMD.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            SQLConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Empties every song's index. encryptIndex then finds no rows until indexes are stored again.
    ''' </summary>
    Public Sub deleteDeepIndex()
        Try
            SQLConn.Close()
            SQLConn.Open()
            SQLCMD = New OleDbCommand("UPDATE songs SET deepIndex = NULL", SQLConn)
            SQLCMD.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            SQLConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each character shifted up two code points: the form in which the lyric and theme searches
    ''' look for their words in deepIndex.
    ''' </summary>
    Public Function encodeIndex(lyrics As String) As String
        ' Shifts each character's Asc value up by 2 and converts it back with Chr. For example, "a
        ' b" becomes c"d: a (97) becomes c (99), space (32) becomes " (34) and b (98) becomes d
        ' (100). Empty input returns an empty string.
        Dim shifted As String = ""
        For Each c In lyrics
            shifted = shifted & Chr(Asc(c) + 2)
        Next
        Return shifted
    End Function

    ''' <summary>
    ''' Rewrites every deepIndex still stored plain in its encoded form. An encoded index holds
    ''' no space (a space is stored as a double quote); a plain one always does.
    ''' </summary>
    Public Sub encryptIndex()
        ' All rows that qualify are read before any update, because the connection cannot run a
        ' second command while the reader is open. A plain index that contains no space at all is
        ' skipped. If an update fails, the remaining rows are not processed and rows already
        ' rewritten keep their new form.
        Dim songIDs As New List(Of Integer)
        Dim deepTexts As New List(Of String)
        Try
            SQLConn.Close()
            SQLCMD = New OleDbCommand("SELECT songID, deepIndex FROM songs WHERE deepIndex IS NOT NULL", SQLConn)
            SQLConn.Open()
            Dim SQLreader As OleDbDataReader = SQLCMD.ExecuteReader
            While SQLreader.Read
                If SQLreader(1).ToString.Contains(" ") Then
                    songIDs.Add(SQLreader(0))
                    deepTexts.Add(SQLreader(1).ToString)
                End If
            End While
            SQLConn.Close()
            For i = 0 To songIDs.Count - 1
                SQLConn.Open()
                SQLCMD = New OleDbCommand("UPDATE songs SET deepIndex = ? WHERE songID = ?", SQLConn)
                ' LongVarWChar matches the LONGTEXT column that AddFields creates.
                SQLCMD.Parameters.Add("@deepIndex", OleDbType.LongVarWChar).Value = encodeIndex(deepTexts(i))
                SQLCMD.Parameters.Add("@songID", OleDbType.Integer).Value = songIDs(i)
                SQLCMD.ExecuteNonQuery()
                SQLConn.Close()
            Next
        Catch ex As Exception
            SQLConn.Close()
        End Try
    End Sub

End Module
