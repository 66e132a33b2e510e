' A menu form whose buttons drive the game: resume hides the menu and sets the game's timer flag,
' the mode button flips level mode and then resets the game, and exit saves settings before
' closing the application.
Option Explicit On 
Public Class frmmenu
    Private Sub btnResume_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResume.Click
        Me.Hide()
        frmgame.timerticking = True

    End Sub


    ''' <summary>
    ''' Whichever way levelmode flips, timerticking is set and the menu is hidden, then Reset_App
    ''' runs on GameForm.
    ''' </summary>
    Private Sub btnMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnswitch.Click
        If frmgame.levelmode = True Then
            frmgame.levelmode = False
            frmgame.timerticking = True
            Me.Hide()
        Else
            frmgame.levelmode = True
            frmgame.timerticking = True
            Me.Hide()

        End If
        GameForm.Reset_App()

    End Sub

    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Settings are written before Application.Exit, which closes all forms.
        GameForm.writecurrentsettings()
        Application.Exit()
    End Sub

    
    Private Sub pbbackgroundimage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbbackgroundimage.Paint
        Dim font1 As Font = New Font("Microsoft Sans Serif", 7, FontStyle.Bold)
        Dim brush1 As SolidBrush = New SolidBrush(Color.Black)
        e.Graphics.DrawString("© 2005 Alex Morgan  www.puzzleworks.example", font1, brush1, 18, 282)
        Dim brush2 As SolidBrush = New SolidBrush(Color.White)
        e.Graphics.DrawString("Demo V1.0", font1, brush2, 176, 56)
        ' The font and brushes are created on every paint and disposed here to release their GDI
        ' resources.
        font1.Dispose()
        brush1.Dispose()
        brush2.Dispose()
    End Sub
End Class
