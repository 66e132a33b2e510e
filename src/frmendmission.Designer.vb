<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmendmission
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblmissionno As System.Windows.Forms.Label
    Friend WithEvents lblcomment As System.Windows.Forms.Label
    Friend WithEvents lbltimeallowedinput As System.Windows.Forms.Label
    Friend WithEvents lbltimeallowed As System.Windows.Forms.Label
    Friend WithEvents lbltimetakeninput As System.Windows.Forms.Label
    Friend WithEvents lbltimetaken As System.Windows.Forms.Label
    Friend WithEvents lblgrandtotal As System.Windows.Forms.Label
    Friend WithEvents lblsubtotal As System.Windows.Forms.Label
    Friend WithEvents lblopenpipebonus As System.Windows.Forms.Label
    Friend WithEvents lbltimebonus As System.Windows.Forms.Label
    Friend WithEvents lbltilebonus As System.Windows.Forms.Label
    Friend WithEvents lbltilestaken As System.Windows.Forms.Label
    Friend WithEvents lbltilestakeninput As System.Windows.Forms.Label
    Friend WithEvents lbltilesallowedinput As System.Windows.Forms.Label
    Friend WithEvents lbltilesallowed As System.Windows.Forms.Label
    Friend WithEvents lblopenallowed As System.Windows.Forms.Label
    Friend WithEvents lblopenpipestakeninput As System.Windows.Forms.Label
    Friend WithEvents lblopenpipesallowedinput As System.Windows.Forms.Label
    Friend WithEvents lblopenpipestaken As System.Windows.Forms.Label
    Friend WithEvents lblmultiplier As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmendmission))
        Me.lblsubtotal = New System.Windows.Forms.Label
        Me.lbltilestakeninput = New System.Windows.Forms.Label
        Me.lbltilesallowed = New System.Windows.Forms.Label
        Me.lbltilebonus = New System.Windows.Forms.Label
        Me.lbltilesallowedinput = New System.Windows.Forms.Label
        Me.lbltilestaken = New System.Windows.Forms.Label
        Me.lblopenallowed = New System.Windows.Forms.Label
        Me.lblopenpipesallowedinput = New System.Windows.Forms.Label
        Me.lblopenpipestaken = New System.Windows.Forms.Label
        Me.lblopenpipebonus = New System.Windows.Forms.Label
        Me.lblopenpipestakeninput = New System.Windows.Forms.Label
        Me.lblmissionno = New System.Windows.Forms.Label
        Me.lbltimetakeninput = New System.Windows.Forms.Label
        Me.lbltimebonus = New System.Windows.Forms.Label
        Me.lbltimetaken = New System.Windows.Forms.Label
        Me.lblmultiplier = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbltimeallowedinput = New System.Windows.Forms.Label
        Me.lbltimeallowed = New System.Windows.Forms.Label
        Me.lblcomment = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblgrandtotal = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        '
        'lblsubtotal
        '
        Me.lblsubtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblsubtotal.Location = New System.Drawing.Point(150, 124)
        Me.lblsubtotal.Size = New System.Drawing.Size(48, 16)
        Me.lblsubtotal.Text = "+44"
        Me.lblsubtotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbltilestakeninput
        '
        Me.lbltilestakeninput.Location = New System.Drawing.Point(126, 108)
        Me.lbltilestakeninput.Size = New System.Drawing.Size(48, 16)
        Me.lbltilestakeninput.Text = "39"
        '
        'lbltilesallowed
        '
        Me.lbltilesallowed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbltilesallowed.Location = New System.Drawing.Point(6, 92)
        Me.lbltilesallowed.Size = New System.Drawing.Size(120, 16)
        Me.lbltilesallowed.Text = "Pipes Allowed:"
        '
        'lbltilebonus
        '
        Me.lbltilebonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbltilebonus.Location = New System.Drawing.Point(174, 108)
        Me.lbltilebonus.Size = New System.Drawing.Size(24, 16)
        Me.lbltilebonus.Text = "+1"
        Me.lbltilebonus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbltilesallowedinput
        '
        Me.lbltilesallowedinput.Location = New System.Drawing.Point(126, 92)
        Me.lbltilesallowedinput.Size = New System.Drawing.Size(72, 16)
        Me.lbltilesallowedinput.Text = "40"
        '
        'lbltilestaken
        '
        Me.lbltilestaken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbltilestaken.Location = New System.Drawing.Point(6, 108)
        Me.lbltilestaken.Size = New System.Drawing.Size(120, 16)
        Me.lbltilestaken.Text = "Pipes Used"
        '
        'lblopenallowed
        '
        Me.lblopenallowed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblopenallowed.Location = New System.Drawing.Point(6, 58)
        Me.lblopenallowed.Size = New System.Drawing.Size(120, 16)
        Me.lblopenallowed.Text = "Open Pipes Allowed:"
        '
        'lblopenpipesallowedinput
        '
        Me.lblopenpipesallowedinput.Location = New System.Drawing.Point(126, 58)
        Me.lblopenpipesallowedinput.Size = New System.Drawing.Size(72, 16)
        Me.lblopenpipesallowedinput.Text = "4"
        '
        'lblopenpipestaken
        '
        Me.lblopenpipestaken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblopenpipestaken.Location = New System.Drawing.Point(6, 74)
        Me.lblopenpipestaken.Size = New System.Drawing.Size(120, 16)
        Me.lblopenpipestaken.Text = "Open Pipes"
        '
        'lblopenpipebonus
        '
        Me.lblopenpipebonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblopenpipebonus.Location = New System.Drawing.Point(174, 74)
        Me.lblopenpipebonus.Size = New System.Drawing.Size(24, 16)
        Me.lblopenpipebonus.Text = "+10"
        Me.lblopenpipebonus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblopenpipestakeninput
        '
        Me.lblopenpipestakeninput.Location = New System.Drawing.Point(126, 74)
        Me.lblopenpipestakeninput.Size = New System.Drawing.Size(48, 16)
        Me.lblopenpipestakeninput.Text = "3"
        '
        'lblmissionno
        '
        Me.lblmissionno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblmissionno.Location = New System.Drawing.Point(8, 4)
        Me.lblmissionno.Size = New System.Drawing.Size(76, 16)
        Me.lblmissionno.Text = "Mission 7: "
        Me.lblmissionno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbltimetakeninput
        '
        Me.lbltimetakeninput.Location = New System.Drawing.Point(126, 40)
        Me.lbltimetakeninput.Size = New System.Drawing.Size(48, 16)
        Me.lbltimetakeninput.Text = "67 sec"
        '
        'lbltimebonus
        '
        Me.lbltimebonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbltimebonus.Location = New System.Drawing.Point(174, 40)
        Me.lbltimebonus.Size = New System.Drawing.Size(24, 16)
        Me.lbltimebonus.Text = "+23"
        Me.lbltimebonus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbltimetaken
        '
        Me.lbltimetaken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbltimetaken.Location = New System.Drawing.Point(6, 40)
        Me.lbltimetaken.Size = New System.Drawing.Size(120, 16)
        Me.lbltimetaken.Text = "Time Taken:"
        '
        'lblmultiplier
        '
        Me.lblmultiplier.Location = New System.Drawing.Point(158, 144)
        Me.lblmultiplier.Size = New System.Drawing.Size(40, 20)
        Me.lblmultiplier.Text = "x2"
        Me.lblmultiplier.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(6, 144)
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.Text = "Difficulty:"
        '
        'lbltimeallowedinput
        '
        Me.lbltimeallowedinput.Location = New System.Drawing.Point(126, 24)
        Me.lbltimeallowedinput.Size = New System.Drawing.Size(72, 16)
        Me.lbltimeallowedinput.Text = "90 sec"
        '
        'lbltimeallowed
        '
        Me.lbltimeallowed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbltimeallowed.Location = New System.Drawing.Point(6, 24)
        Me.lbltimeallowed.Size = New System.Drawing.Size(120, 16)
        Me.lbltimeallowed.Text = "Time Allowed:"
        '
        'lblcomment
        '
        Me.lblcomment.Location = New System.Drawing.Point(84, 4)
        Me.lblcomment.Size = New System.Drawing.Size(112, 16)
        Me.lblcomment.Text = "Completed"
        Me.lblcomment.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Size = New System.Drawing.Size(240, 296)
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(6, 124)
        Me.Label11.Size = New System.Drawing.Size(120, 16)
        Me.Label11.Text = "Sub Total:"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(6, 166)
        Me.Label16.Size = New System.Drawing.Size(120, 16)
        Me.Label16.Text = "Grand Total:"
        '
        'lblgrandtotal
        '
        Me.lblgrandtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblgrandtotal.Location = New System.Drawing.Point(150, 166)
        Me.lblgrandtotal.Size = New System.Drawing.Size(48, 16)
        Me.lblgrandtotal.Text = "+44"
        Me.lblgrandtotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(16, 269)
        Me.Button1.Size = New System.Drawing.Size(204, 22)
        Me.Button1.Text = "Continue"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lbltimebonus)
        Me.Panel1.Controls.Add(Me.lbltimetaken)
        Me.Panel1.Controls.Add(Me.lblmultiplier)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lbltimeallowedinput)
        Me.Panel1.Controls.Add(Me.lbltimeallowed)
        Me.Panel1.Controls.Add(Me.lblcomment)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.lblgrandtotal)
        Me.Panel1.Controls.Add(Me.lblsubtotal)
        Me.Panel1.Controls.Add(Me.lbltilestakeninput)
        Me.Panel1.Controls.Add(Me.lbltilesallowed)
        Me.Panel1.Controls.Add(Me.lbltilebonus)
        Me.Panel1.Controls.Add(Me.lbltilesallowedinput)
        Me.Panel1.Controls.Add(Me.lbltilestaken)
        Me.Panel1.Controls.Add(Me.lblopenallowed)
        Me.Panel1.Controls.Add(Me.lblopenpipesallowedinput)
        Me.Panel1.Controls.Add(Me.lblopenpipestaken)
        Me.Panel1.Controls.Add(Me.lblopenpipebonus)
        Me.Panel1.Controls.Add(Me.lblopenpipestakeninput)
        Me.Panel1.Controls.Add(Me.lblmissionno)
        Me.Panel1.Controls.Add(Me.lbltimetakeninput)
        Me.Panel1.Location = New System.Drawing.Point(16, 76)
        Me.Panel1.Size = New System.Drawing.Size(204, 188)
        '
        'frmendmission
        '
        Me.ClientSize = New System.Drawing.Size(240, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Text = "Mission Completed"

    End Sub
End Class
