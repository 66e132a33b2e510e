Partial Public Class frmmenu
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub


    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
Friend WithEvents Button2 As System.Windows.Forms.Button
Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnResume As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnswitch As System.Windows.Forms.Button
    Friend WithEvents pbbackgroundimage As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmmenu))
        Me.btnswitch = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnResume = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.pbbackgroundimage = New System.Windows.Forms.PictureBox()
        Me.btnswitch.Enabled = False
        Me.btnswitch.Location = New System.Drawing.Point(24, 120)
        Me.btnswitch.Size = New System.Drawing.Size(192, 24)
        Me.btnswitch.Text = "Switch to Random Play Mode"
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(24, 168)
        Me.Button2.Size = New System.Drawing.Size(192, 24)
        Me.Button2.Text = "Game Options"
        Me.btnResume.Location = New System.Drawing.Point(24, 88)
        Me.btnResume.Size = New System.Drawing.Size(192, 24)
        Me.btnResume.Text = "Resume Current Game"
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(24, 200)
        Me.Button4.Size = New System.Drawing.Size(192, 24)
        Me.Button4.Text = "View High Scores"
        Me.btnexit.Location = New System.Drawing.Point(24, 248)
        Me.btnexit.Size = New System.Drawing.Size(192, 24)
        Me.btnexit.Text = "Exit Game"
        Me.pbbackgroundimage.Image = CType(resources.GetObject("pbbackgroundimage.Image"), System.Drawing.Image)
        Me.pbbackgroundimage.Size = New System.Drawing.Size(246, 320)
        Me.ClientSize = New System.Drawing.Size(240, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnswitch)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnResume)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.pbbackgroundimage)
        Me.Text = "Pocket Pipes"

    End Sub

#End Region

End Class
