''' <summary>
''' One sound effect, read from a wav stream such as an embedded resource. Play starts it and
''' returns at once, so the game is not held up while it sounds.
''' </summary>
Public Class Sound
    Private player As System.Media.SoundPlayer

    Public Sub New(ByVal wav As System.IO.Stream)
        player = New System.Media.SoundPlayer(wav)
    End Sub

    Public Sub Play()
        player.Play()
    End Sub
End Class
