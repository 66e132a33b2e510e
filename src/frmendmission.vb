Public Class frmendmission

    Private nameText As String = "Nothing"
    Public Sub New()
        '---------------------------------------------------------------------------------------------------
        ' Purpose: Constructor.
        ' Date Last Modified: 8 March 2004
        '---------------------------------------------------------------------------------------------------

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
        GameForm.level += 1
        ' A level above the total number of levels means the final mission has just been
        ' completed.
        If GameForm.level > GameForm.totalnumberoflevels Then
            MessageBox.Show("Congratulations!  You have completed Pocket Pipes Demo!", "Mission Mode", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
            GameForm.level = 1
        End If
        ' Runs after the level is wound back to one, so the reset game starts from the updated
        ' level.
        GameForm.Reset_App()
    End Sub
End Class
