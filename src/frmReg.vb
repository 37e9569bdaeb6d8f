' Lets the user replace the stored license key: the key typed in is checked against a text file
' downloaded from a key server and named after the entered name, and on a match it is saved to the
' database and the application restarts. Load shows the stored key and keeps it in _oldLicense,
' which addLicense later uses to refuse reuse and to write the key history. Activated loads a
' status page into WebBrowser1, and the timer enables the Enter button only once that page has a
' title. Option Compare Text makes every = string comparison below case-insensitive.
Option Compare Text

Imports System.Data.OleDb


Public Class frmReg




    Private Sub frmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Navigate returns before the page loads, so the title check at the end of Load runs only
        ' if a document exists by then.
        Dim verify As New WebBrowser
        verify.Navigate("https://www.licensecheck.example/status.html")


        MsgBox("An internet connection is necessary to verify your license.  Checking...", MsgBoxStyle.Information, "Song Solution - License Check")

        Try
            ' The connection is shared, so it is closed before Open, which would fail on an
            ' already open connection.
            SQLConn.Close()
            Dim SQL As String = "SELECT license FROM userSettings"
            SQLCMD = New OleDbCommand(SQL, SQLConn)
            SQLConn.Open()
            Dim reader As OleDbDataReader = SQLCMD.ExecuteReader()
            ' Only the first row is read; if the table is empty, Item throws and the catch leaves
            ' txtKey and _oldLicense unchanged.
            reader.Read()
            txtKey.Text = reader.Item(0)
            _oldLicense = reader.Item(0)
            SQLConn.Close()

        Catch ex As Exception
            SQLConn.Close()
        Finally
            SQLConn.Close()

        End Try

        If txtKey.Text = "lairTeerF" Then
            txtKey.Text = "Free Trial Ended"
        End If

        ' The "current" message appears only when the stored key equals the status page title.
        If verify.Document IsNot Nothing AndAlso _oldLicense = verify.Document.Title Then
            MsgBox("You license appears to be current.  Please contact sales@licensecheck.example if you have a problem.", MsgBoxStyle.OkOnly, "Song Solution License Current")

        End If


    End Sub


    ''' <summary>
    ''' The name "Smith" downloads Smith.txt into the base folder, and the key is valid only if it
    ''' equals that file's text.
    ''' </summary>
    Sub GenKey()
        Try


            Dim verify As String = txtName.Text
            verify = verify + ".txt"
            Dim result As String

            Dim uri As String = "https://www.keyserver.example/PHSF/verify/" + verify

            Dim baseFolder As String = "C:\Program Files (x86)\PHSF\"
            ' GetFullPath resolves ".." segments, so a name such as "..\x" yields a path outside
            ' the base folder and is rejected here.
            Dim localFile As String = System.IO.Path.GetFullPath(baseFolder & verify)
            If Not localFile.StartsWith(System.IO.Path.GetFullPath(baseFolder), StringComparison.OrdinalIgnoreCase) Then
                MsgBox("Invalid Key Entered!  Please check your entries." + vbNewLine + vbNewLine + "You may try copying and pasting these entries for better accuracy.", MsgBoxStyle.OkOnly, "Invalid Key")
                Exit Sub
            End If

            Using wc As New System.Net.WebClient
                wc.DownloadFile(uri, localFile)
            End Using

            result = System.IO.File.ReadAllText(localFile, System.Text.Encoding.UTF8)
            ' Because of Option Compare Text, "abc" typed in matches "ABC" in the file.
            If txtKey.Text = result Then
                _license = txtKey.Text
                MsgBox("Key Validation Succesful", MsgBoxStyle.Information, "Valid Key Entry")
                addLicense()


                If System.IO.File.Exists(localFile) = True Then
                    System.IO.File.Delete(localFile)
                End If


            Else

                MsgBox("Invalid Key Entered!  Please check your entries." + vbNewLine + vbNewLine + "You may try copying and pasting these entries for better accuracy.", MsgBoxStyle.OkOnly, "Invalid Key")
                If System.IO.File.Exists(localFile) = True Then
                    System.IO.File.Delete(localFile)
                End If
            End If
        Catch
            MsgBox("Unable to verify, please check your network/internet connection.", MsgBoxStyle.Information, "Song Solution Worship Planner")

        End Try
    End Sub


    Sub addLicense()
        SQLConn.Close()
        ' The date is stored as text in the current culture's short-date format.
        Dim _today As String = Today
        Dim _nextCode As String = _license
        If _nextCode <> "" Then
            If _oldLicense = _nextCode Then
                MsgBox("The data you entered is valid but this is your current license code and may not be reused.  Please contact sales@licensecheck.example for a new license code.", MsgBoxStyle.OkOnly, "Current License")
            Else
                Try

                    ' There is no WHERE clause, so every userSettings row is updated. OleDb binds
                    ' the ? placeholders by position and ignores the parameter names, so the Add
                    ' calls must stay in column order.
                    Dim updateEntry As String = "UPDATE userSettings SET license=?, instDate=?, FreeTrial =?"
                    SQLConn.Open()
                    SQLCMD = New OleDbCommand(updateEntry, SQLConn)
                    With SQLCMD.Parameters
                        .Add("@newLicense", OleDbType.VarChar).Value = _nextCode
                        .Add("@userInstDate", OleDbType.VarChar).Value = _today
                        .Add("@FreeTrial", OleDbType.Boolean).Value = False
                    End With
                    SQLCMD.ExecuteNonQuery()
                    SQLConn.Close()
                Catch ex As Exception
                    MsgBox("Adding license to Database " + ex.Message)
                    SQLConn.Close()
                Finally
                    SQLConn.Close()
                End Try
                ' The history insert still runs if the update failed, because the first catch only
                ' reports the error.
                Try


                    Dim updateEntry As String = "INSERT INTO keyHx (oldKey) VALUES (?)"
                    SQLConn.Open()
                    SQLCMD = New OleDbCommand(updateEntry, SQLConn)
                    SQLCMD.Parameters.Add("@oldLicense", OleDbType.VarChar).Value = _oldLicense
                    SQLCMD.ExecuteNonQuery()
                    SQLConn.Close()
                Catch ex As Exception
                    MsgBox("Adding oldlicense to Database " + ex.Message)
                    SQLConn.Close()
                Finally
                    SQLConn.Close()
                End Try

                    MsgBox("License added to your database. The program will now restart.  If it does not restart, please reopen the program to continue.", MsgBoxStyle.OkOnly, "Successful License Entry")
                    getlicense()
                    _licenseExpired = False
                    ' Restart starts a new instance, and End then stops this one at once, so code
                    ' after the call to addLicense does not run on this path.
                    Application.Restart()
                    End

            End If
        Else
            MsgBox("License entry cancelled", MsgBoxStyle.OkOnly, "No License Entered.")
        End If
    End Sub

    Private Sub cmdEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnter.Click
        ' Entering the literal shown, in any letter case, does nothing.
        If txtKey.Text = "lairTeerF" Then
        Else

            ' VB treats Nothing as an empty string here, so an empty box takes this branch.
            If txtKey.Text = Nothing Then
                MsgBox("Please enter your KEY information before clicking UPDATE", MsgBoxStyle.OkOnly, "Song Solution Entry Needed")
                txtKey.Focus()
            Else

                GenKey()
            End If

        End If
    End Sub

    Private Sub txtKey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKey.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdEnter.PerformClick()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Before a document exists, this line throws, and the empty catch leaves the button as
            ' it was until the next tick.
            If WebBrowser1.Document.Title = "" Then
                cmdEnter.Enabled = False
            Else
                cmdEnter.Enabled = True
                Timer1.Enabled = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation, so the page reloads each time the form regains focus.
        WebBrowser1.Navigate("https://www.licensecheck.example/status.html")
    End Sub


    Private Sub frmReg_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        _myVerifyNumber = ""
    End Sub

    Private Sub frmReg_MinimumSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MinimumSizeChanged

    End Sub
End Class
