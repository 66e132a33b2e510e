''' <summary>
''' Plays the game as a player does: all forms live on one thread of their own, the game starts
''' as the program starts it, controls are clicked and message boxes are answered.
''' </summary>
Friend Module Play
    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Threading.Thread
    Private game As frmgame

    ''' <summary>
    ''' Runs body on the forms' thread and waits for it; a failed assertion there fails the test.
    ''' </summary>
    Sub OnUi(ByVal body As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Threading.Thread(Sub()
                                                    For Each job As Action In work.GetConsumingEnumerable()
                                                        job()
                                                    Next
                                                End Sub)
                uiThread.IsBackground = True
                uiThread.SetApartmentState(Threading.ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Ends the last game, then starts frmgame as the program does and answers its Demo Mode
    ''' message. The clock waits behind the menu, as at a real start.
    ''' </summary>
    Function StartGame() As frmgame
        If game IsNot Nothing Then game.Timer1.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        EndMissionForm = Nothing
        FailForm = Nothing
        game = New frmgame()
        Assert.Equal("Demo Mode", Answer(Sub() game.Show()))
        Return game
    End Function

    ''' <summary>
    ''' Runs action, pressing the named button on each message box it opens, after whileOpen runs
    ''' if given. Returns the boxes' captions, joined by "; ".
    ''' </summary>
    Function Answer(ByVal action As Action, Optional ByVal button As String = "OK", Optional ByVal whileOpen As Action = Nothing) As String
        Dim captions As New List(Of String)
        Dim answered As New List(Of Form)
        Dim watch As New Timer()
        watch.Interval = 50
        AddHandler watch.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.Modal And Not answered.Contains(f) Then
                                           answered.Add(f)
                                           captions.Add(f.Text)
                                           If whileOpen IsNot Nothing Then whileOpen()
                                           For Each b As Button In f.Controls.OfType(Of Button)()
                                               If b.Text.Replace("&", "") = button Then b.PerformClick()
                                           Next
                                       End If
                                   Next
                               End Sub
        watch.Start()
        action()
        watch.Stop()
        watch.Dispose()
        Return String.Join("; ", captions)
    End Function

    ''' <summary>
    ''' Clicks a control as a mouse click does, raising its Click event.
    ''' </summary>
    Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A board control by its designer name, such as Tile12 or In3.
    ''' </summary>
    Function Part(ByVal g As frmgame, ByVal name As String) As PictureBox
        Return CType(GetType(frmgame).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(g), PictureBox)
    End Function

    ''' <summary>
    ''' Turns the NEXT piece the given number of steps, then places it on the tile.
    ''' </summary>
    Sub Place(ByVal g As frmgame, ByVal tile As Integer, Optional ByVal turns As Integer = 0)
        For i As Integer = 1 To turns
            Click(g.PBNext)
        Next
        Click(Part(g, "Tile" & tile))
    End Sub

    ''' <summary>
    ''' Pumps the forms' messages, so timers tick, until the condition holds or the seconds pass.
    ''' </summary>
    Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 5)
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() And Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Field n (from 1) of a level's line in Levels.csv, read beside the program.
    ''' </summary>
    Function LevelField(ByVal level As Integer, ByVal n As Integer) As String
        Dim folder As String = IO.Path.GetDirectoryName(GetType(frmgame).Assembly.Location)
        Return IO.File.ReadAllLines(IO.Path.Combine(folder, "Levels.csv"))(level + 1).Split(","c)(n - 1)
    End Function
End Module
