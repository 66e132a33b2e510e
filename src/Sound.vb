''' <summary>
''' One sound effect, read from a wav stream such as an embedded resource. Play starts it and
''' returns at once, so the game is not held up while it sounds. Plays of one sound take turns:
''' each waits until the one before it has ended. Different sounds may sound together.
''' </summary>
Public Class Sound
    Private player As System.Media.SoundPlayer

    Public Sub New(ByVal wav As System.IO.Stream)
        player = New System.Media.SoundPlayer(wav)
    End Sub

    Public Sub Play()
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf PlayInTurn)
    End Sub

    Private Sub PlayInTurn(ByVal state As Object)
        SyncLock player
            player.PlaySync()
        End SyncLock
    End Sub
End Class
