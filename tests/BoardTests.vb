''' <summary>
''' Drives level-mode play on frmgame through the Play helpers: each test starts a fresh game on the
''' forms' thread with OnUi and StartGame, clicks tiles, the NEXT piece, the bomb and buttons, and
''' checks labels and forms. Expected values come from Levels.csv through LevelField, so the tests
''' follow the file: field 42 is the time, 43 the pipe allowance, 41 the open pipes allowed and 44
''' the multiplier, while field 2 counts the blocker tiles listed from field 3.
''' MissionTests.Solutions supplies move lists that complete levels. Tests that need the clock first
''' press Resume on MenuForm, since the clock waits behind the menu at start.
''' </summary>
Public Class BoardTests
    ''' <summary>
    ''' Builds the pipe counter's text, so Pipes(12) gives "Pipes: 12".
    ''' </summary>
    Private Shared Function Pipes(ByVal n As Integer) As String
        Return "Pipes: " & n
    End Function

    <Fact>
    Public Sub ClickingAnEmptyTileLaysTheNextPieceAndMovesTheQueueUp()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 Dim allowance As Integer = CInt(LevelField(1, 43))
                 ' Keeps the five queue images from before any placing; they are later compared by
                 ' reference with Assert.Same.
                 Dim queue As Image() = {g.PBNext.Image, g.PBN1.Image, g.PBN2.Image, g.PBN3.Image, g.PBN4.Image}
                 Place(g, 1)
                 Assert.Same(queue(0), g.Tile1.Image)
                 ' After one placing, each remaining image has moved up one slot: the old PBN1
                 ' image is now in PBNext, and so on down to PBN4's old image in PBN3.
                 Assert.Equal(queue.Skip(1), {g.PBNext.Image, g.PBN1.Image, g.PBN2.Image, g.PBN3.Image})
                 ' The counter counts down from the allowance, one per pipe laid.
                 Assert.Equal(Pipes(allowance - 1), g.lbltilecount.Text)
                 ' A placed pipe and a blocker take nothing from the queue.
                 Place(g, 1)
                 ' Field 3 is the first blocker's tile number, so this click lands on a blocker.
                 Place(g, CInt(LevelField(1, 3)))
                 ' Both clicks were refused, so the queue and the counter are as they were after
                 ' the first placing.
                 Assert.Same(queue(0), g.Tile1.Image)
                 Assert.Same(queue(1), g.PBNext.Image)
                 Assert.Equal(Pipes(allowance - 1), g.lbltilecount.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub APieceIsLaidAsTurnedAndFourTurnsBringItBack()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 ' Each move is a pair of tile number and number of NEXT clicks before placing.
                 Dim moves As Integer()() = MissionTests.Solutions(0)
                 ' Level 1's first piece must stand upright under the entry: laid flat, it stops
                 ' the water.
                 Place(g, moves(0)(0), moves(0)(1) - 1)
                 For Each move As Integer() In moves.Skip(1)
                     Place(g, move(0), move(1))
                 Next
                 ' Any message box caption is returned, so "Try again" means the network was
                 ' judged incomplete.
                 Assert.Equal("Try again", Answer(Sub() g.btngo.PerformClick()))
                 ' Answering Yes to the reset prompt clears the board so the level can be laid
                 ' again.
                 Answer(Sub() g.btnreset.PerformClick(), "Yes")
                 ' Four turns more than the solution's count give the same orientation, for
                 ' example one turn becoming five.
                 Place(g, moves(0)(0), moves(0)(1) + 4)
                 For Each move As Integer() In moves.Skip(1)
                     Place(g, move(0), move(1))
                 Next
                 ' An empty caption list means no message box opened, so the level counted as
                 ' passed.
                 Assert.Equal("", Answer(Sub() g.btngo.PerformClick()))
                 Assert.True(EndMissionForm.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheBombClearsOnePlacedPipeForTenSeconds()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 Dim allowance As Integer = CInt(LevelField(1, 43))
                 ' Part fetches the blocker's PictureBox by its designer name.
                 Dim blocker As PictureBox = Part(g, "Tile" & LevelField(1, 3))
                 Place(g, 1)
                 ' Armed and disarmed again, the bomb clears nothing.
                 Click(g.PBBomb)
                 Click(g.PBBomb)
                 Click(g.Tile1)
                 Assert.Equal(Pipes(allowance - 1), g.lbltilecount.Text)
                 ' Armed, it refuses an empty tile and a blocker and stays armed for a pipe.
                 Click(g.PBBomb)
                 Click(g.Tile2)
                 Click(blocker)
                 Click(g.Tile1)
                 ' The counter back at the full allowance shows the cleared pipe was returned.
                 Assert.Equal(Pipes(allowance), g.lbltilecount.Text)
                 ' It disarms after one use, so the cleared tile takes a new pipe.
                 Place(g, 1)
                 Assert.Equal(Pipes(allowance - 1), g.lbltilecount.Text)
                 ' Seven more bring 80 seconds down to 10; then it does nothing.
                 For i As Integer = 1 To 8
                     Click(g.PBBomb)
                     Click(g.Tile1)
                     Place(g, 1)
                 Next
                 ' Tile1 ends holding a pipe whether the last bomb worked or not, so the counter
                 ' stays one below the allowance.
                 Assert.Equal(Pipes(allowance - 1), g.lbltilecount.Text)
                 MenuForm.btnResume.PerformClick()
                 ' The label keeps the start time until the clock ticks; that first tick shows 90
                 ' less eight bombs at ten seconds less one second, which is 9.
                 WaitFor(Function() g.lbltime.Text <> "Time: " & LevelField(1, 42))
                 Assert.Equal("Time: 9", g.lbltime.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub GoOnAnIncompleteNetworkSaysSoAndTheClockRunsAgain()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 ' Resume starts the clock so there is something for the message box to stop.
                 MenuForm.btnResume.PerformClick()
                 Dim ticking As Boolean = True
                 ' whileOpen samples timerticking while the box is still open.
                 Assert.Equal("Try again", Answer(Sub() g.btngo.PerformClick(), whileOpen:=Sub() ticking = frmgame.timerticking))
                 Assert.False(ticking)
                 ' Once the box is answered, the clock runs again.
                 Assert.True(frmgame.timerticking)
             End Sub)
    End Sub

    <Fact>
    Public Sub ACompleteMissionIsScoredAndUnlocksTheNextLevel()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 MenuForm.btnResume.PerformClick()
                 ' Waiting for one tick makes the time taken at least a second.
                 WaitFor(Function() g.lbltime.Text <> "Time: 90")
                 MissionTests.Solve(g, 1)
                 ' Substring(6) drops "Time: " to leave the seconds remaining.
                 Dim left As Integer = CInt(g.lbltime.Text.Substring(6))
                 Assert.Equal("", Answer(Sub() g.btngo.PerformClick()))
                 Dim f As frmendmission = EndMissionForm
                 Dim seconds As Integer = CInt(LevelField(1, 42))
                 Dim open As Integer = CInt(LevelField(1, 41))
                 Dim allowance As Integer = CInt(LevelField(1, 43))
                 Dim used As Integer = MissionTests.Solutions(0).Length
                 ' Ten points per second left, a hundred per open pipe allowed and twenty per pipe
                 ' not used; for example 80 left, 1 open allowed and 3 pipes spare give 800 + 100
                 ' + 60 = 960.
                 Dim subtotal As Integer = left * 10 + open * 100 + (allowance - used) * 20
                 Assert.Equal({"Mission 1:", seconds & " sec", (seconds - left) & " sec", CStr(open), "0", CStr(allowance), CStr(used),
                               CStr(left * 10), CStr(open * 100), CStr((allowance - used) * 20), CStr(subtotal), "x" & LevelField(1, 44), CStr(subtotal * CInt(LevelField(1, 44)))},
                              {f.lblmissionno.Text, f.lbltimeallowedinput.Text, f.lbltimetakeninput.Text, f.lblopenpipesallowedinput.Text, f.lblopenpipestakeninput.Text, f.lbltilesallowedinput.Text, f.lbltilestakeninput.Text,
                               f.lbltimebonus.Text, f.lblopenpipebonus.Text, f.lbltilebonus.Text, f.lblsubtotal.Text, f.lblmultiplier.Text, f.lblgrandtotal.Text})
                 ' Passing level 1 raises the highest unlocked level to 2.
                 Assert.Equal(2, g.maxlevel)
                 ' Button1 on the end form moves play on to level 2 with its own time and
                 ' allowance.
                 f.Button1.PerformClick()
                 Assert.Equal({"Level: 2", "Time: " & LevelField(2, 42), Pipes(CInt(LevelField(2, 43)))}, {g.lbllevel.Text, g.lbltime.Text, g.lbltilecount.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub AFailedMissionGivesEachReasonAndTryAgainResetsTheBoard()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 ' Level 1 laid with four pipes over its allowance.
                 MissionTests.Solve(g, 1)
                 ' Four extra pipes on tiles away from the solution push the count over the
                 ' allowance.
                 For Each tile As Integer In {49, 50, 51, 41}
                     Place(g, tile)
                 Next
                 g.btngo.PerformClick()
                 ' The solution's length plus the four extras, less the allowance, is how many
                 ' pipes too many were laid.
                 Dim overBy As Integer = MissionTests.Solutions(0).Length + 4 - CInt(LevelField(1, 43))
                 Assert.Equal("Mission 1 Failed" & vbCr & "You used " & (CInt(LevelField(1, 43)) + overBy) & " pipes!" & vbCr & "(That's " & overBy & " too many)", FailForm.Label1.Text)
                 ' Button1 on the fail form resets the board, so the counter returns to the full
                 ' allowance.
                 FailForm.Button1.PerformClick()
                 Assert.Equal(Pipes(CInt(LevelField(1, 43))), g.lbltilecount.Text)
                 MissionTests.Solve(g, 1)
                 g.btngo.PerformClick()
                 EndMissionForm.Button1.PerformClick()
                 ' Level 2 with its tee turned up: the left branch and the tee's top stay open.
                 Dim moves As Integer()() = MissionTests.Solutions(1)
                 For i As Integer = 0 To moves.Length - 1
                     ' Tile 12's piece gets one turn instead of its listed count, which turns the
                     ' tee up.
                     Place(g, moves(i)(0), If(moves(i)(0) = 12, 1, moves(i)(1)))
                 Next
                 For Each tile As Integer In {49, 50, 51, 41}
                     Place(g, tile)
                 Next
                 g.btngo.PerformClick()
                 Dim text As String = FailForm.Label1.Text
                 ' Level 2's twelve moves plus the four extras make 16 pipes, one over.
                 Assert.StartsWith("Mission 2 Failed" & vbCr & "You used 16 pipes!" & vbCr & "(That's 1 too many)", text)
                 Assert.EndsWith(vbCr & "You left 2 open pipes!" & vbCr & "(That's 1 too many)", text)
                 ' The clock was never resumed, so running out of time is not among the reasons.
                 Assert.DoesNotContain("Time", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheClockCountsDownWhileRunningTurnsRedAndFailsTheMissionAtZero()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 ' The forms' messages are pumped for over a second, yet the time holds because
                 ' the clock waits behind the menu.
                 Threading.Thread.Sleep(1200)
                 Application.DoEvents()
                 Assert.Equal("Time: 90", g.lbltime.Text)
                 MenuForm.btnResume.PerformClick()
                 WaitFor(Function() g.lbltime.Text <> "Time: 90")
                 Assert.Equal("Time: 89", g.lbltime.Text)
                 WaitFor(Function() g.lbltime.Text <> "Time: 89")
                 Assert.Equal("Time: 88", g.lbltime.Text)
                 Assert.Equal(Color.Black, g.lbltime.ForeColor)
                 ' Eight bombs take 80 seconds.
                 For i As Integer = 1 To 8
                     Place(g, 1)
                     Click(g.PBBomb)
                     Click(g.Tile1)
                 Next
                 ' Below ten seconds the time label turns red.
                 WaitFor(Function() CInt(g.lbltime.Text.Substring(6)) < 10)
                 Assert.Equal(Color.Red, g.lbltime.ForeColor)
                 ' Twelve seconds allow the last ten or so to run out.
                 WaitFor(Function() FailForm IsNot Nothing AndAlso FailForm.Visible, 12)
                 Assert.Equal("Mission 1 Failed" & vbCr & "You are out of Time!", FailForm.Label1.Text)
                 FailForm.Button1.PerformClick()
                 ' Answering the fail form restores the level's time, allowance and black label.
                 Assert.Equal({"Time: 90", Pipes(CInt(LevelField(1, 43)))}, {g.lbltime.Text, g.lbltilecount.Text})
                 Assert.Equal(Color.Black, g.lbltime.ForeColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub ResetMenuPauseAndResumeStopAndStartTheClock()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 Dim allowance As Integer = CInt(LevelField(1, 43))
                 Dim ticking As Boolean = True
                 ' Records the clock's state while a message box is open.
                 Dim stops As Action = Sub() ticking = frmgame.timerticking
                 MenuForm.btnResume.PerformClick()
                 Place(g, 1)
                 ' Answering No to the reset prompt keeps the board, so the pipe already laid
                 ' still counts.
                 Assert.Equal("Restart", Answer(Sub() g.btnreset.PerformClick(), "No", stops))
                 Assert.Equal({Pipes(allowance - 1), "True", "False"}, {g.lbltilecount.Text, CStr(frmgame.timerticking), CStr(ticking)})
                 ticking = True
                 Answer(Sub() g.btnreset.PerformClick(), "Yes", stops)
                 Assert.Equal({Pipes(allowance), "True", "False"}, {g.lbltilecount.Text, CStr(frmgame.timerticking), CStr(ticking)})
                 ' No on the menu prompt keeps the game on screen with its clock running.
                 Assert.Equal("Exit to Menu?", Answer(Sub() g.btnMenu.PerformClick(), "No"))
                 Assert.False(MenuForm.Visible)
                 Assert.True(frmgame.timerticking)
                 ticking = True
                 ' The pause box stops the clock while it is open and starts it again once
                 ' answered.
                 Assert.Equal("Pause", Answer(Sub() g.btnpause.PerformClick(), whileOpen:=stops))
                 Assert.Equal({"True", "False"}, {CStr(frmgame.timerticking), CStr(ticking)})
                 ' Yes leaves for the menu, and the clock stays stopped there.
                 Answer(Sub() g.btnMenu.PerformClick(), "Yes")
                 Assert.True(MenuForm.Visible)
                 Assert.False(frmgame.timerticking)
                 ' Resume Current Game hides the menu and starts the clock again.
                 MenuForm.btnResume.PerformClick()
                 Assert.False(MenuForm.Visible)
                 Assert.True(frmgame.timerticking)
             End Sub)
    End Sub

    <Fact>
    Public Sub LevelButtonsMoveBetweenLevelOneAndTheHighestUnlocked()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 ' At first only level 1 is unlocked, so neither level button shows.
                 Assert.False(g.btnback.Visible Or g.btnforward.Visible)
                 MissionTests.Solve(g, 1)
                 g.btngo.PerformClick()
                 EndMissionForm.Button1.PerformClick()
                 Assert.Equal({"Level: 2", "True", "False"}, {g.lbllevel.Text, CStr(g.btnback.Visible), CStr(g.btnforward.Visible)})
                 ' Going back loads level 1's time, and forward shows because level 2 is unlocked.
                 g.btnback.PerformClick()
                 Assert.Equal({"Level: 1", "Time: " & LevelField(1, 42), "False", "True"}, {g.lbllevel.Text, g.lbltime.Text, CStr(g.btnback.Visible), CStr(g.btnforward.Visible)})
                 g.btnforward.PerformClick()
                 Assert.Equal({"Level: 2", "Time: " & LevelField(2, 42), "True", "False"}, {g.lbllevel.Text, g.lbltime.Text, CStr(g.btnback.Visible), CStr(g.btnforward.Visible)})
             End Sub)
    End Sub
End Class
