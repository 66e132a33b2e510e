''' <summary>
''' Checks that the unlocked level outlives an exit: level 1 is passed, the menu's exit is pressed,
''' and a new game started afterwards opens on level 2 with the back button showing. The exit writes
''' current.ppg, so the file's text is kept first and written back in the Finally block whether the
''' test passes or not.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub ExitGameKeepsTheLevelForTheNextStart()
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmgame).Assembly.Location), "current.ppg")
        Dim saved As String = IO.File.ReadAllText(file)
        Try
            OnUi(Sub()
                     Dim g As frmgame = StartGame()
                     MissionTests.Solve(g, 1)
                     g.btngo.PerformClick()
                     EndMissionForm.Button1.PerformClick()
                     ' The exit saves the reached level to current.ppg.
                     MenuForm.btnexit.PerformClick()
                     ' The exit's quit message ends the loop it reaches, as the program's end would.
                     Application.DoEvents()
                     g = StartGame()
                     Assert.Equal({"Level: 2", "Time: " & LevelField(2, 42), "True"}, {g.lbllevel.Text, g.lbltime.Text, CStr(g.btnback.Visible)})
                     g.btnback.PerformClick()
                     Assert.True(g.btnforward.Visible)
                 End Sub)
        Finally
            IO.File.WriteAllText(file, saved)
        End Try
    End Sub
End Class
