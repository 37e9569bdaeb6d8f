Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns dark mode on in the saved settings and ticks Dark instead of Light; it does not
    ''' recolour the form, which DarkToolStripMenuItem_Click does next by calling DarkMode.
    ''' </summary>
    Private Sub ColorToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ColorToolStripMenuItem1.Click
        My.Settings.darkMode = True
        ' Saving now keeps the dark choice across restarts.
        My.Settings.Save()
        DarkToolStripMenuItem.Checked = True
        LightToolStripMenuItem.Checked = False
    End Sub

    Private Sub btnSubscribe_Click(sender As Object, e As EventArgs) Handles btnSubscribe.Click
        ' The box offers only Yes and No, so the Else branch always means No.
        Dim q As MsgBoxResult = MsgBox("Do you have a license key to enter?", vbYesNo, "Song Solution License Needed")
        ' Yes opens the license entry path; No tries the purchase page in the default browser, and
        ' a failed start is reported rather than thrown.
        If q = MsgBoxResult.Yes Then
            enterLicense()
        Else
            Try
                System.Diagnostics.Process.Start("https:\\www.songstore.example\ss_purchase.html")
            Catch ex As Exception
                MsgBox("Cannot open the purchase page - " & ex.Message, , "Song Solution")
            End Try
        End If

    End Sub

    Private Sub enterLicense()
        ' The web browser control's page title is kept in a shared field before the registration
        ' form opens, so that form can use it.
        _myVerifyNumber = WebBrowser1.DocumentTitle.ToString
        Dim f As New frmReg()
        f.Show()

        ' Show is non-modal, so these stay disabled to keep the main form unusable while
        ' registration is open; nothing in this handler enables them again.
        ComboBox1.Enabled = False
        RTB1.Enabled = False
        MenuStrip1.Enabled = False

    End Sub

    Private Sub ShapeToolStripMenuItems_Click(sender As Object, e As EventArgs) Handles ArcToolStripMenuItem.Click, BevelToolStripMenuItem.Click, ChevronToolStripMenuItem.Click, DiamondToolStripMenuItem.Click, FoldedEdgeToolStripMenuItem.Click, HeartToolStripMenuItem.Click, LightningBoltToolStripMenuItem.Click, NoneToolStripMenuItem.Click, OctagonToolStripMenuItem.Click, OvalToolStripMenuItem.Click, StarToolStripMenuItem.Click, WaveToolStripMenuItem.Click
        ' PowerPoint's MsoAutoShapeType numbers. None is no shape type, so AddShape fails and the
        ' shows go on without the marker.
        Dim shapeTypes As New Dictionary(Of Object, Integer) From {
            {ArcToolStripMenuItem, 25}, {BevelToolStripMenuItem, 15}, {ChevronToolStripMenuItem, 52},
            {DiamondToolStripMenuItem, 4}, {FoldedEdgeToolStripMenuItem, 16}, {HeartToolStripMenuItem, 21},
            {LightningBoltToolStripMenuItem, 22}, {NoneToolStripMenuItem, 0}, {OctagonToolStripMenuItem, 6},
            {OvalToolStripMenuItem, 9}, {StarToolStripMenuItem, 92}, {WaveToolStripMenuItem, 103}}
        ' The same shape number is saved as text in the settings and as an integer in _userShape.
        ' Every sender is a key, because the Handles list names exactly the twelve items in the
        ' dictionary.
        My.Settings.userShape = shapeTypes(sender).ToString
        My.Settings.Save()
        _userShape = shapeTypes(sender)
    End Sub

    Private Sub FillColorToolStripMenuItems_Click(sender As Object, e As EventArgs) Handles RedToolStripMenuItem.Click, GreenToolStripMenuItem.Click, BlueToolStripMenuItem.Click, BlackToolStripMenuItem.Click, WhiteToolStripMenuItem.Click, YellowToolStripMenuItem.Click, BlueGreenToolStripMenuItem.Click, OrangeToolStripMenuItem.Click
        ' The same colour values as the outline colours in myHome.DesignMenuAndThemes.vb.
        Dim fillColors As New Dictionary(Of Object, Integer) From {
            {RedToolStripMenuItem, &HFF}, {GreenToolStripMenuItem, &H8000}, {BlueToolStripMenuItem, &HFF0000},
            {BlackToolStripMenuItem, &H0}, {WhiteToolStripMenuItem, &HFFFFFF}, {YellowToolStripMenuItem, &HFFFF},
            {BlueGreenToolStripMenuItem, &HFFFF00}, {OrangeToolStripMenuItem, &H7DFF}}
        ' The values keep red in the lowest byte, so Red is &HFF and Blue is &HFF0000. The colour
        ' is only saved here, and the shows use it when they are built.
        My.Settings.fillColor = fillColors(sender)
        My.Settings.Save()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        RTB1.Copy()
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        RTB1.Cut()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        RTB1.Paste()
    End Sub

    Private Sub DarkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DarkToolStripMenuItem.Click
        ' The Dark item reuses the colour handler to save the setting and the ticks, and only then
        ' calls DarkMode to apply the colours.
        ColorToolStripMenuItem1_Click(sender, e)
        DarkMode()
    End Sub

    Private Sub LightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LightToolStripMenuItem.Click
        ' Light mode is saved straight away, so the next start opens light.
        My.Settings.darkMode = False
        My.Settings.Save()
        DarkToolStripMenuItem.Checked = False
        LightToolStripMenuItem.Checked = True
        ' The controls that DarkMode colours go back to their own default colours.
        Me.ResetBackColor()
        ' Me.Controls holds only the form's direct children, so controls inside panels or group
        ' boxes are not reset here.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is MenuStrip OrElse TypeOf ctrl Is Label OrElse TypeOf ctrl Is TextBox OrElse TypeOf ctrl Is Button OrElse TypeOf ctrl Is CheckBox Then
                ctrl.ResetBackColor()
                ctrl.ResetForeColor()
            End If
        Next
    End Sub

    Private Sub FontIncreaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontIncreaseToolStripMenuItem.Click, FontDecreaseToolStripMenuItem.Click
        ' The same handler serves both items, and the sender decides the step.
        Dim change As Single = If(sender Is FontIncreaseToolStripMenuItem, 1, -1)
        ' The size is clamped to at least 1 because a Font needs a positive size. For example, 1
        ' decreased gives 0, which becomes 1, while 12 increased gives 13.
        RTB1.Font = New Font(RTB1.Font.FontFamily, Math.Max(1, RTB1.Font.Size + change), RTB1.Font.Style)
        ' The new font is saved and reapplied to RTB1 in Load.
        My.Settings.rtbFont = RTB1.Font
        My.Settings.Save()
    End Sub

    Private Sub CheckVersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckVersionToolStripMenuItem.Click
        Dim latestVersion As String
        Try
            ' Unlike Load, the version text is read straight into memory, so no temporary file is
            ' written or deleted.
            Using myDownloadLib As New System.Net.WebClient
                If _BIT = "64bit" Then
                    latestVersion = myDownloadLib.DownloadString("https://www.vendor.example/PHSF64bit/Update/Update.txt")
                Else
                    latestVersion = myDownloadLib.DownloadString("https://www.vendor.example/PHSF/Update/Update.txt")
                End If
            End Using
        Catch ex As Exception
            MsgBox("This is version " & _SSVersion & ". Could not check for a newer version - " & ex.Message, MsgBoxStyle.Information, "Song Solution Worship Planner Version")
            ' The early exit means the comparison below never runs without a downloaded version.
            Exit Sub
        End Try
        ' Any difference from the downloaded text, including a trailing line break, is reported as
        ' a newer version and shows the update picture.
        If _SSVersion = latestVersion Then
            MsgBox("This is version " & _SSVersion & ", the latest version.", MsgBoxStyle.Information, "Song Solution Worship Planner Version")
        Else
            MsgBox("This is version " & _SSVersion & ". Version " & latestVersion & " is available: click the Update button to install it.", MsgBoxStyle.Information, "Song Solution Worship Planner Update Available")
            PictureBox1.Visible = True
        End If
    End Sub

    Private Sub WebTutorialsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WebTutorialsToolStripMenuItem.Click
        Try
            Process.Start("https://www.songsolution.example/faqs.htm")
        Catch ex As Exception
            MsgBox("Cannot open the help page - " & ex.Message, , "Song Solution")
        End Try
    End Sub

    Private Sub ButtonTips_MouseHover(sender As Object, e As EventArgs) Handles cmdFirstLast.MouseHover, cmdUpdate.MouseHover, cmdChangeDate.MouseHover, cmdLeave.MouseHover
        Dim tips As New Dictionary(Of Object, String) From {
            {cmdFirstLast, "Build the show with the first and last verse of each song"},
            {cmdUpdate, "Build the show with the first and last verse of each song"},
            {cmdChangeDate, "Move this worship plan and its song history to the new date and service"},
            {cmdLeave, "Close without changing the date"}}
        ' The tip text is looked up by the hovered button and attached to it each time the mouse
        ' rests on it.
        ToolTip1.SetToolTip(sender, tips(sender))
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' All Verses: every verse the song has.
        For Each verseBox In {chk1, chk2, chk3, chk4, chk5, chk6, chk7, chk8, chk9, chk10}
            ' Disabled boxes, for verses the song does not have, end up unchecked.
            verseBox.Checked = verseBox.Enabled
        Next
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' All Songs: the whole library again after a search.
        Button5.Text = "A-Z"
        ' Setting the text first forces the ascending branch whatever the button showed, so the
        ' list reloads A to Z and the button reads Z-A afterwards.
        Button5.PerformClick()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        ComboBox2.Focus()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        RTB1.SelectAll()
    End Sub

    Private Sub AMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AMToolStripMenuItem.Click
        ' The morning plan of DTP1's date, whoever saved it.
        RBAM.Checked = True
        ' RBAM is set before CalendarChange runs, so the reload sees the morning service.
        CalendarChange()
    End Sub

    Private Sub RTB2_TextChanged(sender As Object, e As EventArgs) Handles RTB2.TextChanged
        ' Updating lyrics is possible only while RTB2 holds some text.
        btnUpdateLyrics.Enabled = RTB2.Text <> ""
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        ' Each change to the search text clears the old count, so it never describes a different
        ' search.
        lblSongsCounted.Text = ""
    End Sub
End Class
