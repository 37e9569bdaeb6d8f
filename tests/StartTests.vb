Imports ZenleLia

''' <summary>
''' Startup on an empty database, and the error dialog a handler's exception brings up, are
''' exercised here.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ProgramStartsOnAFreshDatabaseWithTheTrialAndTheLibrary()
        Using run As New ProgramRun()
            ' A fresh start creates the database, records today as the install date and fills the
            ' song box from the library.
            Assert.True(File.Exists(ProgramRun.Database))
            Assert.Equal(Today, CDate(ProgramRun.Query("SELECT instDate FROM userSettings WHERE ID = 1")(0)(0)))
            Assert.Contains("Version " & Module1._SSVersion, run.Home.Text)
            Assert.DoesNotContain("FREE VERSION", run.Home.Text)
            Assert.Equal(ProgramRun.Songs, run.Home.ComboBox1.Items.Cast(Of String)().ToArray())
            Assert.False(run.Home.Button6.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AnErrorLeavingAClickShowsTheErrorDialogWhereContinueGoesOnAndQuitEnds()
        ' start:=False keeps the program from starting, so the test runs the application itself at
        ' the Run call below.
        Using run As New ProgramRun(start:=False)
            ' Real mouse clicks, which the program's message loop takes as a user's.
            Dim clickOn = Sub(target As Control)
                              ' Point (5, 5) inside the control is turned into screen coordinates
                              ' so xdotool can click there.
                              Dim spot = target.PointToScreen(New Drawing.Point(5, 5))
                              Process.Start("xdotool", "mousemove " & spot.X & " " & spot.Y & " click 1")
                          End Sub
            Dim dialogs As New List(Of String)
            Dim clicks As Integer = 0
            ' The timer ticks on the program's own message loop while Run blocks. Each tick either
            ' answers a dialog or makes the next click.
            Dim clock As New Timer With {.Interval = 200}
            AddHandler clock.Tick,
                Sub()
                    Dim home = Application.OpenForms.OfType(Of myHome)().FirstOrDefault()
                    Dim dialog = Application.OpenForms.OfType(Of ThreadExceptionDialog)().FirstOrDefault()
                    ' Requiring fewer dialogs than clicks records each dialog once, even though it
                    ' stays open across several ticks.
                    If dialog IsNot Nothing AndAlso dialog.Visible AndAlso dialogs.Count < clicks Then
                        dialogs.Add(String.Join(" ", dialog.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                        ' Mono names Continue and Quit Ignore and Abort.
                        Dim answer = If(dialogs.Count = 1, DialogResult.Ignore, DialogResult.Abort)
                        clickOn(dialog.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = answer))
                    ElseIf home IsNot Nothing AndAlso home.Visible AndAlso dialog Is Nothing AndAlso dialogs.Count = clicks Then
                        ' After Continue the main window still answers.
                        If clicks = 1 Then home.cmdSelected.PerformClick()
                        ' A fault put into the song box's click stands for any error a handler leaves.
                        If clicks = 0 Then AddHandler home.ComboBox1.Click, Sub() Throw New InvalidOperationException("A fault in a click")
                        clicks += 1
                        clickOn(home.ComboBox1)
                    End If
                End Sub
            clock.Start()
            Call New Global.ZenleLia.My.MyApplication().Run({})
            clock.Stop()
            ' Two dialogs, the message from the middle click, and no main window left together
            ' show that the program ended after the second answer.
            Assert.Equal(2, dialogs.Count)
            Assert.Contains("A fault in a click", dialogs(0))
            Assert.Equal("Please select a song.", run.Shown.Single())
            Assert.Empty(Application.OpenForms.OfType(Of myHome)())
        End Using
    End Sub

End Class
