Namespace My

    Partial Friend Class MyApplication

        ' An error that leaves an event handler shows Windows Forms' error dialog, as it does on
        ' Windows: Continue goes back to the program and Quit ends it. Mono, with no handler,
        ' ends the program at once instead.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf showThreadException
        End Sub

        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            RemoveHandler System.Windows.Forms.Application.ThreadException, AddressOf showThreadException
        End Sub

        Private Sub showThreadException(sender As Object, e As System.Threading.ThreadExceptionEventArgs)
            Using dialog As New System.Windows.Forms.ThreadExceptionDialog(e.Exception)
                If dialog.ShowDialog() = System.Windows.Forms.DialogResult.Abort Then
                    System.Windows.Forms.Application.Exit()
                End If
            End Using
        End Sub

    End Class
End Namespace
