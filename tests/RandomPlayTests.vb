''' <summary>
''' Random play is locked in the demo; these tests set frmgame.levelmode themselves.
''' </summary>
Public Class RandomPlayTests
    Private Shared aside As Queue(Of Integer)

    Private Shared Function Setting(ByVal key As String) As Integer
        Dim folder As String = IO.Path.GetDirectoryName(GetType(frmgame).Assembly.Location)
        Return CInt(IO.File.ReadAllLines(IO.Path.Combine(folder, "current.ppg")).First(Function(l) l.StartsWith(key & "=")).Substring(key.Length + 1))
    End Function

    Private Shared Function Marked(ByVal g As frmgame, ByVal side As String) As Integer()
        Return Enumerable.Range(1, 8).Where(Function(c) Part(g, side & c).Image IsNot Nothing).ToArray()
    End Function

    ''' <summary>
    ''' The code of the NEXT piece, which the blank placeholder art does not show.
    ''' </summary>
    Private Shared Function NextCode(ByVal g As frmgame) As Integer
        Return CType(GetType(frmgame).GetField("currentnext", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(g), Integer())(1)
    End Function

    ''' <summary>
    ''' Lays the NEXT piece turned once on the tile as soon as it is one of the codes, laying the
    ''' pieces before it aside, away from the column. Returns the code laid.
    ''' </summary>
    Private Shared Function Lay(ByVal g As frmgame, ByVal tile As Integer, ByVal ParamArray codes As Integer()) As Integer
        While Not codes.Contains(NextCode(g))
            Place(g, aside.Dequeue())
            Threading.Thread.Sleep(2)
        End While
        Lay = NextCode(g)
        Place(g, tile, 1)
    End Function

    ''' <summary>
    ''' Deals random boards with one entry and one exit until both share a column, then lays
    ''' straights upright down its top six tiles. Returns the column.
    ''' </summary>
    Private Shared Function LayColumn(ByVal g As frmgame) As Integer
        frmgame.numberofentrypipes = 1
        frmgame.numberofexitpipes = 1
        frmgame.settings(3) = 0
        Do
            g.Reset_App()
        Loop Until Marked(g, "In")(0) = Marked(g, "Out")(0)
        Dim column As Integer = Marked(g, "In")(0)
        aside = New Queue(Of Integer)(Enumerable.Range(1, 56).Where(Function(t) (t - 1) Mod 8 + 1 <> column))
        For row As Integer = 0 To 5
            Lay(g, column + row * 8, 4)
        Next
        Return column
    End Function

    <Fact>
    Public Sub ARandomBoardFollowsTheSettings()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 frmgame.levelmode = False
                 g.Reset_App()
                 Assert.Equal(Setting("Entry_Pipes"), Marked(g, "In").Length)
                 Assert.Equal(Setting("Exit_Pipes"), Marked(g, "Out").Length)
                 Assert.Equal({"Random", "Time: " & Setting("Time"), "Pipes: 0"}, {g.lbllevel.Text, g.lbltime.Text, g.lbltilecount.Text})
                 Dim refused As New List(Of Integer)
                 For tile As Integer = 1 To 56
                     Dim before As String = g.lbltilecount.Text
                     Place(g, tile)
                     If g.lbltilecount.Text = before Then refused.Add(tile)
                 Next
                 Assert.Equal("Pipes: " & (56 - Setting("Blockers")), g.lbltilecount.Text)
                 Assert.All(refused, Sub(t) Assert.True(t > 8 And t < 49 And t Mod 8 > 1))
             End Sub)
    End Sub

    <Fact>
    Public Sub ARandomNetworkPassesOnlyWithNoOpenEndsAndTimeLeft()
        OnUi(Sub()
                 Dim g As frmgame = StartGame()
                 frmgame.levelmode = False
                 Lay(g, LayColumn(g) + 48, 4)
                 Assert.Equal("Congratulations", Answer(Sub() g.btngo.PerformClick()))
                 Assert.Equal("Pipes: 0", g.lbltilecount.Text)
                 Assert.True(frmgame.timerticking)
                 ' A tee or crossover at the foot leaves one or two ends open.
                 Dim column As Integer = LayColumn(g)
                 Dim open As Integer = If(Lay(g, column + 48, 3, 5) = 3, 2, 1)
                 g.btngo.PerformClick()
                 Assert.Equal("Random Mission Failed" & vbCr & "You left " & open & " Open Pipes!", FailForm.Label1.Text)
                 Assert.Equal("Pipes: 0", g.lbltilecount.Text)
                 FailForm.Button1.PerformClick()
                 ' The clock running out fails the board as well.
                 frmgame.settings(2) = 2
                 g.Reset_App()
                 FailForm.Label1.Text = ""
                 WaitFor(Function() FailForm.Label1.Text <> "", 5)
                 Assert.Equal("Random Mission Failed" & vbCr & "You are out of Time!", FailForm.Label1.Text)
             End Sub)
    End Sub
End Class
