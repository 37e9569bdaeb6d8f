Imports ZenleLia

Public Class StartTests

    <Fact>
    Public Sub ProgramStartsOnAFreshDatabaseWithTheTrialAndTheLibrary()
        Using run As New ProgramRun()
            Assert.True(File.Exists(ProgramRun.Database))
            Assert.Equal(Today, CDate(ProgramRun.Query("SELECT instDate FROM userSettings WHERE ID = 1")(0)(0)))
            Assert.Contains("Version " & Module1._SSVersion, run.Home.Text)
            Assert.DoesNotContain("FREE VERSION", run.Home.Text)
            Assert.Equal(ProgramRun.Songs, run.Home.ComboBox1.Items.Cast(Of String)().ToArray())
            Assert.False(run.Home.Button6.Visible)
        End Using
    End Sub

End Class
