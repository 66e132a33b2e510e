''' <summary>
''' Checks a new game's opening state against level 1 of the level file, and that clicking each of
''' its blockers leaves the pipe count unchanged.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsLevelOneOfTheLevelFile()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 Assert.True(g.Visible And MenuForm.Visible)
                 Assert.Equal("Level: 1", g.lbllevel.Text)
                 Assert.Equal("Time: " & LevelField(1, 42), g.lbltime.Text)
                 Assert.Equal("Open: " & LevelField(1, 41), g.lblmaxopen.Text)
                 Dim allowance As String = "Pipes: " & LevelField(1, 43)
                 Assert.Equal(allowance, g.lbltilecount.Text)
                 ' A blocker takes no pipe.
                 For b As Integer = 1 To CInt(LevelField(1, 2))
                     Place(g, CInt(LevelField(1, 2 + b)))
                     Assert.Equal(allowance, g.lbltilecount.Text)
                 Next
             End Sub)
    End Sub
End Class
