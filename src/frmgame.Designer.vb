Partial Class frmgame
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Friend WithEvents Tile23 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile8 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile7 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile22 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile21 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile20 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile6 As System.Windows.Forms.PictureBox
    Friend WithEvents PBNext As System.Windows.Forms.PictureBox
    Friend WithEvents Tile25 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile27 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile5 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile26 As System.Windows.Forms.PictureBox
    Friend WithEvents PBN1 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile32 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile4 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile31 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile30 As System.Windows.Forms.PictureBox
    Friend WithEvents In7 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile3 As System.Windows.Forms.PictureBox
    Friend WithEvents PBN3 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile29 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile28 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile2 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile48 As System.Windows.Forms.PictureBox
    Friend WithEvents PBN2 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile47 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile1 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile46 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile45 As System.Windows.Forms.PictureBox
    Friend WithEvents PBN4 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile44 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile49 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile11 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile51 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile50 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile10 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile56 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile55 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile9 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile54 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile53 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile52 As System.Windows.Forms.PictureBox
    Friend WithEvents In5 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile16 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile33 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile15 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile34 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile14 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile13 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile35 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile36 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile37 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile38 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile39 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile40 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile43 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile12 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Tile17 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile19 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile18 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile24 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile42 As System.Windows.Forms.PictureBox
    Friend WithEvents Tile41 As System.Windows.Forms.PictureBox
    Friend WithEvents In1 As System.Windows.Forms.PictureBox
    Friend WithEvents In2 As System.Windows.Forms.PictureBox
    Friend WithEvents Out7 As System.Windows.Forms.PictureBox
    Friend WithEvents Out8 As System.Windows.Forms.PictureBox
    Friend WithEvents Out4 As System.Windows.Forms.PictureBox
    Friend WithEvents Out3 As System.Windows.Forms.PictureBox
    Friend WithEvents Out2 As System.Windows.Forms.PictureBox
    Friend WithEvents Out1 As System.Windows.Forms.PictureBox
    Friend WithEvents Out6 As System.Windows.Forms.PictureBox
    Friend WithEvents Out5 As System.Windows.Forms.PictureBox
    Friend WithEvents lbllevel As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnforward As System.Windows.Forms.Button
    Friend WithEvents btnback As System.Windows.Forms.Button
    Friend WithEvents btngo As System.Windows.Forms.Button
    Friend WithEvents lblmaxopen As System.Windows.Forms.Label
    Friend WithEvents btnpause As System.Windows.Forms.Button
    Friend WithEvents btnreset As System.Windows.Forms.Button
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents In6 As System.Windows.Forms.PictureBox
    Friend WithEvents In3 As System.Windows.Forms.PictureBox
    Friend WithEvents In4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbltilecount As System.Windows.Forms.Label
    Friend WithEvents PBBomb As System.Windows.Forms.PictureBox
    Friend WithEvents In8 As System.Windows.Forms.PictureBox

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmgame))
        Tile1 = New System.Windows.Forms.PictureBox
        Tile2 = New System.Windows.Forms.PictureBox
        Tile3 = New System.Windows.Forms.PictureBox
        Tile4 = New System.Windows.Forms.PictureBox
        Tile5 = New System.Windows.Forms.PictureBox
        Tile6 = New System.Windows.Forms.PictureBox
        Tile7 = New System.Windows.Forms.PictureBox
        Tile8 = New System.Windows.Forms.PictureBox
        PBNext = New System.Windows.Forms.PictureBox
        PBN1 = New System.Windows.Forms.PictureBox
        PBN2 = New System.Windows.Forms.PictureBox
        PBN3 = New System.Windows.Forms.PictureBox
        PBN4 = New System.Windows.Forms.PictureBox
        Tile11 = New System.Windows.Forms.PictureBox
        Tile10 = New System.Windows.Forms.PictureBox
        Tile9 = New System.Windows.Forms.PictureBox
        Tile16 = New System.Windows.Forms.PictureBox
        Tile15 = New System.Windows.Forms.PictureBox
        Tile14 = New System.Windows.Forms.PictureBox
        Tile13 = New System.Windows.Forms.PictureBox
        Tile12 = New System.Windows.Forms.PictureBox
        ImageList1 = New System.Windows.Forms.ImageList
        Tile17 = New System.Windows.Forms.PictureBox
        Tile19 = New System.Windows.Forms.PictureBox
        Tile18 = New System.Windows.Forms.PictureBox
        Tile24 = New System.Windows.Forms.PictureBox
        Tile23 = New System.Windows.Forms.PictureBox
        Tile22 = New System.Windows.Forms.PictureBox
        Tile21 = New System.Windows.Forms.PictureBox
        Tile20 = New System.Windows.Forms.PictureBox
        Tile25 = New System.Windows.Forms.PictureBox
        Tile27 = New System.Windows.Forms.PictureBox
        Tile26 = New System.Windows.Forms.PictureBox
        Tile32 = New System.Windows.Forms.PictureBox
        Tile31 = New System.Windows.Forms.PictureBox
        Tile30 = New System.Windows.Forms.PictureBox
        Tile29 = New System.Windows.Forms.PictureBox
        Tile28 = New System.Windows.Forms.PictureBox
        Tile48 = New System.Windows.Forms.PictureBox
        Tile47 = New System.Windows.Forms.PictureBox
        Tile46 = New System.Windows.Forms.PictureBox
        Tile45 = New System.Windows.Forms.PictureBox
        Tile44 = New System.Windows.Forms.PictureBox
        Tile49 = New System.Windows.Forms.PictureBox
        Tile51 = New System.Windows.Forms.PictureBox
        Tile50 = New System.Windows.Forms.PictureBox
        Tile56 = New System.Windows.Forms.PictureBox
        Tile55 = New System.Windows.Forms.PictureBox
        Tile54 = New System.Windows.Forms.PictureBox
        Tile53 = New System.Windows.Forms.PictureBox
        Tile52 = New System.Windows.Forms.PictureBox
        Tile33 = New System.Windows.Forms.PictureBox
        Tile34 = New System.Windows.Forms.PictureBox
        Tile35 = New System.Windows.Forms.PictureBox
        Tile36 = New System.Windows.Forms.PictureBox
        Tile37 = New System.Windows.Forms.PictureBox
        Tile38 = New System.Windows.Forms.PictureBox
        Tile39 = New System.Windows.Forms.PictureBox
        Tile40 = New System.Windows.Forms.PictureBox
        Tile43 = New System.Windows.Forms.PictureBox
        Tile42 = New System.Windows.Forms.PictureBox
        Tile41 = New System.Windows.Forms.PictureBox
        In1 = New System.Windows.Forms.PictureBox
        In2 = New System.Windows.Forms.PictureBox
        In4 = New System.Windows.Forms.PictureBox
        In3 = New System.Windows.Forms.PictureBox
        In6 = New System.Windows.Forms.PictureBox
        In5 = New System.Windows.Forms.PictureBox
        In7 = New System.Windows.Forms.PictureBox
        In8 = New System.Windows.Forms.PictureBox
        Out5 = New System.Windows.Forms.PictureBox
        Out6 = New System.Windows.Forms.PictureBox
        Out1 = New System.Windows.Forms.PictureBox
        Out2 = New System.Windows.Forms.PictureBox
        Out3 = New System.Windows.Forms.PictureBox
        Out4 = New System.Windows.Forms.PictureBox
        Out8 = New System.Windows.Forms.PictureBox
        Out7 = New System.Windows.Forms.PictureBox
        ImageList2 = New System.Windows.Forms.ImageList
        Timer1 = New System.Windows.Forms.Timer
        PBBomb = New System.Windows.Forms.PictureBox
        lbltilecount = New System.Windows.Forms.Label
        lbltime = New System.Windows.Forms.Label
        btnMenu = New System.Windows.Forms.Button
        btnreset = New System.Windows.Forms.Button
        PictureBox1 = New System.Windows.Forms.PictureBox
        btnpause = New System.Windows.Forms.Button
        lblmaxopen = New System.Windows.Forms.Label
        btngo = New System.Windows.Forms.Button
        btnback = New System.Windows.Forms.Button
        btnforward = New System.Windows.Forms.Button
        lbllevel = New System.Windows.Forms.Label
        '
        'Tile1
        '
        Tile1.Image = CType(resources.GetObject("Tile1.Image"), System.Drawing.Image)
        Tile1.Location = New System.Drawing.Point(8, 32)
        Tile1.Size = New System.Drawing.Size(28, 28)
        '
        'Tile2
        '
        Tile2.Image = CType(resources.GetObject("Tile2.Image"), System.Drawing.Image)
        Tile2.Location = New System.Drawing.Point(36, 32)
        Tile2.Size = New System.Drawing.Size(28, 28)
        '
        'Tile3
        '
        Tile3.Image = CType(resources.GetObject("Tile3.Image"), System.Drawing.Image)
        Tile3.Location = New System.Drawing.Point(64, 32)
        Tile3.Size = New System.Drawing.Size(28, 28)
        '
        'Tile4
        '
        Tile4.Image = CType(resources.GetObject("Tile4.Image"), System.Drawing.Image)
        Tile4.Location = New System.Drawing.Point(92, 32)
        Tile4.Size = New System.Drawing.Size(28, 28)
        '
        'Tile5
        '
        Tile5.Image = CType(resources.GetObject("Tile5.Image"), System.Drawing.Image)
        Tile5.Location = New System.Drawing.Point(120, 32)
        Tile5.Size = New System.Drawing.Size(28, 28)
        '
        'Tile6
        '
        Tile6.Image = CType(resources.GetObject("Tile6.Image"), System.Drawing.Image)
        Tile6.Location = New System.Drawing.Point(148, 32)
        Tile6.Size = New System.Drawing.Size(28, 28)
        '
        'Tile7
        '
        Tile7.Image = CType(resources.GetObject("Tile7.Image"), System.Drawing.Image)
        Tile7.Location = New System.Drawing.Point(176, 32)
        Tile7.Size = New System.Drawing.Size(28, 28)
        '
        'Tile8
        '
        Tile8.Image = CType(resources.GetObject("Tile8.Image"), System.Drawing.Image)
        Tile8.Location = New System.Drawing.Point(204, 32)
        Tile8.Size = New System.Drawing.Size(28, 28)
        '
        'PBNext
        '
        PBNext.Image = CType(resources.GetObject("PBNext.Image"), System.Drawing.Image)
        PBNext.Location = New System.Drawing.Point(7, 239)
        PBNext.Size = New System.Drawing.Size(28, 28)
        '
        'PBN1
        '
        PBN1.Image = CType(resources.GetObject("PBN1.Image"), System.Drawing.Image)
        PBN1.Location = New System.Drawing.Point(59, 239)
        PBN1.Size = New System.Drawing.Size(28, 28)
        '
        'PBN2
        '
        PBN2.Image = CType(resources.GetObject("PBN2.Image"), System.Drawing.Image)
        PBN2.Location = New System.Drawing.Point(90, 239)
        PBN2.Size = New System.Drawing.Size(28, 28)
        '
        'PBN3
        '
        PBN3.Image = CType(resources.GetObject("PBN3.Image"), System.Drawing.Image)
        PBN3.Location = New System.Drawing.Point(121, 239)
        PBN3.Size = New System.Drawing.Size(28, 28)
        '
        'PBN4
        '
        PBN4.Image = CType(resources.GetObject("PBN4.Image"), System.Drawing.Image)
        PBN4.Location = New System.Drawing.Point(152, 239)
        PBN4.Size = New System.Drawing.Size(28, 28)
        '
        'Tile11
        '
        Tile11.Image = CType(resources.GetObject("Tile11.Image"), System.Drawing.Image)
        Tile11.Location = New System.Drawing.Point(64, 60)
        Tile11.Size = New System.Drawing.Size(28, 28)
        '
        'Tile10
        '
        Tile10.Image = CType(resources.GetObject("Tile10.Image"), System.Drawing.Image)
        Tile10.Location = New System.Drawing.Point(36, 60)
        Tile10.Size = New System.Drawing.Size(28, 28)
        '
        'Tile9
        '
        Tile9.Image = CType(resources.GetObject("Tile9.Image"), System.Drawing.Image)
        Tile9.Location = New System.Drawing.Point(8, 60)
        Tile9.Size = New System.Drawing.Size(28, 28)
        '
        'Tile16
        '
        Tile16.Image = CType(resources.GetObject("Tile16.Image"), System.Drawing.Image)
        Tile16.Location = New System.Drawing.Point(204, 60)
        Tile16.Size = New System.Drawing.Size(28, 28)
        '
        'Tile15
        '
        Tile15.Image = CType(resources.GetObject("Tile15.Image"), System.Drawing.Image)
        Tile15.Location = New System.Drawing.Point(176, 60)
        Tile15.Size = New System.Drawing.Size(28, 28)
        '
        'Tile14
        '
        Tile14.Image = CType(resources.GetObject("Tile14.Image"), System.Drawing.Image)
        Tile14.Location = New System.Drawing.Point(148, 60)
        Tile14.Size = New System.Drawing.Size(28, 28)
        '
        'Tile13
        '
        Tile13.Image = CType(resources.GetObject("Tile13.Image"), System.Drawing.Image)
        Tile13.Location = New System.Drawing.Point(120, 60)
        Tile13.Size = New System.Drawing.Size(28, 28)
        '
        'Tile12
        '
        Tile12.Image = CType(resources.GetObject("Tile12.Image"), System.Drawing.Image)
        Tile12.Location = New System.Drawing.Point(92, 60)
        Tile12.Size = New System.Drawing.Size(28, 28)
        '
        'ImageList1
        '
        ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        ImageList1.Images.Add(CType(resources.GetObject("resource18"), System.Drawing.Image))
        ImageList1.ImageSize = New System.Drawing.Size(28, 28)
        '
        'Tile17
        '
        Tile17.Image = CType(resources.GetObject("Tile17.Image"), System.Drawing.Image)
        Tile17.Location = New System.Drawing.Point(8, 88)
        Tile17.Size = New System.Drawing.Size(28, 28)
        '
        'Tile19
        '
        Tile19.Image = CType(resources.GetObject("Tile19.Image"), System.Drawing.Image)
        Tile19.Location = New System.Drawing.Point(64, 88)
        Tile19.Size = New System.Drawing.Size(28, 28)
        '
        'Tile18
        '
        Tile18.Image = CType(resources.GetObject("Tile18.Image"), System.Drawing.Image)
        Tile18.Location = New System.Drawing.Point(36, 88)
        Tile18.Size = New System.Drawing.Size(28, 28)
        '
        'Tile24
        '
        Tile24.Image = CType(resources.GetObject("Tile24.Image"), System.Drawing.Image)
        Tile24.Location = New System.Drawing.Point(204, 88)
        Tile24.Size = New System.Drawing.Size(28, 28)
        '
        'Tile23
        '
        Tile23.Image = CType(resources.GetObject("Tile23.Image"), System.Drawing.Image)
        Tile23.Location = New System.Drawing.Point(176, 88)
        Tile23.Size = New System.Drawing.Size(28, 28)
        '
        'Tile22
        '
        Tile22.Image = CType(resources.GetObject("Tile22.Image"), System.Drawing.Image)
        Tile22.Location = New System.Drawing.Point(148, 88)
        Tile22.Size = New System.Drawing.Size(28, 28)
        '
        'Tile21
        '
        Tile21.Image = CType(resources.GetObject("Tile21.Image"), System.Drawing.Image)
        Tile21.Location = New System.Drawing.Point(120, 88)
        Tile21.Size = New System.Drawing.Size(28, 28)
        '
        'Tile20
        '
        Tile20.Image = CType(resources.GetObject("Tile20.Image"), System.Drawing.Image)
        Tile20.Location = New System.Drawing.Point(92, 88)
        Tile20.Size = New System.Drawing.Size(28, 28)
        '
        'Tile25
        '
        Tile25.Image = CType(resources.GetObject("Tile25.Image"), System.Drawing.Image)
        Tile25.Location = New System.Drawing.Point(8, 116)
        Tile25.Size = New System.Drawing.Size(28, 28)
        '
        'Tile27
        '
        Tile27.Image = CType(resources.GetObject("Tile27.Image"), System.Drawing.Image)
        Tile27.Location = New System.Drawing.Point(64, 116)
        Tile27.Size = New System.Drawing.Size(28, 28)
        '
        'Tile26
        '
        Tile26.Image = CType(resources.GetObject("Tile26.Image"), System.Drawing.Image)
        Tile26.Location = New System.Drawing.Point(36, 116)
        Tile26.Size = New System.Drawing.Size(28, 28)
        '
        'Tile32
        '
        Tile32.Image = CType(resources.GetObject("Tile32.Image"), System.Drawing.Image)
        Tile32.Location = New System.Drawing.Point(204, 116)
        Tile32.Size = New System.Drawing.Size(28, 28)
        '
        'Tile31
        '
        Tile31.Image = CType(resources.GetObject("Tile31.Image"), System.Drawing.Image)
        Tile31.Location = New System.Drawing.Point(176, 116)
        Tile31.Size = New System.Drawing.Size(28, 28)
        '
        'Tile30
        '
        Tile30.Image = CType(resources.GetObject("Tile30.Image"), System.Drawing.Image)
        Tile30.Location = New System.Drawing.Point(148, 116)
        Tile30.Size = New System.Drawing.Size(28, 28)
        '
        'Tile29
        '
        Tile29.Image = CType(resources.GetObject("Tile29.Image"), System.Drawing.Image)
        Tile29.Location = New System.Drawing.Point(120, 116)
        Tile29.Size = New System.Drawing.Size(28, 28)
        '
        'Tile28
        '
        Tile28.Image = CType(resources.GetObject("Tile28.Image"), System.Drawing.Image)
        Tile28.Location = New System.Drawing.Point(92, 116)
        Tile28.Size = New System.Drawing.Size(28, 28)
        '
        'Tile48
        '
        Tile48.Image = CType(resources.GetObject("Tile48.Image"), System.Drawing.Image)
        Tile48.Location = New System.Drawing.Point(204, 172)
        Tile48.Size = New System.Drawing.Size(28, 28)
        '
        'Tile47
        '
        Tile47.Image = CType(resources.GetObject("Tile47.Image"), System.Drawing.Image)
        Tile47.Location = New System.Drawing.Point(176, 172)
        Tile47.Size = New System.Drawing.Size(28, 28)
        '
        'Tile46
        '
        Tile46.Image = CType(resources.GetObject("Tile46.Image"), System.Drawing.Image)
        Tile46.Location = New System.Drawing.Point(148, 172)
        Tile46.Size = New System.Drawing.Size(28, 28)
        '
        'Tile45
        '
        Tile45.Image = CType(resources.GetObject("Tile45.Image"), System.Drawing.Image)
        Tile45.Location = New System.Drawing.Point(120, 172)
        Tile45.Size = New System.Drawing.Size(28, 28)
        '
        'Tile44
        '
        Tile44.Image = CType(resources.GetObject("Tile44.Image"), System.Drawing.Image)
        Tile44.Location = New System.Drawing.Point(92, 172)
        Tile44.Size = New System.Drawing.Size(28, 28)
        '
        'Tile49
        '
        Tile49.Image = CType(resources.GetObject("Tile49.Image"), System.Drawing.Image)
        Tile49.Location = New System.Drawing.Point(8, 200)
        Tile49.Size = New System.Drawing.Size(28, 28)
        '
        'Tile51
        '
        Tile51.Image = CType(resources.GetObject("Tile51.Image"), System.Drawing.Image)
        Tile51.Location = New System.Drawing.Point(64, 200)
        Tile51.Size = New System.Drawing.Size(28, 28)
        '
        'Tile50
        '
        Tile50.Image = CType(resources.GetObject("Tile50.Image"), System.Drawing.Image)
        Tile50.Location = New System.Drawing.Point(36, 200)
        Tile50.Size = New System.Drawing.Size(28, 28)
        '
        'Tile56
        '
        Tile56.Image = CType(resources.GetObject("Tile56.Image"), System.Drawing.Image)
        Tile56.Location = New System.Drawing.Point(204, 200)
        Tile56.Size = New System.Drawing.Size(28, 28)
        '
        'Tile55
        '
        Tile55.Image = CType(resources.GetObject("Tile55.Image"), System.Drawing.Image)
        Tile55.Location = New System.Drawing.Point(176, 200)
        Tile55.Size = New System.Drawing.Size(28, 28)
        '
        'Tile54
        '
        Tile54.Image = CType(resources.GetObject("Tile54.Image"), System.Drawing.Image)
        Tile54.Location = New System.Drawing.Point(148, 200)
        Tile54.Size = New System.Drawing.Size(28, 28)
        '
        'Tile53
        '
        Tile53.Image = CType(resources.GetObject("Tile53.Image"), System.Drawing.Image)
        Tile53.Location = New System.Drawing.Point(120, 200)
        Tile53.Size = New System.Drawing.Size(28, 28)
        '
        'Tile52
        '
        Tile52.Image = CType(resources.GetObject("Tile52.Image"), System.Drawing.Image)
        Tile52.Location = New System.Drawing.Point(92, 200)
        Tile52.Size = New System.Drawing.Size(28, 28)
        '
        'Tile33
        '
        Tile33.Image = CType(resources.GetObject("Tile33.Image"), System.Drawing.Image)
        Tile33.Location = New System.Drawing.Point(8, 144)
        Tile33.Size = New System.Drawing.Size(28, 28)
        '
        'Tile34
        '
        Tile34.Image = CType(resources.GetObject("Tile34.Image"), System.Drawing.Image)
        Tile34.Location = New System.Drawing.Point(36, 144)
        Tile34.Size = New System.Drawing.Size(28, 28)
        '
        'Tile35
        '
        Tile35.Image = CType(resources.GetObject("Tile35.Image"), System.Drawing.Image)
        Tile35.Location = New System.Drawing.Point(64, 144)
        Tile35.Size = New System.Drawing.Size(28, 28)
        '
        'Tile36
        '
        Tile36.Image = CType(resources.GetObject("Tile36.Image"), System.Drawing.Image)
        Tile36.Location = New System.Drawing.Point(92, 144)
        Tile36.Size = New System.Drawing.Size(28, 28)
        '
        'Tile37
        '
        Tile37.Image = CType(resources.GetObject("Tile37.Image"), System.Drawing.Image)
        Tile37.Location = New System.Drawing.Point(120, 144)
        Tile37.Size = New System.Drawing.Size(28, 28)
        '
        'Tile38
        '
        Tile38.Image = CType(resources.GetObject("Tile38.Image"), System.Drawing.Image)
        Tile38.Location = New System.Drawing.Point(148, 144)
        Tile38.Size = New System.Drawing.Size(28, 28)
        '
        'Tile39
        '
        Tile39.Image = CType(resources.GetObject("Tile39.Image"), System.Drawing.Image)
        Tile39.Location = New System.Drawing.Point(176, 144)
        Tile39.Size = New System.Drawing.Size(28, 28)
        '
        'Tile40
        '
        Tile40.Image = CType(resources.GetObject("Tile40.Image"), System.Drawing.Image)
        Tile40.Location = New System.Drawing.Point(204, 144)
        Tile40.Size = New System.Drawing.Size(28, 28)
        '
        'Tile43
        '
        Tile43.Image = CType(resources.GetObject("Tile43.Image"), System.Drawing.Image)
        Tile43.Location = New System.Drawing.Point(64, 172)
        Tile43.Size = New System.Drawing.Size(28, 28)
        '
        'Tile42
        '
        Tile42.Image = CType(resources.GetObject("Tile42.Image"), System.Drawing.Image)
        Tile42.Location = New System.Drawing.Point(36, 172)
        Tile42.Size = New System.Drawing.Size(28, 28)
        '
        'Tile41
        '
        Tile41.Image = CType(resources.GetObject("Tile41.Image"), System.Drawing.Image)
        Tile41.Location = New System.Drawing.Point(8, 172)
        Tile41.Size = New System.Drawing.Size(28, 28)
        '
        'In1
        '
        In1.Image = CType(resources.GetObject("In1.Image"), System.Drawing.Image)
        In1.Location = New System.Drawing.Point(8, 24)
        In1.Size = New System.Drawing.Size(28, 8)
        '
        'In2
        '
        In2.Image = CType(resources.GetObject("In2.Image"), System.Drawing.Image)
        In2.Location = New System.Drawing.Point(36, 24)
        In2.Size = New System.Drawing.Size(28, 8)
        '
        'In4
        '
        In4.Image = CType(resources.GetObject("In4.Image"), System.Drawing.Image)
        In4.Location = New System.Drawing.Point(92, 24)
        In4.Size = New System.Drawing.Size(28, 8)
        '
        'In3
        '
        In3.Image = CType(resources.GetObject("In3.Image"), System.Drawing.Image)
        In3.Location = New System.Drawing.Point(64, 24)
        In3.Size = New System.Drawing.Size(28, 8)
        '
        'In6
        '
        In6.Image = CType(resources.GetObject("In6.Image"), System.Drawing.Image)
        In6.Location = New System.Drawing.Point(148, 24)
        In6.Size = New System.Drawing.Size(28, 8)
        '
        'In5
        '
        In5.Image = CType(resources.GetObject("In5.Image"), System.Drawing.Image)
        In5.Location = New System.Drawing.Point(120, 24)
        In5.Size = New System.Drawing.Size(28, 8)
        '
        'In7
        '
        In7.Image = CType(resources.GetObject("In7.Image"), System.Drawing.Image)
        In7.Location = New System.Drawing.Point(176, 24)
        In7.Size = New System.Drawing.Size(28, 8)
        '
        'In8
        '
        In8.Image = CType(resources.GetObject("In8.Image"), System.Drawing.Image)
        In8.Location = New System.Drawing.Point(204, 24)
        In8.Size = New System.Drawing.Size(28, 8)
        '
        'Out5
        '
        Out5.Image = CType(resources.GetObject("Out5.Image"), System.Drawing.Image)
        Out5.Location = New System.Drawing.Point(120, 228)
        Out5.Size = New System.Drawing.Size(28, 8)
        '
        'Out6
        '
        Out6.Image = CType(resources.GetObject("Out6.Image"), System.Drawing.Image)
        Out6.Location = New System.Drawing.Point(148, 228)
        Out6.Size = New System.Drawing.Size(28, 8)
        '
        'Out1
        '
        Out1.Image = CType(resources.GetObject("Out1.Image"), System.Drawing.Image)
        Out1.Location = New System.Drawing.Point(8, 228)
        Out1.Size = New System.Drawing.Size(28, 8)
        '
        'Out2
        '
        Out2.Image = CType(resources.GetObject("Out2.Image"), System.Drawing.Image)
        Out2.Location = New System.Drawing.Point(36, 228)
        Out2.Size = New System.Drawing.Size(28, 8)
        '
        'Out3
        '
        Out3.Image = CType(resources.GetObject("Out3.Image"), System.Drawing.Image)
        Out3.Location = New System.Drawing.Point(64, 228)
        Out3.Size = New System.Drawing.Size(28, 8)
        '
        'Out4
        '
        Out4.Image = CType(resources.GetObject("Out4.Image"), System.Drawing.Image)
        Out4.Location = New System.Drawing.Point(92, 228)
        Out4.Size = New System.Drawing.Size(28, 8)
        '
        'Out8
        '
        Out8.Image = CType(resources.GetObject("Out8.Image"), System.Drawing.Image)
        Out8.Location = New System.Drawing.Point(204, 228)
        Out8.Size = New System.Drawing.Size(28, 8)
        '
        'Out7
        '
        Out7.Image = CType(resources.GetObject("Out7.Image"), System.Drawing.Image)
        Out7.Location = New System.Drawing.Point(176, 228)
        Out7.Size = New System.Drawing.Size(28, 8)
        '
        'ImageList2
        '
        ImageList2.Images.Add(CType(resources.GetObject("resource19"), System.Drawing.Image))
        ImageList2.Images.Add(CType(resources.GetObject("resource20"), System.Drawing.Image))
        ImageList2.ImageSize = New System.Drawing.Size(28, 8)
        '
        'Timer1
        '
        Timer1.Enabled = True
        Timer1.Interval = 1000
        '
        'PBBomb
        '
        PBBomb.Image = CType(resources.GetObject("PBBomb.Image"), System.Drawing.Image)
        PBBomb.Location = New System.Drawing.Point(205, 239)
        PBBomb.Size = New System.Drawing.Size(28, 28)
        '
        'lbltilecount
        '
        lbltilecount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        lbltilecount.Location = New System.Drawing.Point(60, 4)
        lbltilecount.Size = New System.Drawing.Size(54, 14)
        lbltilecount.Text = "Pipes: "
        '
        'lbltime
        '
        lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        lbltime.Location = New System.Drawing.Point(114, 4)
        lbltime.Size = New System.Drawing.Size(66, 14)
        lbltime.Text = "Time:"
        '
        'btnMenu
        '
        btnMenu.Location = New System.Drawing.Point(21, 271)
        btnMenu.Size = New System.Drawing.Size(48, 20)
        btnMenu.Text = "Menu"
        '
        'btnreset
        '
        btnreset.Location = New System.Drawing.Point(71, 271)
        btnreset.Size = New System.Drawing.Size(48, 20)
        btnreset.Text = "Reset"
        '
        'PictureBox1
        '
        PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        PictureBox1.Size = New System.Drawing.Size(240, 392)
        '
        'btnpause
        '
        btnpause.Location = New System.Drawing.Point(121, 271)
        btnpause.Size = New System.Drawing.Size(48, 20)
        btnpause.Text = "Pause"
        '
        'lblmaxopen
        '
        lblmaxopen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        lblmaxopen.Location = New System.Drawing.Point(180, 4)
        lblmaxopen.Size = New System.Drawing.Size(58, 14)
        lblmaxopen.Text = "Open: "
        '
        'btngo
        '
        btngo.Location = New System.Drawing.Point(171, 271)
        btngo.Size = New System.Drawing.Size(48, 20)
        btngo.Text = "Go"
        '
        'btnback
        '
        btnback.Location = New System.Drawing.Point(3, 271)
        btnback.Size = New System.Drawing.Size(16, 20)
        btnback.Text = "<"
        '
        'btnforward
        '
        btnforward.Location = New System.Drawing.Point(221, 271)
        btnforward.Size = New System.Drawing.Size(16, 20)
        btnforward.Text = ">"
        '
        'lbllevel
        '
        lbllevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        lbllevel.Location = New System.Drawing.Point(2, 4)
        lbllevel.Size = New System.Drawing.Size(58, 14)
        lbllevel.Text = "Level: "
        '
        'frmgame
        '
        ClientSize = New System.Drawing.Size(240, 295)
        ControlBox = False
        Controls.Add(btnback)
        Controls.Add(btnMenu)
        Controls.Add(lbltilecount)
        Controls.Add(PBBomb)
        Controls.Add(PBNext)
        Controls.Add(Tile1)
        Controls.Add(Tile2)
        Controls.Add(Tile3)
        Controls.Add(Tile4)
        Controls.Add(Tile5)
        Controls.Add(Tile6)
        Controls.Add(Tile7)
        Controls.Add(Tile8)
        Controls.Add(PBN1)
        Controls.Add(PBN2)
        Controls.Add(PBN3)
        Controls.Add(PBN4)
        Controls.Add(Tile11)
        Controls.Add(Tile10)
        Controls.Add(Tile9)
        Controls.Add(Tile16)
        Controls.Add(Tile15)
        Controls.Add(Tile14)
        Controls.Add(Tile13)
        Controls.Add(Tile12)
        Controls.Add(Tile17)
        Controls.Add(Tile19)
        Controls.Add(Tile18)
        Controls.Add(Tile24)
        Controls.Add(Tile23)
        Controls.Add(Tile22)
        Controls.Add(Tile21)
        Controls.Add(Tile20)
        Controls.Add(Tile25)
        Controls.Add(Tile27)
        Controls.Add(Tile26)
        Controls.Add(Tile32)
        Controls.Add(Tile31)
        Controls.Add(Tile30)
        Controls.Add(Tile29)
        Controls.Add(Tile28)
        Controls.Add(Tile48)
        Controls.Add(Tile47)
        Controls.Add(Tile46)
        Controls.Add(Tile45)
        Controls.Add(Tile44)
        Controls.Add(Tile49)
        Controls.Add(Tile51)
        Controls.Add(Tile50)
        Controls.Add(Tile56)
        Controls.Add(Tile55)
        Controls.Add(Tile54)
        Controls.Add(Tile53)
        Controls.Add(Tile52)
        Controls.Add(Tile33)
        Controls.Add(Tile34)
        Controls.Add(Tile35)
        Controls.Add(Tile36)
        Controls.Add(Tile37)
        Controls.Add(Tile38)
        Controls.Add(Tile39)
        Controls.Add(Tile40)
        Controls.Add(Tile43)
        Controls.Add(Tile42)
        Controls.Add(Tile41)
        Controls.Add(In1)
        Controls.Add(In2)
        Controls.Add(In4)
        Controls.Add(In3)
        Controls.Add(In6)
        Controls.Add(In5)
        Controls.Add(In7)
        Controls.Add(In8)
        Controls.Add(Out5)
        Controls.Add(Out6)
        Controls.Add(Out1)
        Controls.Add(Out2)
        Controls.Add(Out3)
        Controls.Add(Out4)
        Controls.Add(Out8)
        Controls.Add(Out7)
        Controls.Add(lbltime)
        Controls.Add(btnreset)
        Controls.Add(btnpause)
        Controls.Add(lblmaxopen)
        Controls.Add(btngo)
        Controls.Add(btnforward)
        Controls.Add(lbllevel)
        Controls.Add(PictureBox1)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Text = "Pocket Pipes"
    End Sub

End Class
