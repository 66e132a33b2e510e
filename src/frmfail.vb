Public Class frmfail
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Shared titletext As String
    Public Shared bodytext As String
    Private Sub Button1_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles Button1.Click
        ' Hide rather than Close keeps this instance undisposed, so it can be shown again after
        ' the restart.
        Me.Hide()
        Module1.GameForm.Reset_App()

    End Sub

    ''' <summary>
    ''' Text position is relative to PictureBox1, which starts at the form's corner; y 90 sits above
    ''' Label1's top at 128.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' ********************************************************
        ' * Purpose: This method places the Screen Title at the top of the form
        ' ********************************************************


        ' Declare local objects and variables
        Dim titlefont As New Font("Tahoma", 11, FontStyle.Bold)
        Dim redBrush As System.Drawing.SolidBrush
        redBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Red)

        ' Place the Main Title text on the form 
        e.Graphics.DrawString("You Have Failed", titlefont, redBrush, 59, 90)

        ' Destroy objects
        titlefont.Dispose()
        ' Both are created on every repaint, so both are disposed each time.
        redBrush.Dispose()

    End Sub
End Class
