Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class myHome
    Inherits System.Windows.Forms.Form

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
        If q = MsgBoxResult.Yes Then
            _myVerifyNumber = WebBrowser1.DocumentTitle.ToString
            Dim f As New frmReg()
            f.Show()

            ' Show is non-modal, so these stay disabled to keep the main form unusable while
            ' registration is open; nothing in this handler enables them again.
            ComboBox1.Enabled = False
            RTB1.Enabled = False
            MenuStrip1.Enabled = False

        Else
            System.Diagnostics.Process.Start("https:\\www.songstore.example\ss_purchase.html")
        End If

    End Sub
End Class
