''' <summary>
''' Plays every level of the level file on one game in order, using a fixed move list per level.
''' Solve passes each pair of a level's list to Place, which gives the NEXT piece the listed number
''' of turns and lays it on the tile, so the moves rely on the queue that level deals. The test
''' checks each level passes without a message box, shows the end form for that mission, and that
''' leaving the form after level 5 shows "Mission Mode" and returns to level 1.
''' </summary>
Public Class MissionTests
    ''' <summary>
    ''' A way through each level of Levels.csv: tile and NEXT clicks before placing, for each
    ''' preset piece in order.
    ''' </summary>
    Friend Shared ReadOnly Solutions As Integer()()() = {
        New Integer()() {({4, 1}), ({12, 1}), ({13, 3}), ({21, 1}), ({29, 1}), ({37, 0}), ({36, 2}), ({44, 1}), ({52, 1})},
        New Integer()() {({2, 1}), ({10, 1}), ({11, 0}), ({6, 1}), ({14, 0}), ({13, 0}), ({12, 2}), ({20, 1}), ({28, 1}), ({36, 1}), ({44, 1}), ({52, 1})},
        New Integer()() {({1, 1}), ({9, 1}), ({17, 1}), ({18, 0}), ({19, 2}), ({27, 1}), ({35, 1}), ({43, 1}), ({51, 1}), ({20, 0}), ({21, 0}), ({22, 0}), ({23, 3}), ({31, 1}), ({39, 1}), ({47, 1}), ({55, 1})},
        New Integer()() {({3, 1}), ({11, 0}), ({10, 0}), ({9, 2}), ({17, 1}), ({25, 1}), ({33, 1}), ({41, 1}), ({49, 1}), ({8, 1}), ({16, 1}), ({24, 0}), ({23, 0}), ({22, 2}), ({30, 1}), ({38, 1}), ({46, 1}), ({54, 1})},
        New Integer()() {({2, 1}), ({10, 1}), ({18, 1}), ({19, 0}), ({5, 1}), ({13, 0}), ({12, 2}), ({20, 3}), ({7, 1}), ({15, 1}), ({23, 1}), ({31, 0}), ({30, 0}), ({29, 0}), ({28, 1}), ({36, 1}), ({44, 1}), ({52, 1})}}

    ''' <summary>
    ''' The level is counted from 1, so level 1 uses Solutions(0).
    ''' </summary>
    Friend Shared Sub Solve(ByVal g As frmgame, ByVal level As Integer)
        For Each move As Integer() In Solutions(level - 1)
            Place(g, move(0), move(1))
        Next
    End Sub

    <Fact>
    Public Sub EveryLevelCanBeCompletedInTurn()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 For level As Integer = 1 To 5
                     Assert.Equal("Level: " & level, g.lbllevel.Text)
                     Solve(g, level)
                     Assert.Equal("", Answer(Sub() g.btngo.PerformClick()))
                     Assert.True(EndMissionForm.Visible)
                     Assert.Equal("Mission " & level & ":", EndMissionForm.lblmissionno.Text)
                     If level = 5 Then
                         ' Until the form is left, a reset behind it replays the mission played.
                         Answer(Sub() g.btnreset.PerformClick(), "Yes")
                         Assert.Equal("Level: 5", g.lbllevel.Text)
                     End If
                     ' Leaving the end form returns the captions of any boxes it opens; only after
                     ' level 5 is one expected.
                     Dim shown As String = Answer(Sub() EndMissionForm.Button1.PerformClick())
                     Assert.Equal(If(level = 5, "Mission Mode", ""), shown)
                 Next
                 Assert.Equal("Level: 1", g.lbllevel.Text)
             End Sub)
    End Sub
End Class
