' Runs a pipe-laying puzzle on a grid of 56 picture boxes, eight columns by seven rows, where tile
' number = (row − 1) × 8 + column. Reset_App builds each round: it fills the five-slot tile queue,
' paints entry markers for top-row columns and exit markers for bottom-row columns, clears the
' tilenodes table and places blockers, then starts the countdown. Each grid click copies the NEXT
' tile onto an empty cell and records its openings in tilenodes. The Go button floods outward from
' the entries through matching openings, checks that every exit is reached, counts dangling
' openings and passes the result to CheckScore. Mission mode takes its layout, queue, time, budget
' and scoring from Levels.csv, random mode takes them from the settings array, and current.ppg is
' read at load and rewritten by writecurrentsettings.
Imports System.IO

Public Class frmgame
    ''' <summary>
    ''' Number of entry markers in random mode, read from and saved to current.ppg. generatestartend
    ''' stores them in entrycolumns(1..4), so the value must stay at most 4.
    ''' </summary>
    Public Shared numberofentrypipes As Byte = 2
    Public Shared numberofexitpipes As Byte = 2
    ''' <summary>
    ''' True for mission mode and False for random mode. getcurrentsettings sets it to True at every
    ''' load, whatever the saved file holds.
    ''' </summary>
    Public Shared levelmode As Boolean = False
    ''' <summary>
    ''' Gates Timer1_Tick, so the countdown and the low-time warning only run while this is True.
    ''' Each dialog handler clears it for as long as its message is open.
    ''' </summary>
    Public Shared timerticking As Boolean = False
    Public Shared highscores(10, 4) As String
    ''' <summary>
    ''' settings(1) comes from Difficulty_Level, settings(2) from Time and sets the random-mode
    ''' clock, and settings(3) from Blockers and is the number of random blockers. Index 0 is not
    ''' used.
    ''' </summary>
    Public Shared settings(3) As Byte

#Region " Variables "

#Region " Main Gameplay "


    ''' <summary>
    ''' Tile type codes in the queue: 1 horizontal, 2 vertical, 3 cross, 4 tee, 5 elbow. Slot 1 is
    ''' the NEXT box and slots 2 to 5 are PBN1 to PBN4.
    ''' </summary>
    Private currentnext(5) As Integer
    ''' <summary>
    ''' Orientation of the NEXT tile, cycled through 1 to 4 by PBNext_Click. It goes back to 1
    ''' whenever a new tile reaches NEXT, because that tile arrives in its base image.
    ''' </summary>
    Private nextpos As Byte = 1
    ''' <summary>
    ''' Seconds left, counted down by Timer1_Tick and reduced by 10 for each bomb.
    ''' </summary>
    Private time As Byte
    ''' <summary>
    ''' Openings of the NEXT tile in its current orientation, at indices 1 to 4. assignnodes copies
    ''' them into tilenodes when the tile is placed.
    ''' </summary>
    Private nextstructure(4) As Boolean
    ''' <summary>
    ''' One row per grid tile (1 to 56). Indices 1 to 4 are openings as btnGo_Click pairs them: 1
    ''' faces the left neighbour, 2 the tile above, 3 the right neighbour and 4 the tile below. Each
    ''' holds 0 for none, 1 for an opening, or 2 once the flood has reached it. Index 5 is the cell
    ''' state: 0 empty, 1 placed pipe, 2 reached pipe, 3 blocker.
    ''' </summary>
    Private tilenodes(56, 5) As Byte
    ''' <summary>
    ''' Entry markers stored as top-row tile numbers 1 to 8, which equal their columns. Only index 1
    ''' upward is used.
    ''' </summary>
    Private entrycolumns(4) As Byte
    ''' <summary>
    ''' Exit markers stored as columns 1 to 8. The bottom-row tile above an exit is 48 + column.
    ''' </summary>
    Private exitcolumns(4) As Byte
    Private numberofnonconnects As Byte = 0
    ''' <summary>
    ''' In random mode this counts pipes placed. In mission mode it is the remaining budget: it
    ''' starts at leveldata(level, 43), drops with each placement, and goes negative when overspent.
    ''' </summary>
    Private placedtiles As Short = 0
    ''' <summary>
    ''' True while the bomb is armed. The next click on a placed pipe then removes that pipe instead
    ''' of placing one.
    ''' </summary>
    Private bombyesno As Boolean = False

#End Region

#Region " Level Numbers "
    ''' <summary>
    ''' Current mission number. It is the row index into leveldata and tiledata, so it must stay
    ''' between 1 and 5.
    ''' </summary>
    Public level As Byte = 1
    ''' <summary>
    ''' Taken from the first field of Levels.csv. CheckScore never raises maxlevel past it.
    ''' </summary>
    Public totalnumberoflevels As Byte
    ''' <summary>
    ''' Highest mission unlocked. Reset_App shows btnforward only while level is below this value.
    ''' </summary>
    Public maxlevel As Byte = 1
#End Region

#Region " Predetermined Tiles "
    ''' <summary>
    ''' Next tiledata column to read for the mission queue. It is reset to 1 each round and advanced
    ''' after each predetermined draw.
    ''' </summary>
    Private currentpredeterminedtile As Byte = 1
    ''' <summary>
    ''' Per-level fields: 2 is the blocker count and 3 onward the blocker tiles; 31 the entry count
    ''' and 32–35 the entry tiles; 36 the exit count and 37–40 the exit columns; 41 the allowed open
    ''' pipes; 42 the seconds; 43 the pipe budget; 44 the score multiplier.
    ''' </summary>
    Private leveldata(5, 44) As Byte
    ''' <summary>
    ''' Per-level queue codes in columns 1 to 59, filled from file fields 45 to 103. Codes 1 to 5
    ''' are fixed tile types and code 6 asks for a random tile.
    ''' </summary>
    Private tiledata(5, 80) As Byte
#End Region

#Region " Sounds "
    ''' <summary>
    ''' Each sound is built once from a resource stream embedded in the executing assembly, then
    ''' played by the gameplay handlers.
    ''' </summary>
    Dim ding As New Sound(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Pocket_Pipes.ding.wav"))
    Dim cheer As New Sound(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Pocket_Pipes.cheer.wav"))
    Dim bomb As New Sound(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Pocket_Pipes.bomb.wav"))
    Dim down As New Sound(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Pocket_Pipes.tiledown.wav"))
    Dim pop As New Sound(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Pocket_Pipes.pop.wav"))
    Dim fail As New Sound(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Pocket_Pipes.fail.wav"))
#End Region

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Newly Added Methods "

    ''' <summary>
    ''' Writes both the type code into currentnext(slot) and the base-orientation image into PB, so
    ''' the two always describe the same tile. GenerateStartImages calls it with slots 1 to 5.
    ''' </summary>
    Private Sub generaterandomtile(ByVal slot As Byte, ByVal PB As PictureBox)
        '******************************************************************
        'Description - Selects a random tile and displays it in the next
        '              slot chosen
        'Parameters  - slot - The next slot to be used, ranges from 1-4
        '              PB - The picturebox to display on
        'Returns     -  None
        '******************************************************************

        ' One generator serves every call: new ones made within a clock tick repeat their draws.
        Static randomtile As New Random()
        Dim currentrandom As Int32 = randomtile.Next(1, 12)

        ' Next(1, 12) returns 1 to 11, so horizontal and tee each have 3 chances in 11, vertical
        ' and elbow 2 in 11, and cross 1 in 11.
        Select Case currentrandom
            Case 1, 2, 3
                'Place a Horizontal Pipe
                PB.Image = ImageList1.Images(0)
                currentnext(slot) = 1
            Case 4, 5
                'Place a Vertical Pipe
                PB.Image = ImageList1.Images(4)
                currentnext(slot) = 2
            Case 6
                'Place a Cross over
                PB.Image = ImageList1.Images(8)
                currentnext(slot) = 3
            Case 7, 8, 9
                'Place a LeftUpRight tee
                PB.Image = ImageList1.Images(9)
                currentnext(slot) = 4
            Case 10, 11
                'Place a UpLeftDownElbow
                PB.Image = ImageList1.Images(11)
                currentnext(slot) = 5
        End Select
    End Sub


    ''' <summary>
    ''' Reads tiledata(level, currentpredeterminedtile) but does not advance the index; callers do
    ''' that after each call. A code outside 1 to 6, such as 0 in an unfilled column, leaves both
    ''' the slot and its picture as they were.
    ''' </summary>
    Private Sub generatepredettile(ByVal slot As Byte, ByVal PB As PictureBox)
        '******************************************************************
        'Description - Selects a predetermined tile and displays it in next
        '              slot chosen
        'Parameters  - slot - The next slot to be used, ranges from 1-4
        '              PB - The picturebox to display on
        'Returns     -  None
        '******************************************************************
        Select Case tiledata(level, currentpredeterminedtile)
            ' Codes 1 to 5 use the same images and type codes as generaterandomtile, so the rest
            ' of the form cannot tell a scripted tile from a random one.
            Case 1
                'Place a Horizontal Pipe
                PB.Image = ImageList1.Images(0)
                currentnext(slot) = 1
            Case 2
                'Place a Vertical Pipe
                PB.Image = ImageList1.Images(4)
                currentnext(slot) = 2
            Case 3
                'Place a Cross over
                PB.Image = ImageList1.Images(8)
                currentnext(slot) = 3
            Case 4
                'Place a LeftRightDown tee
                PB.Image = ImageList1.Images(9)
                currentnext(slot) = 4
            Case 5
                'Place a UpLeftDownElbow
                PB.Image = ImageList1.Images(11)
                currentnext(slot) = 5
            Case 6
                'Generate Random
                generaterandomtile(slot, PB)
        End Select
    End Sub

    ''' <summary>
    ''' The two branches fill the same five slots. Only mission mode moves currentpredeterminedtile,
    ''' which Reset_App has already set to 1.
    ''' </summary>
    Private Sub GenerateStartImages()
        '******************************************************************
        'Description    - Initial Generate for the NEXT slot and the 4 Next
        '                 spaces ,according to the randon or missions 
        '                 settings selected
        'Parameters     - None
        'Returns        - None
        '******************************************************************
        If levelmode = False Then
            'this is the code for when RandomPlay mode is enabled

            'Generate Next
            generaterandomtile(1, PBNext)

            'Generate N1
            generaterandomtile(2, PBN1)

            'Generate N2
            generaterandomtile(3, PBN2)

            'Generate N3
            generaterandomtile(4, PBN3)

            'Generate N4
            generaterandomtile(5, PBN4)

        Else

            'Generate Next
            generatepredettile(1, PBNext)

            ' The index advances after each draw, so a fresh mission round consumes columns 1 to 5
            ' and leaves the index at 6 for shuffleimages.
            currentpredeterminedtile += 1

            'Generate N1
            generatepredettile(2, PBN1)

            currentpredeterminedtile += 1

            'Generate N2
            generatepredettile(3, PBN2)

            currentpredeterminedtile += 1

            'Generate N3
            generatepredettile(4, PBN3)

            currentpredeterminedtile += 1

            'Generate N4
            generatepredettile(5, PBN4)

            currentpredeterminedtile += 1

        End If
    End Sub

    ''' <summary>
    ''' Sets all four nextstructure flags to the base-orientation openings of the type in
    ''' currentnext(slot). For example, type 4 gives openings at indices 1 and 3 only. An unknown
    ''' code leaves the flags as they were.
    ''' </summary>
    Private Sub createnodesfornexttile(ByVal slot)
        '******************************************************************
        'Description - When Called will creat an array of nodes (boolean
        '             values) for the pipe/tile in the next slot.
        '             These nodes are used to detect conenctions if the
        '             users generated tile is in play.
        'Parameters  - slot - The next slot to be used, ranges from 1-4
        'Returns     - None
        '******************************************************************

        '1-Exit Up
        '2-Exit Left
        '3-Exit Right
        '4-Exit Down

        Select Case currentnext(slot)
            ' Every case writes all four flags, so no orientation left by an earlier PBNext_Click
            ' rotation can carry over.
            Case 1
                nextstructure(1) = True
                nextstructure(2) = True
                nextstructure(3) = False
                nextstructure(4) = False
            Case 2
                nextstructure(1) = True
                nextstructure(2) = False
                nextstructure(3) = False
                nextstructure(4) = False
            Case 3
                nextstructure(1) = True
                nextstructure(2) = True
                nextstructure(3) = True
                nextstructure(4) = True
            Case 4
                nextstructure(1) = True
                nextstructure(2) = False
                nextstructure(3) = True
                nextstructure(4) = False
            Case 5
                nextstructure(1) = True
                nextstructure(2) = True
                nextstructure(3) = True
                nextstructure(4) = False
        End Select
    End Sub

    ''' <summary>
    ''' Paints the markers and fills entrycolumns and exitcolumns, which btnGo_Click reads to seed
    ''' the flood and to test completion. It does not touch tilenodes, so it may run before
    ''' Reset_App clears that table.
    ''' </summary>
    Private Sub generatestartend()
        '******************************************************************
        'Description - Is used to generate the start and end tiles
        '              depending upon the mode
        'Parameters  - None
        'Returns     - None
        '******************************************************************

        Dim entrycolumnexists(8) As Boolean
        Dim exitcolumnexists(8) As Boolean
        Dim j As Byte

        ' Random branch: every entry column is distinct from the other entries and every exit
        ' column from the other exits. The entrycolumnexists and exitcolumnexists arrays, indexed
        ' 1 to 8, record which columns are taken.
        If levelmode = False Then
            Dim r As New Random()
            Dim i As Byte

            'Randomly assign(1-8) for each entry and exit tile
            entrycolumns(1) = r.Next(1, 9)

            'Set entry column exists for the first entry column number
            entrycolumnexists(entrycolumns(1)) = True

            'assign entry image
            assignentryimages(1)

            ' Exits are drawn independently of entries, so an exit may share a column with an
            ' entry.
            exitcolumns(1) = r.Next(1, 9)

            'Set exit column exists for the first exit column number
            exitcolumnexists(exitcolumns(1)) = True

            'assign exit image
            assignexitimages(1)

            'Assign the rest of the entry numbers
            If numberofentrypipes > 1 Then

                ' Each new slot is seeded with the previous column. That column is already marked,
                ' so the While always draws at least once and repeats until an unused column
                ' appears. The count must stay at most 8 for the loop to end.
                For i = 2 To numberofentrypipes

                    entrycolumns(i) = entrycolumns(i - 1)

                    While entrycolumnexists(entrycolumns(i))

                        entrycolumns(i) = r.Next(1, 9)

                    End While

                    'Set entry column exists for new entrycolumn number generated
                    entrycolumnexists(entrycolumns(i)) = True

                    'Assign entry image
                    assignentryimages(i)

                Next
            End If

            'Assign the rest of the exit numbers
            If numberofexitpipes > 1 Then

                ' Same distinct-column draw as for entries, using exitcolumnexists.
                For j = 2 To numberofexitpipes

                    exitcolumns(j) = exitcolumns(j - 1)

                    While exitcolumnexists(exitcolumns(j))

                        exitcolumns(j) = r.Next(1, 9)

                    End While

                    'Set exit column exists for new exitcolumn number generated
                    exitcolumnexists(exitcolumns(j)) = True

                    'Assign exit image
                    assignexitimages(j)

                Next
            End If
        Else

            Dim setupnumbers As Byte
            Dim counter As Byte

            'These are used to store the block numbers
            'and convert them into I/O blocks
            setupnumbers = leveldata(level, 31)
            For counter = 1 To setupnumbers
                entrycolumns(counter) = leveldata(level, 31 + counter)
                assignentryimages(counter)
            Next

            setupnumbers = leveldata(level, 36)
            For counter = 1 To setupnumbers
                exitcolumns(counter) = leveldata(level, 36 + counter)
                assignexitimages(counter)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Maps an entry value of 1 to 8 onto In1 to In8; any other value paints nothing. ImageList2
    ''' image 1 marks entries and image 0 marks exits.
    ''' </summary>
    Private Sub assignentryimages(ByVal index)
        '******************************************************************
        'Description - uses the values in the entry array to change images
        '              for the entry tiles to be used
        'Parameters  - index - the index for which array to check
        'Returns     - None
        '******************************************************************

        Select Case entrycolumns(index)

            Case Is = 1
                In1.Image = ImageList2.Images(1)

            Case Is = 2
                In2.Image = ImageList2.Images(1)

            Case Is = 3
                In3.Image = ImageList2.Images(1)

            Case Is = 4
                In4.Image = ImageList2.Images(1)

            Case Is = 5
                In5.Image = ImageList2.Images(1)

            Case Is = 6
                In6.Image = ImageList2.Images(1)

            Case Is = 7
                In7.Image = ImageList2.Images(1)

            Case Is = 8
                In8.Image = ImageList2.Images(1)

        End Select

    End Sub

    ''' <summary>
    ''' Maps an exit column of 1 to 8 onto Out1 to Out8; any other value paints nothing.
    ''' </summary>
    Private Sub assignexitimages(ByVal index)
        '******************************************************************
        'Description    - uses the values in the exit array to change images
        '                 for the exit tiles to be used
        'Parameters     - index - the array index position
        'Returns        - None
        '******************************************************************

        Select Case exitcolumns(index)

            Case Is = 1
                Out1.Image = ImageList2.Images(0)

            Case Is = 2
                Out2.Image = ImageList2.Images(0)

            Case Is = 3
                Out3.Image = ImageList2.Images(0)

            Case Is = 4
                Out4.Image = ImageList2.Images(0)

            Case Is = 5
                Out5.Image = ImageList2.Images(0)

            Case Is = 6
                Out6.Image = ImageList2.Images(0)

            Case Is = 7
                Out7.Image = ImageList2.Images(0)

            Case Is = 8
                Out8.Image = ImageList2.Images(0)

        End Select

    End Sub

    ''' <summary>
    ''' Reset_App calls this only after clearing tilenodes. Otherwise the duplicate check below
    ''' would see old blockers, and the clearing would erase new ones.
    ''' </summary>
    Private Sub generateblocks()
        '******************************************************************
        'Description - Generates random blockers if the random mode is selected
        'Parameters  - None
        'Returns     - None
        '******************************************************************
        Dim startblocks As Byte
        Dim counter As Byte

        'check game mode
        If levelmode = False Then
            counter = 1
            ' counter advances only when a new cell is blocked, so exactly settings(3) distinct
            ' blockers result.
            While counter <= settings(3)

                ' One generator serves every blocker, as in generaterandomtile.
                Static blockers As New Random()
                ' rowrandom 1 to 5 and tilerandom 2 to 7 give tiles 10 to 47; for example, 3 × 8 +
                ' 5 = 29. Blockers therefore never land in the top or bottom row or in an edge
                ' column. Only 30 such cells exist, so settings(3) must not exceed 30.
                Dim rowrandom As Byte = blockers.Next(1, 6)
                Dim tilerandom As Byte = blockers.Next(2, 8)
                Dim tilenum As Byte = rowrandom * 8 + tilerandom

                'Check to make sure block was not already set
                If tilenodes(tilenum, 5) <> 3 Then
                    blockassign(tilenum)
                    counter += 1
                End If
            End While

        Else
            'mission mode

            For startblocks = 1 To leveldata(level, 2)
                blockassign(leveldata(level, 2 + startblocks))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Maps a tile number of 1 to 56 onto its picture box. Any other value does nothing.
    ''' </summary>
    Private Sub blockassign(ByVal tile)
        '******************************************************************
        'Description - Sets the array to signify a block is set on this tile
        'Parameters  - tile - the tile number
        'Returns     - None
        '******************************************************************
        If tile = 1 Then
            blockassignb(Tile1, tile)
        End If
        If tile = 2 Then
            blockassignb(Tile2, tile)
        End If
        If tile = 3 Then
            blockassignb(Tile3, tile)
        End If
        If tile = 4 Then
            blockassignb(Tile4, tile)
        End If
        If tile = 5 Then
            blockassignb(Tile5, tile)
        End If
        If tile = 6 Then
            blockassignb(Tile6, tile)
        End If
        If tile = 7 Then
            blockassignb(Tile7, tile)
        End If
        If tile = 8 Then
            blockassignb(Tile8, tile)
        End If
        If tile = 9 Then
            blockassignb(Tile9, tile)
        End If
        If tile = 10 Then
            blockassignb(Tile10, tile)
        End If
        If tile = 11 Then
            blockassignb(Tile11, tile)
        End If
        If tile = 12 Then
            blockassignb(Tile12, tile)
        End If
        If tile = 13 Then
            blockassignb(Tile13, tile)
        End If
        If tile = 14 Then
            blockassignb(Tile14, tile)
        End If
        If tile = 15 Then
            blockassignb(Tile15, tile)
        End If
        If tile = 16 Then
            blockassignb(Tile16, tile)
        End If
        If tile = 17 Then
            blockassignb(Tile17, tile)
        End If
        If tile = 18 Then
            blockassignb(Tile18, tile)
        End If
        If tile = 19 Then
            blockassignb(Tile19, tile)
        End If
        If tile = 20 Then
            blockassignb(Tile20, tile)
        End If
        If tile = 21 Then
            blockassignb(Tile21, tile)
        End If
        If tile = 22 Then
            blockassignb(Tile22, tile)
        End If
        If tile = 23 Then
            blockassignb(Tile23, tile)
        End If
        If tile = 24 Then
            blockassignb(Tile24, tile)
        End If
        If tile = 25 Then
            blockassignb(Tile25, tile)
        End If
        If tile = 26 Then
            blockassignb(Tile26, tile)
        End If
        If tile = 27 Then
            blockassignb(Tile27, tile)
        End If
        If tile = 28 Then
            blockassignb(Tile28, tile)
        End If
        If tile = 29 Then
            blockassignb(Tile29, tile)
        End If
        If tile = 30 Then
            blockassignb(Tile30, tile)
        End If
        If tile = 31 Then
            blockassignb(Tile31, tile)
        End If
        If tile = 32 Then
            blockassignb(Tile32, tile)
        End If
        If tile = 33 Then
            blockassignb(Tile33, tile)
        End If
        If tile = 34 Then
            blockassignb(Tile34, tile)
        End If
        If tile = 35 Then
            blockassignb(Tile35, tile)
        End If
        If tile = 36 Then
            blockassignb(Tile36, tile)
        End If
        If tile = 37 Then
            blockassignb(Tile37, tile)
        End If
        If tile = 38 Then
            blockassignb(Tile38, tile)
        End If
        If tile = 39 Then
            blockassignb(Tile39, tile)
        End If
        If tile = 40 Then
            blockassignb(Tile40, tile)
        End If
        If tile = 41 Then
            blockassignb(Tile41, tile)
        End If
        If tile = 42 Then
            blockassignb(Tile42, tile)
        End If
        If tile = 43 Then
            blockassignb(Tile43, tile)
        End If
        If tile = 44 Then
            blockassignb(Tile44, tile)
        End If
        If tile = 45 Then
            blockassignb(Tile45, tile)
        End If
        If tile = 46 Then
            blockassignb(Tile46, tile)
        End If
        If tile = 47 Then
            blockassignb(Tile47, tile)
        End If
        If tile = 48 Then
            blockassignb(Tile48, tile)
        End If
        If tile = 49 Then
            blockassignb(Tile49, tile)
        End If
        If tile = 50 Then
            blockassignb(Tile50, tile)
        End If
        If tile = 51 Then
            blockassignb(Tile51, tile)
        End If
        If tile = 52 Then
            blockassignb(Tile52, tile)
        End If
        If tile = 53 Then
            blockassignb(Tile53, tile)
        End If
        If tile = 54 Then
            blockassignb(Tile54, tile)
        End If
        If tile = 55 Then
            blockassignb(Tile55, tile)
        End If
        If tile = 56 Then
            blockassignb(Tile56, tile)
        End If


    End Sub

    Private Sub blockassignb(ByVal PB As System.Windows.Forms.PictureBox, ByVal tile As Integer)
        '******************************************************************
        'Description - Sets the PB and image for a block
        'Parameters  - tile - The tile to assign
        '              PB - The PictureBox to assign the image to
        'Returns     - None
        '******************************************************************

        PB.Image = ImageList1.Images(15)
        ' State 3 makes tileclicked refuse both placement and bombing. It also keeps the tile out
        ' of the flood, because btnGo_Click only extends through cells in state 1.
        tilenodes(tile, 5) = 3

    End Sub

    ''' <summary>
    ''' Parses Levels.csv into leveldata and tiledata. The text before the first comma is the level
    ''' count, the rest of that line and the whole second line are skipped, and level lines follow
    ''' until the text EOF. Each level line holds 103 fields: 1 to 44 go to leveldata and 45 to 103
    ''' to tiledata columns 1 to 59. At most 5 lines fit the arrays.
    ''' </summary>
    Private Sub generateleveldata()


        Dim rownumber As Byte
        Dim currentfield As Byte
        Dim currentline As String
        Dim entirefile As String
        Dim fieldend As Short
        Dim fieldstart As Short
        Dim striptill As Short
        Dim filepos As Short
        Dim lineend As Short
        Dim enddata As Short

        ' Directory of the running module, so the data files are looked up beside the executable
        ' rather than in the working directory.
        Dim path As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)
        Dim sr As StreamReader = File.OpenText(path & "\" & "Levels.csv")

        'Read the entire file into memory
        entirefile = sr.ReadToEnd()

        'Get first field -Number of levels
        lineend = InStr(entirefile, ",")
        currentline = Mid(entirefile, 1, lineend - 1)
        ' The text is converted to Byte on assignment, so this field must be a number from 0 to
        ' 255.
        totalnumberoflevels = currentline

        'Step 1 or a level stored in memory
        'keeps track of current position, initly set to numbers of levels
        'plus skipping 2 new lines and comma
        striptill = InStr(entirefile, vbCr) + 1
        'labels entire level line until \r, plus setting end position as filepos
        'prevents the enddata being where we start reading from
        striptill = InStr(striptill, entirefile, vbCr) + 1

        ' filepos is kept apart from striptill and is only compared with the EOF position to
        ' decide when to stop.
        filepos = striptill + 1

        'reads entire line beginning with level number
        rownumber = 1
        'gets the position of the end of the file
        enddata = InStr(entirefile, "EOF")

        ' Parses one level line per pass. filepos grows by each line's length plus one, and the
        ' loop ends once it passes four characters before the EOF marker.
        While filepos <= enddata - 4

            'Get the line of level data for a given level
            currentfield = 1
            ' Each line runs from striptill to the next CR. With CR LF endings, striptill sits on
            ' the LF, which then becomes the first character of currentline.
            lineend = InStr(striptill, entirefile, vbCr)
            currentline = Mid(entirefile, striptill, lineend - striptill)
            filepos = filepos + currentline.Length + 1

            fieldstart = 1
            fieldend = InStr(currentline, ",")
            ' The first field ends at the first comma and goes to leveldata(row, 1).
            leveldata(rownumber, currentfield) = Mid(currentline, fieldstart, fieldend - fieldstart)

            fieldstart = fieldend + 1
            currentfield = 2

            'Fills in level data and then prediefined tile data
            'basically reads in data until 44 then reads in next
            'field as a tiledata
            Do
                ' fieldend is set one past the next comma. Each slice therefore includes its
                ' trailing comma, and the next field starts right after it. Every field through
                ' the 103rd must be followed by a comma on the line.
                fieldend = InStr(fieldstart, currentline, ",") + 1
                ' Example: currentfield 45 goes to tiledata(row, 1) and currentfield 103 goes to
                ' tiledata(row, 59).
                If currentfield <= 44 Then
                    leveldata(rownumber, currentfield) = Mid(currentline, fieldstart, fieldend - fieldstart)
                Else
                    tiledata(rownumber, currentfield - 44) = Mid(currentline, fieldstart, fieldend - fieldstart)
                End If
                fieldstart = fieldend
                currentfield += 1
            Loop While currentfield <= 103

            rownumber += 1
            ' The next line starts just after this line's CR.
            striptill = lineend + 1

        End While

        'Close the file
        sr.Close()

    End Sub

    ''' <summary>
    ''' Reads current.ppg in one pass and extracts each key=value pair with readfunction. Every key
    ''' must be present and end with a CR. The numeric keys must hold Byte-sized numbers, because
    ''' each is converted on assignment.
    ''' </summary>
    Private Sub getcurrentsettings()
        '******************************************************************
        'Description - This function retreives the last game setting
        '              information and is used to distinguish the players 
        '              place when launching the sofware
        'Parameters  - None
        'Returns     - None
        '******************************************************************

        Dim path As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)
        Dim sr As StreamReader = File.OpenText(path & "\" & "current.ppg")

        Dim filecontents As String
        Dim modes As String

        'Read the current file
        filecontents = sr.ReadToEnd

        ' The reader is closed before parsing, so the file is free for writecurrentsettings to
        ' delete and recreate later.
        sr.Close()

        level = readfunction(filecontents, "Current_Level=")
        maxlevel = readfunction(filecontents, "Max_Level=")
        modes = readfunction(filecontents, "Level_Mode=")

        'attempt to make new version only level mode

        levelmode = True


        settings(1) = readfunction(filecontents, "Difficulty_Level=")
        settings(2) = readfunction(filecontents, "Time=")
        settings(3) = readfunction(filecontents, "Blockers=")

        numberofentrypipes = readfunction(filecontents, "Entry_Pipes=")

        numberofexitpipes = readfunction(filecontents, "Exit_Pipes=")

    End Sub

    ''' <summary>
    ''' Returns the text between the end of the first match of searchstring and the next CR.
    ''' Example: with "Current_Level=3" followed by CR LF at the start of the file, InStr gives 1,
    ''' startsearch is 1 + 14 = 15, the CR is at 16, and Mid returns "3". Only the first match
    ''' counts, so a key must not appear inside another key's text. The keys written by
    ''' writecurrentsettings meet that rule.
    ''' </summary>
    Private Function readfunction(ByVal entirefile As String, ByVal searchstring As String) As String
        '******************************************************************
        'Descriptor - Reads in the field and position of the current save file
        'Parameters - a string to be used as the entire file
        '             a search string to be use to find field
        'Returns    - the value in that field
        '******************************************************************
        Dim startsearch, endsearch As Short
        Dim field As String

        startsearch = InStr(entirefile, searchstring) + searchstring.Length
        endsearch = InStr(startsearch, entirefile, vbCr)
        field = Mid(entirefile, startsearch, endsearch - startsearch)

        Return field

    End Function

    ''' <summary>
    ''' Writes the eight keys that getcurrentsettings reads, one per line. Level_Mode is written as
    ''' the text True or False.
    ''' </summary>
    Public Sub writecurrentsettings()
        '******************************************************************
        'Description - Writes the current game settings to the file
        '              "current.ppg" for the current user
        'Parameters  - None
        'Returns     - None
        '******************************************************************
        Dim path As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

        ' File.Delete does not throw when the file is missing. Each line ends with CR LF on every
        ' platform, since readfunction needs the CR to find the end of each value.
        File.Delete(path & "\" & "current.ppg")
        Dim sw As StreamWriter = File.CreateText(path & "\" & "current.ppg")
        sw.NewLine = vbCrLf

        'Write current level and levelmode

        sw.WriteLine("Current_Level=" & level)
        sw.WriteLine("Max_Level=" & maxlevel)
        sw.WriteLine("Level_Mode=" & levelmode)
        sw.WriteLine("Difficulty_Level=" & settings(1))
        sw.WriteLine("Time=" & settings(2))
        sw.WriteLine("Blockers=" & settings(3))
        sw.WriteLine("Entry_Pipes=" & numberofentrypipes)
        sw.WriteLine("Exit_Pipes=" & numberofexitpipes)
        sw.Close()

    End Sub

#End Region

#Region " Gameplay Validation "
    ''' <summary>
    ''' Moves each queued image and its type code one slot toward NEXT, then refills slot 5. The
    ''' order matters: each slot is copied before the slot behind it overwrites it.
    ''' </summary>
    Private Sub shuffleimages()

        '******************************************************************
        'Description - shuffles the images to the next slot and generates
        '              a new tile in the N4 slot according to settings
        '******************************************************************

        PBNext.Image = PBN1.Image
        currentnext(1) = currentnext(2)

        PBN1.Image = PBN2.Image
        currentnext(2) = currentnext(3)

        PBN2.Image = PBN3.Image
        currentnext(3) = currentnext(4)

        PBN3.Image = PBN4.Image
        currentnext(4) = currentnext(5)

        ' The tile now in NEXT arrives in base orientation, so its rotation step restarts.
        nextpos = 1

        If levelmode = False Then
            'new tile
            generaterandomtile(5, PBN4)
        Else
            'completely random last tiles
            If currentpredeterminedtile <= 59 Then
                generatepredettile(5, PBN4)
                currentpredeterminedtile += 1
            Else
                generaterandomtile(5, PBN4)
            End If
        End If

        ' Must run after the shift, so that nextstructure matches the new NEXT tile and not the
        ' one just placed.
        createnodesfornexttile(1)

    End Sub

#Region " Branching Valid Tests "

#Region " No Branching Tests "
    ''' <summary>
    ''' The top row is tiles 1 to 8. Returns False where no tile lies above.
    ''' </summary>
    Private Function uptest(ByVal tile) As Boolean
        If tile <= 8 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The bottom row is tiles 49 to 56. Returns False where no tile lies below.
    ''' </summary>
    Private Function downtest(ByVal tile) As Boolean
        If tile >= 49 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The first column is tiles 1, 9, 17 and so on up to 49. Returns False where no tile lies to
    ''' the left.
    ''' </summary>
    Private Function lefttest(ByVal tile) As Boolean
        If tile = 1 Or tile = 9 Or tile = 17 Or tile = 25 Or tile = 33 Or tile = 41 Or tile = 49 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The last column is tiles 8, 16, 24 and so on up to 56. Returns False where no tile lies to
    ''' the right.
    ''' </summary>
    Private Function righttest(ByVal tile) As Boolean
        If tile = 8 Or tile = 16 Or tile = 24 Or tile = 32 Or tile = 40 Or tile = 48 Or tile = 56 Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#End Region

#Region " Hanging Tiles "

    ''' <summary>
    ''' Overwrites only openings currently at 1, so absent openings stay 0. btnGo_Click calls it
    ''' with 2 to mark every opening of a newly reached tile in one step.
    ''' </summary>
    Private Sub assignvaluestotilenodes(ByVal tile, ByVal valuetoassign)
        '******************************************************************
        'Description - Assigns a value to the tilenodes.
        'Parameters  - tile - the current tile number
        '              valuetoassign - the value to assign to the tile
        'Returns     - None
        '******************************************************************

        'Case 1 - Exit Up ()

        If tilenodes(tile, 1) = 1 Then

            tilenodes(tile, 1) = valuetoassign


        End If

        'Case 2 - Exit Left
        If tilenodes(tile, 2) = 1 Then

            tilenodes(tile, 2) = valuetoassign


        End If

        'Case 3 - Exit Right
        If tilenodes(tile, 3) = 1 Then

            tilenodes(tile, 3) = valuetoassign


        End If

        'Case 4 - Exit Down
        If tilenodes(tile, 4) = 1 Then

            tilenodes(tile, 4) = valuetoassign

        End If


    End Sub

    ''' <summary>
    ''' Copies nextstructure into the tile's openings and marks the cell as placed (1). It only sets
    ''' flags and never clears them, so the tile's row must already be zero. tileclicked calls it
    ''' only for empty cells, and Reset_App and the bomb leave empty cells fully zeroed.
    ''' </summary>
    Private Sub assignnodes(ByVal tile)
        '******************************************************************
        'Description - Assigns the nodes for a given tile
        'Parameters  - tile - the tile number
        'Returns     - None
        '******************************************************************

        'Case 1 - Exit Up ()
        If nextstructure(1) = True Then

            tilenodes(tile, 1) = 1
        End If

        'Case 2 - Exit Left
        If nextstructure(2) = True Then

            tilenodes(tile, 2) = 1


        End If

        'Case 3 - Exit Right
        If nextstructure(3) = True Then

            tilenodes(tile, 3) = 1

        End If

        'Case 4 - Exit Down
        If nextstructure(4) = True Then

            tilenodes(tile, 4) = 1

        End If

        tilenodes(tile, 5) = 1

    End Sub

#End Region

    ''' <summary>
    ''' The tile number must match the picture box's grid position, because btnGo_Click finds
    ''' neighbours by arithmetic on it.
    ''' </summary>
    Private Sub tileclicked(ByVal PB As PictureBox, ByVal tile As Integer)
        '******************************************************************
        'Description - Performs the tasks assocaited with a tile being clicked
        'Parameters  - PB - the PictureBox that was clicked
        '              tile - the tiles number that was clicked
        'Returns     - None
        '******************************************************************
        If bombyesno = False Then


            'check for overwrite
            If tilenodes(tile, 5) = 0 Then
                ' The image is copied and the openings are recorded before shuffleimages runs.
                ' shuffleimages replaces both PBNext.Image and nextstructure with the next queued
                ' tile.
                PB.Image = PBNext.Image
                down.Play()
                assignnodes(tile)
                shuffleimages()

                ' Random mode counts pipes up. Mission mode spends from the budget set in
                ' Reset_App, and going below zero later fails CheckScore.
                If levelmode = False Then
                    placedtiles = placedtiles + 1
                Else
                    placedtiles = placedtiles - 1
                End If
                lbltilecount.Text = "Pipes: " & placedtiles
            Else
                ding.Play()
            End If

            'bomb action
        ElseIf tilenodes(tile, 5) = 0 Or tilenodes(tile, 5) = 3 Then
            ' With the bomb armed, a click on an empty or blocked cell is refused and the bomb
            ' stays armed.
            ding.Play()
        Else
            ' The bomb costs 10 seconds and only fires with more than 10 left, so time never drops
            ' below 1 here. With 10 or fewer seconds the click does nothing and the bomb stays
            ' armed.
            If time > 10 Then
                ' Image 16 is the same blank that Reset_App paints on every cell.
                PB.Image = ImageList1.Images(16)
                bomb.Play()
                ' Clearing all five entries returns the cell to empty with no openings, which is
                ' the state assignnodes needs for the next placement.
                For arraydim As Byte = 1 To 5
                    tilenodes(tile, arraydim) = 0
                Next
                time = time - 10

                ' Reverses the count change made when the pipe was placed.
                If levelmode = False Then
                    placedtiles = placedtiles - 1
                Else
                    placedtiles = placedtiles + 1

                End If
                lbltilecount.Text = "Pipes: " & placedtiles

                ' A bomb is good for one removal and is disarmed afterwards.
                bombyesno = False
                PBBomb.Image = ImageList1.Images(17)
            End If
        End If
    End Sub

#Region " Tile Events "

    ''' <summary>
    ''' Each handler passes its own picture box as sender, along with that box's fixed grid number.
    ''' </summary>
    Private Sub Tile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile1.Click
        tileclicked(sender, 1)
    End Sub

    Private Sub Tile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile2.Click
        tileclicked(sender, 2)
    End Sub

    Private Sub Tile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile3.Click
        tileclicked(sender, 3)
    End Sub

    Private Sub Tile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile4.Click
        tileclicked(sender, 4)
    End Sub

    Private Sub Tile5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile5.Click
        tileclicked(sender, 5)
    End Sub

    Private Sub Tile6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile6.Click
        tileclicked(sender, 6)
    End Sub

    Private Sub Tile7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile7.Click
        tileclicked(sender, 7)
    End Sub

    Private Sub Tile8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile8.Click
        tileclicked(sender, 8)
    End Sub

    Private Sub Tile9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile9.Click
        tileclicked(sender, 9)
    End Sub

    Private Sub Tile10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile10.Click
        tileclicked(sender, 10)
    End Sub

    Private Sub Tile11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile11.Click
        tileclicked(sender, 11)
    End Sub

    Private Sub Tile12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile12.Click
        tileclicked(sender, 12)
    End Sub

    Private Sub Tile13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile13.Click
        tileclicked(sender, 13)
    End Sub

    Private Sub Tile14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile14.Click
        tileclicked(sender, 14)
    End Sub

    Private Sub Tile15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile15.Click
        tileclicked(sender, 15)
    End Sub

    Private Sub Tile16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile16.Click
        tileclicked(sender, 16)
    End Sub

    Private Sub Tile17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile17.Click
        tileclicked(sender, 17)
    End Sub

    Private Sub Tile18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile18.Click
        tileclicked(sender, 18)
    End Sub

    Private Sub Tile19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile19.Click
        tileclicked(sender, 19)
    End Sub

    Private Sub Tile20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile20.Click
        tileclicked(sender, 20)
    End Sub

    Private Sub Tile21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile21.Click
        tileclicked(sender, 21)
    End Sub

    Private Sub Tile22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile22.Click
        tileclicked(sender, 22)
    End Sub

    Private Sub Tile23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile23.Click
        tileclicked(sender, 23)
    End Sub

    Private Sub Tile24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile24.Click
        tileclicked(sender, 24)
    End Sub

    Private Sub Tile25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile25.Click
        tileclicked(sender, 25)
    End Sub

    Private Sub Tile26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile26.Click
        tileclicked(sender, 26)
    End Sub

    Private Sub Tile27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile27.Click
        tileclicked(sender, 27)
    End Sub

    Private Sub Tile28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile28.Click
        tileclicked(sender, 28)
    End Sub

    Private Sub Tile29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile29.Click
        tileclicked(sender, 29)
    End Sub

    Private Sub Tile30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile30.Click
        tileclicked(sender, 30)
    End Sub

    Private Sub Tile31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile31.Click
        tileclicked(sender, 31)
    End Sub

    Private Sub Tile32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile32.Click
        tileclicked(sender, 32)
    End Sub

    Private Sub Tile33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile33.Click
        tileclicked(sender, 33)
    End Sub

    Private Sub Tile34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile34.Click
        tileclicked(sender, 34)
    End Sub

    Private Sub Tile35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile35.Click
        tileclicked(sender, 35)
    End Sub

    Private Sub Tile36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile36.Click
        tileclicked(sender, 36)
    End Sub

    Private Sub Tile37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile37.Click
        tileclicked(sender, 37)
    End Sub

    Private Sub Tile38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile38.Click
        tileclicked(sender, 38)
    End Sub

    Private Sub Tile39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile39.Click
        tileclicked(sender, 39)
    End Sub

    Private Sub Tile40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile40.Click
        tileclicked(sender, 40)
    End Sub

    Private Sub Tile41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile41.Click
        tileclicked(sender, 41)
    End Sub

    Private Sub Tile42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile42.Click
        tileclicked(sender, 42)
    End Sub

    Private Sub Tile43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile43.Click
        tileclicked(sender, 43)
    End Sub

    Private Sub Tile44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile44.Click
        tileclicked(sender, 44)
    End Sub

    Private Sub Tile45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile45.Click
        tileclicked(sender, 45)
    End Sub

    Private Sub Tile46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile46.Click
        tileclicked(sender, 46)
    End Sub

    Private Sub Tile47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile47.Click
        tileclicked(sender, 47)
    End Sub

    Private Sub Tile48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile48.Click
        tileclicked(sender, 48)
    End Sub

    Private Sub Tile49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile49.Click
        tileclicked(sender, 49)
    End Sub

    Private Sub Tile50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile50.Click
        tileclicked(sender, 50)
    End Sub

    Private Sub Tile51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile51.Click
        tileclicked(sender, 51)
    End Sub

    Private Sub Tile52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile52.Click
        tileclicked(sender, 52)
    End Sub

    Private Sub Tile53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile53.Click
        tileclicked(sender, 53)
    End Sub

    Private Sub Tile54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile54.Click
        tileclicked(sender, 54)
    End Sub

    Private Sub Tile55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile55.Click
        tileclicked(sender, 55)
    End Sub

    Private Sub Tile56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile56.Click
        tileclicked(sender, 56)
    End Sub

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Settings and level data must be loaded before Reset_App, because it reads level, levelmode
    ''' and leveldata.
    ''' </summary>
    Private Sub GameForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' MenuForm must exist before Reset_App runs, because Reset_App writes
        ' MenuForm.btnswitch.Text.
        MenuForm = New frmmenu()
        GameForm = Me
        GameForm.Show()
        MenuForm.Show()
        getcurrentsettings()

        generateleveldata()

        ' Reset_App starts the clock, so the line after it stops the clock again while the notice
        ' is open.
        Reset_App()

        'disable timer ticks until loaded
        timerticking = False

        MessageBox.Show("Five Mission Games are Playable in Demo Mode" & vbCr & vbCr & "Please purchase the full version to experience all game modes and levels" & vbCr & vbCr & "http://www.PocketGear.com/", "Demo Mode", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Each click turns the NEXT tile one step. nextpos picks the image, and the four opening flags
    ''' shift one place along 1→2→3→4→1. Example: a horizontal pipe's flags T,T,F,F become F,T,T,F.
    ''' </summary>
    Private Sub PBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBNext.Click
        '******************************************************************
        'Description - When clicked, the boxes for next will be cycled through
        '******************************************************************
        Dim switchhv As Boolean

        nextpos += 1
        ' Wraps 5 back to 1.
        While nextpos > 4
            nextpos -= 4
        End While

        If currentnext(1) = 1 Then  ' horizontal pipe
            Select Case nextpos
                Case 1
                    PBNext.Image = ImageList1.Images(0)
                Case 2
                    PBNext.Image = ImageList1.Images(1)
                Case 3
                    PBNext.Image = ImageList1.Images(2)
                Case 4
                    PBNext.Image = ImageList1.Images(3)
            End Select
        ElseIf currentnext(1) = 2 Then  'vertical pipe
            Select Case nextpos
                Case 1
                    PBNext.Image = ImageList1.Images(4)
                Case 2
                    PBNext.Image = ImageList1.Images(5)
                Case 3
                    PBNext.Image = ImageList1.Images(6)
                Case 4
                    PBNext.Image = ImageList1.Images(7)
            End Select
        ElseIf currentnext(1) = 4 Then    'leftrightdownpipe
            ' The tee has only two images, so orientations 1 and 3 share one picture and 2 and 4
            ' share the other.
            Select Case nextpos
                Case 1
                    PBNext.Image = ImageList1.Images(9)
                Case 2
                    PBNext.Image = ImageList1.Images(10)
                Case 3
                    PBNext.Image = ImageList1.Images(9)
                Case 4
                    PBNext.Image = ImageList1.Images(10)
            End Select
        ElseIf currentnext(1) = 5 Then  ' uplefttdown pipe
            Select Case nextpos
                Case 1
                    PBNext.Image = ImageList1.Images(11)
                Case 2
                    PBNext.Image = ImageList1.Images(12)
                Case 3
                    PBNext.Image = ImageList1.Images(13)
                Case 4
                    PBNext.Image = ImageList1.Images(14)
            End Select
        End If

        ' The cross (type 3) keeps its image, and rotating its all-true flags changes nothing.
        switchhv = nextstructure(4)
        nextstructure(4) = nextstructure(3)
        nextstructure(3) = nextstructure(2)
        nextstructure(2) = nextstructure(1)
        nextstructure(1) = switchhv

    End Sub

    ''' <summary>
    ''' Each tick only counts down while timerticking is True.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '******************************************************************
        'Description - When ticked, the time left is counted down
        '******************************************************************


        If time >= 1 And timerticking = True Then
            time -= 1
            lbltime.Text = "Time: " & time
        End If

        ' Below 10 seconds the label turns red and pop plays on every running tick. Reset_App sets
        ' the colour back to black.
        If time < 10 And timerticking = True Then
            lbltime.ForeColor = Color.Red
            pop.Play()
        End If

        ' time is set to 200 so later ticks do not see 0 again and re-run CheckScore.
        ' CheckScore(0, 0) then reports a run out of time in either mode.
        If time = 0 Then
            timerticking = False
            time = 200

            CheckScore(0, 0)

        End If

    End Sub


    Public Sub Reset_App()
        '******************************************************************
        'Description - Resets the entire game
        'Parameters  - None
        'Returns     - None
        '******************************************************************
        Tile1.Image = ImageList1.Images(16)
        Tile2.Image = ImageList1.Images(16)
        Tile3.Image = ImageList1.Images(16)
        Tile4.Image = ImageList1.Images(16)
        Tile5.Image = ImageList1.Images(16)
        Tile6.Image = ImageList1.Images(16)
        Tile7.Image = ImageList1.Images(16)
        Tile8.Image = ImageList1.Images(16)
        Tile9.Image = ImageList1.Images(16)
        Tile10.Image = ImageList1.Images(16)
        Tile11.Image = ImageList1.Images(16)
        Tile12.Image = ImageList1.Images(16)
        Tile13.Image = ImageList1.Images(16)
        Tile14.Image = ImageList1.Images(16)
        Tile15.Image = ImageList1.Images(16)
        Tile16.Image = ImageList1.Images(16)
        Tile17.Image = ImageList1.Images(16)
        Tile18.Image = ImageList1.Images(16)
        Tile19.Image = ImageList1.Images(16)
        Tile20.Image = ImageList1.Images(16)
        Tile21.Image = ImageList1.Images(16)
        Tile22.Image = ImageList1.Images(16)
        Tile23.Image = ImageList1.Images(16)
        Tile24.Image = ImageList1.Images(16)
        Tile25.Image = ImageList1.Images(16)
        Tile26.Image = ImageList1.Images(16)
        Tile27.Image = ImageList1.Images(16)
        Tile28.Image = ImageList1.Images(16)
        Tile29.Image = ImageList1.Images(16)
        Tile30.Image = ImageList1.Images(16)
        Tile31.Image = ImageList1.Images(16)
        Tile32.Image = ImageList1.Images(16)
        Tile33.Image = ImageList1.Images(16)
        Tile34.Image = ImageList1.Images(16)
        Tile35.Image = ImageList1.Images(16)
        Tile36.Image = ImageList1.Images(16)
        Tile37.Image = ImageList1.Images(16)
        Tile38.Image = ImageList1.Images(16)
        Tile39.Image = ImageList1.Images(16)
        Tile40.Image = ImageList1.Images(16)
        Tile41.Image = ImageList1.Images(16)
        Tile42.Image = ImageList1.Images(16)
        Tile43.Image = ImageList1.Images(16)
        Tile44.Image = ImageList1.Images(16)
        Tile45.Image = ImageList1.Images(16)
        Tile46.Image = ImageList1.Images(16)
        Tile47.Image = ImageList1.Images(16)
        Tile48.Image = ImageList1.Images(16)
        Tile49.Image = ImageList1.Images(16)
        Tile50.Image = ImageList1.Images(16)
        Tile51.Image = ImageList1.Images(16)
        Tile52.Image = ImageList1.Images(16)
        Tile53.Image = ImageList1.Images(16)
        Tile54.Image = ImageList1.Images(16)
        Tile55.Image = ImageList1.Images(16)
        Tile56.Image = ImageList1.Images(16)

        ' All markers are blanked, so generatestartend only has to paint the ones in use.
        In1.Image = Nothing
        In2.Image = Nothing
        In3.Image = Nothing
        In4.Image = Nothing
        In5.Image = Nothing
        In6.Image = Nothing
        In7.Image = Nothing
        In8.Image = Nothing
        Out1.Image = Nothing
        Out2.Image = Nothing
        Out3.Image = Nothing
        Out4.Image = Nothing
        Out5.Image = Nothing
        Out6.Image = Nothing
        Out7.Image = Nothing
        Out8.Image = Nothing

        ' Disarms the bomb and restores its idle image, so no armed bomb carries over into a new
        ' round.
        PBBomb.Image = ImageList1.Images(17)
        bombyesno = False

        ' Restarts the scripted queue at tiledata column 1 before GenerateStartImages reads it.
        currentpredeterminedtile = 1

        If levelmode Then
            ' Mission rounds take the pipe budget, the seconds and the open-pipe limit from
            ' leveldata fields 43, 42 and 41.
            placedtiles = leveldata(level, 43)
            time = leveldata(level, 42)
            lblmaxopen.Text = "Open: " & leveldata(level, 41)
            lbllevel.Text = "Level: " & level
            MenuForm.btnswitch.Text = "Switch to Random Play Mode"
            ' The forward button shows only while a higher mission is unlocked, and the back
            ' button only above mission 1. Together they keep level between 1 and maxlevel.
            If maxlevel > level Then
                btnforward.Visible = True
            Else
                btnforward.Visible = False
            End If

            If level > 1 Then
                btnback.Visible = True
            Else
                btnback.Visible = False
            End If
        Else
            placedtiles = 0
            lblmaxopen.Text = ""

            ' Random rounds take their seconds from settings(2) and have no open-pipe limit.
            time = settings(2)
            btnforward.Visible = False
            btnback.Visible = False

            lbllevel.Text = "Random"
            MenuForm.btnswitch.Text = "Switch to Mission Play Mode"

        End If

        lbltilecount.Text = "Pipes: " & placedtiles
        lbltime.Text = "Time: " & time
        lbltime.ForeColor = Color.Black

        ' createnodesfornexttile must run after GenerateStartImages, because it reads
        ' currentnext(1).
        GenerateStartImages()
        createnodesfornexttile(1)
        generatestartend()

        'clear the entire array
        Dim row, column As Byte
        ' Cleared before generateblocks, because clearing afterwards would erase the blocker
        ' states (3) that it writes.
        For row = 1 To 56
            For column = 1 To 5
                tilenodes(row, column) = 0
            Next
        Next
        generateblocks()

        ' Starts the clock. Callers that need it paused set it to False again afterwards.
        timerticking = True

        nextpos = 1

    End Sub

    ''' <summary>
    ''' Toggles the armed state; image 18 shows armed and image 17 disarmed.
    ''' </summary>
    Private Sub PBBomb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBBomb.Click
        If bombyesno = False Then
            bombyesno = True
            PBBomb.Image = ImageList1.Images(18)
        Else
            bombyesno = False
            PBBomb.Image = ImageList1.Images(17)
        End If
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngo.Click
        Dim ii, jj, pass, tile, node, exitnumber As Byte
        Dim complete As Boolean = False
        Dim allexitsreached As Boolean
        Dim numberentries, numberexits As Byte
        Dim completetime As Byte
        Dim nextpipe As Boolean = False
        ' Captures the seconds left at the moment Go is pressed, for scoring.
        completetime = time

        ' Mission mode takes the counts from the level record instead of the random-mode fields.
        If levelmode = True Then
            numberentries = leveldata(level, 31)
            numberexits = leveldata(level, 36)
        Else
            numberentries = numberofentrypipes
            numberexits = numberofexitpipes
        End If

        ' Stops the clock while the result is evaluated. Only the incomplete branch restarts it.
        timerticking = False

        'this is used to reset the array of connected nodes (2) to not connected (1)
        For tile = 1 To 56
            For node = 1 To 5
                If tilenodes(tile, node) = 2 Then
                    tilenodes(tile, node) = 1
                End If
            Next
        Next

        ' Tiles are scanned in increasing order. Flow moving right or down spreads within one
        ' pass, but flow moving left or up advances one tile per pass, so the scan is repeated 55
        ' times to let it go against that order.
        For pass = 1 To 55

            For tile = 1 To 56

                nextpipe = False

                'tile is open (=1) and not cross (<>3)
                If tilenodes(tile, 5) = 1 Then

                    'each branch checks if a tile is an entry column and is connected to
                    'a tile

                    'top end checks if this tile is an entry tile and on top row just to trim the search
                    For ii = 1 To numberentries
                        If tile = entrycolumns(ii) And tilenodes(tile, 2) = 1 Then
                            nextpipe = True
                        End If
                    Next

                    'vertical pipe and is a connector to another tile
                    If uptest(tile) = True Then
                        If tilenodes(tile - 8, 4) = 2 And tilenodes(tile, 2) = 1 Then
                            nextpipe = True
                        End If
                    End If

                    'left end check's first row for horizontal connections
                    If lefttest(tile) = True Then
                        If tilenodes(tile - 1, 3) = 2 And tilenodes(tile, 1) = 1 Then
                            nextpipe = True
                        End If
                    End If

                    'right end checks if right end is connected to another horizontal pipe
                    If righttest(tile) = True Then
                        If tilenodes(tile + 1, 1) = 2 And tilenodes(tile, 3) = 1 Then
                            nextpipe = True
                        End If
                    End If

                    'bottom end connection
                    If downtest(tile) = True Then
                        If tilenodes(tile + 8, 2) = 2 And tilenodes(tile, 4) = 1 Then
                            nextpipe = True

                        End If
                    End If

                End If

                ' A reached tile has all its openings set to 2 and its state set to 2, so later
                ' tiles can connect through any of them.
                If nextpipe = True Then

                    assignvaluestotilenodes(tile, 2)
                    tilenodes(tile, 5) = 2
                End If


                'check if complete
                allexitsreached = True
                For exitnumber = 1 To numberexits
                    If tilenodes(48 + exitcolumns(exitnumber), 4) = 2 And allexitsreached = True Then
                        allexitsreached = True
                    Else
                        allexitsreached = False

                    End If

                Next

                If allexitsreached = True Then
                    complete = True
                End If

            Next
        Next

        'Check to see if complete
        If complete = True Then

            ' Counts dangling openings among reached ones. A reached opening facing a neighbour
            ' whose matching opening is 0 counts one. A reached opening on the left or right edge
            ' always counts, and one on the top or bottom edge counts unless it meets an entry or
            ' an exit. Example: a reached tile 9 with its left opening at 2 adds one. Neighbour
            ' openings still at 1 are not counted.
            Dim numberopen As Byte = 0

            For jj = 1 To 56
                If tilenodes(jj, 5) <> 0 Then
                    If lefttest(jj) Then
                        If tilenodes(jj, 1) = 2 Then
                            If tilenodes(jj - 1, 3) = 0 Then
                                numberopen = numberopen + 1
                            End If

                        End If
                    Else
                        If tilenodes(jj, 1) = 2 Then
                            numberopen = numberopen + 1
                        End If
                    End If

                    If uptest(jj) Then
                        If tilenodes(jj, 2) = 2 Then
                            If tilenodes(jj - 8, 4) = 0 Then
                                numberopen = numberopen + 1
                            End If
                        End If
                    Else
                        ' underentry starts True, so a top-row tile without a reached up opening
                        ' adds nothing.
                        Dim underentry As Boolean = True
                        If tilenodes(jj, 2) = 2 Then
                            underentry = False
                            For ii = 1 To numberentries
                                If entrycolumns(ii) = jj Then
                                    underentry = True
                                End If
                            Next
                        End If
                        If underentry = False Then
                            numberopen = numberopen + 1
                        End If
                    End If

                    If righttest(jj) Then
                        If tilenodes(jj, 3) = 2 Then
                            If tilenodes(jj + 1, 1) = 0 Then
                                numberopen = numberopen + 1
                            End If
                        End If
                    Else
                        If tilenodes(jj, 3) = 2 Then
                            numberopen = numberopen + 1
                        End If

                    End If

                    If downtest(jj) Then
                        If tilenodes(jj, 4) = 2 Then
                            If tilenodes(jj + 8, 2) = 0 Then
                                numberopen = numberopen + 1
                            End If
                        End If
                    Else
                        Dim overexit As Boolean = True
                        If tilenodes(jj, 4) = 2 Then
                            overexit = False
                            For ii = 1 To numberexits
                                ' exitcolumns holds columns, so the bottom-row tile jj is compared
                                ' as jj − 48.
                                If exitcolumns(ii) = jj - 48 Then
                                    overexit = True
                                End If
                            Next
                        End If
                        If overexit = False Then
                            numberopen = numberopen + 1

                        End If
                    End If

                End If
            Next
            'Display sucess screen and file information
            CheckScore(numberopen, completetime)

        Else

            MessageBox.Show("The Pipe Network" & vbCr & "is Incomplete", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            ' Resumes the clock so the player can keep building after an incomplete network.
            timerticking = True

        End If

    End Sub

    ''' <summary>
    ''' btnGo_Click calls this with the open count and the seconds left, and Timer1_Tick calls it
    ''' with (0, 0) when time runs out. The parameters are Object, so comparisons and arithmetic on
    ''' them are late-bound.
    ''' </summary>
    Private Sub CheckScore(ByVal numberopen As Object, ByVal completetime As Object)
        Dim openpipes As Boolean
        Dim timeleft As Boolean
        Dim tilesleft As Boolean

        If levelmode = True Then

            openpipes = False

            ' A mission passes only when open pipes are within the limit, time remains and the
            ' budget is not overspent.
            If numberopen <= leveldata(level, 41) Then
                openpipes = True
            End If

            If completetime > 0 Then
                timeleft = True
            End If

            ' A budget at exactly zero still passes; only overspending fails.
            If placedtiles >= 0 Then
                tilesleft = True
            End If

            If openpipes And timeleft And tilesleft = True Then

                If EndMissionForm Is Nothing Then
                    EndMissionForm = New frmendmission()
                End If

                cheer.Play()
                ' Example: 50 seconds left, a limit of 3 with 1 open pipe, 5 pipes unused and a
                ' multiplier of 2 give 500 + 200 + 100 = 800, then 1600.
                Dim timebonus As Short = completetime * 10
                Dim openpipebonus As Short = (leveldata(level, 41) - numberopen) * 100
                Dim tilebonus As Short = placedtiles * 20

                EndMissionForm.Text = "Mission Complete"
                EndMissionForm.lblmissionno.Text = "Mission " & level & ":"
                EndMissionForm.lblcomment.Text = "Successful"
                EndMissionForm.lbltimeallowedinput.Text = leveldata(level, 42) & " sec"
                EndMissionForm.lblopenpipesallowedinput.Text = leveldata(level, 41)
                ' Time taken is the mission's allowed seconds minus the seconds left at Go.
                EndMissionForm.lbltimetakeninput.Text = leveldata(level, 42) - completetime & " sec"
                EndMissionForm.lblopenpipestakeninput.Text = numberopen
                EndMissionForm.lbltilesallowedinput.Text = leveldata(level, 43)
                ' Pipes used is the budget minus what remains.
                EndMissionForm.lbltilestakeninput.Text = leveldata(level, 43) - placedtiles

                EndMissionForm.lbltimebonus.Text = timebonus
                EndMissionForm.lblopenpipebonus.Text = openpipebonus
                EndMissionForm.lbltilebonus.Text = tilebonus
                EndMissionForm.lblsubtotal.Text = timebonus + openpipebonus + tilebonus
                EndMissionForm.lblmultiplier.Text = "x" & leveldata(level, 44)
                EndMissionForm.lblgrandtotal.Text = (timebonus + openpipebonus + tilebonus) * leveldata(level, 44)

                ' Unlocks the next mission only when the one just won was the highest unlocked and
                ' more levels exist.
                If level = maxlevel And level < totalnumberoflevels Then
                    maxlevel += 1
                End If

                ' The level moves on when the player leaves this form, so until then the board
                ' behind it and the saved level stay on the mission just played.

                EndMissionForm.Show()

            Else

                If FailForm Is Nothing Then
                    FailForm = New frmfail()
                End If

                fail.Play()
                FailForm.Label1.Text = "Mission " & level & " Failed"
                If timeleft = False Then
                    FailForm.Label1.Text = FailForm.Label1.Text & vbCr & "You are out of Time!"
                End If
                If tilesleft = False Then
                    ' placedtiles is negative here. For example, a budget of 20 and placedtiles of
                    ' −3 report 23 used and 3 too many.
                    FailForm.Label1.Text = FailForm.Label1.Text & vbCr & "You used " & leveldata(level, 43) - placedtiles & " pipes!" & vbCr & _
                    "(That's " & -1 * placedtiles & " too many)"
                End If

                If openpipes = False Then
                    FailForm.Label1.Text = FailForm.Label1.Text & vbCr & "You left " & numberopen & " open pipes!" & Chr(13) & "(That's " & numberopen - leveldata(level, 41) & " too many)"
                End If

                FailForm.Show()


            End If

        ElseIf completetime > 0 And numberopen = 0 Then
            ' Random mode succeeds only with time left and no open pipes, and a new random board
            ' starts at once.
            MessageBox.Show("Congratulations!" & vbCr & "Random Mission Completed" & vbCr & "with " & completetime & " seconds to spare", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Reset_App()
            timerticking = True


        Else

            ' The fail form is created once and reused, so its label text is rebuilt in full
            ' before each showing.
            If FailForm Is Nothing Then
                FailForm = New frmfail()
            End If
            fail.Play()

            If completetime = 0 Then
                FailForm.Label1.Text = "Random Mission Failed" & vbCr & "You are out of Time!"
            Else
                FailForm.Label1.Text = "Random Mission Failed" & vbCr & "You left " & numberopen & " Open Pipes!"
            End If

            FailForm.Show()
            ' A fresh board is built behind the fail message. Reset_App starts the clock, so the
            ' next line stops it again.
            Reset_App()
            timerticking = False

        End If


    End Sub

    ''' <summary>
    ''' Pauses the clock during the question. It resumes whatever the answer, and a Yes also builds
    ''' a new board.
    ''' </summary>
    Private Sub btnreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreset.Click
        Dim rsp As New DialogResult

        timerticking = False

        rsp = MessageBox.Show("Do you really want to Restart this game?", "Restart", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If rsp = Windows.Forms.DialogResult.Yes Then
            Reset_App()
        End If

        timerticking = True
    End Sub

    ''' <summary>
    ''' The clock resumes only on No. On Yes the menu is shown and the game stays paused.
    ''' </summary>
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        Dim rsp As New DialogResult

        timerticking = False

        rsp = MessageBox.Show("Do you really want to exit to the Main Menu?", "Exit to Menu?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If rsp = Windows.Forms.DialogResult.Yes Then
            MenuForm.Show()
        Else
            timerticking = True

        End If

    End Sub

    Private Sub btnpause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpause.Click
        timerticking = False

        ' MessageBox.Show blocks until dismissed, so the clock stays stopped while the message is
        ' up.
        MessageBox.Show("Game Paused", "Pause", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        timerticking = True
    End Sub

    Private Sub btnforward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnforward.Click

        ' btnforward is visible only while level is below maxlevel, so this never moves past the
        ' unlocked missions. Reset_App then loads the new mission.
        level += 1
        Reset_App()

    End Sub

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click

        ' btnback is visible only above mission 1, so level stays at 1 or more before Reset_App
        ' loads it.
        level -= 1
        Reset_App()

    End Sub

#End Region

#End Region

End Class
