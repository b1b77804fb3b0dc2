Imports TV3D65

Public Class clsMap

    'Map Data
    ''' <summary>
    ''' Determine whether the map as currently displayed in the FrmEditor is valid.
    ''' This is public to help ConfirmAction mess
    ''' </summary>
    ''' <value>Returns a boolean value, set by the ValidMapCheck sub</value>
    ''' <returns>Boolean</returns>
    Public Property ValidMap() As Boolean
        Set(ByVal Value As Boolean)
            mValidMap = Value
        End Set
        Get
            ValidMap = mValidMap
        End Get
    End Property

    Private mValidMap As Boolean = False

    ''' <summary>
    ''' This variable stores the current FileName
    ''' </summary>
    ''' <value>String, filename chosen by user at Form1</value>
    ''' <returns>Returns String</returns>
    ''' <remarks>Set at FileOpen or FileSave, displayed in and rarely used on FrmEditor</remarks>
    Public Property FileName() As String
        Set(ByVal Value As String)
            mFileName = Value
        End Set
        Get
            FileName = mFileName
        End Get
    End Property

    Private mFileName As String = "Test.map"

    ''' <summary>
    ''' Stores the version of the current map file
    ''' </summary>
    ''' <value>Integer version, to be checked against the latest conversion tables</value>
    ''' <returns>Integer version</returns>
    ''' <remarks>Will be obsolete after conversion to XML filetype</remarks>
    Public Property FileVersion() As Integer
        Set(ByVal Value As Integer)
            mVersion = Value
        End Set
        Get
            FileVersion = mVersion
        End Get
    End Property

    Private mVersion As Integer

    ''' <summary>
    ''' FileHeader item, a durable implementation will have to test against cheaters hex-editing out-of-bounds
    ''' values
    ''' </summary>
    ''' <value>Integer, just an ID number for now</value>
    ''' <returns>Integer, to be checked against the original, hard-set CheckSum</returns>
    ''' <remarks>Will be obsolete after conversion to XML filetype</remarks>
    Public Property CheckSum() As Integer
        Set(ByVal Value As Integer)
            mCheckSum = Value
        End Set
        Get
            CheckSum = mCheckSum
        End Get
    End Property

    Private mCheckSum As Integer

    ''' <summary>
    ''' Base height of the map
    ''' </summary>
    Public Property BaseHeight() As Integer
        Set(ByVal Value As Integer)
            mBaseHeight = Value
        End Set
        Get
            BaseHeight = mBaseHeight
        End Get
    End Property

    Private mBaseHeight As Integer

    ''' <summary>
    ''' Height of one level of the map
    ''' </summary>
    Public Property LevelHeight() As Integer
        Set(ByVal Value As Integer)
            mLevelHeight = Value
        End Set
        Get
            LevelHeight = mLevelHeight
        End Get
    End Property

    Private mLevelHeight As Integer

    ''' <summary>
    ''' Orientation of the map
    ''' </summary>
    Public Property Orientation() As Integer
        Set(ByVal Value As Integer)
            mOrientation = Value
        End Set
        Get
            Orientation = mOrientation
        End Get
    End Property

    Private mOrientation As Integer

    ''' <summary>
    ''' Constants to parse terrain and height from first filestream integer
    ''' </summary>
    ''' <remarks>After XML-ization, no longer safe to use constants, next line.</remarks>
    Dim TerrainMask As Integer = Convert.ToInt32("000000ff", 16)
    ''' <summary>
    ''' iTerrain keeps terrain in the low byte and height in the second byte, so &amp;H0305 reads as
    ''' height 3, terrain 5.
    ''' </summary>
    Dim HeightMask As Integer = Convert.ToInt32("0000ff00", 16)

    ''' <summary>
    ''' Constants to parse ways and hexsides from second and third filestream integers.
    ''' ways are Trails, Roads, Pikes, & Railroads
    ''' hexsides are Streams, Creeks, Fences, & Stonewalls
    ''' </summary>
    ''' <remarks>After XML-ized, these masks should be generated based on how many ways there can be in a hex</remarks>
    Dim FirstByteMask As Integer = Convert.ToInt32("000000ff", 16)
    ''' <summary>
    ''' Each mask picks one byte out of iWays, iSide1 or iSide2. FourthByteMask comes back negative
    ''' from Convert.ToInt32, so a top byte of 128 or more reads back negative after the division.
    ''' Only 0 to 127 can be written there without overflowing the Integer.
    ''' </summary>
    Dim SecondByteMask As Integer = Convert.ToInt32("0000ff00", 16)
    Dim ThirdByteMask As Integer = Convert.ToInt32("00ff0000", 16)
    Dim FourthByteMask As Integer = Convert.ToInt32("ff000000", 16)

    ''' <summary>
    ''' Temp stores value for setting properties of 
    ''' mMap map object.  See SelectedTerrain, SelectedHeight, 
    ''' SelectedWays, SelectedSide1, SelectedSide2 properties.
    ''' </summary>
    ''' <remarks>Didnt quite work out to be temp as I expected.  How tempting it was to name it bitty!!! </remarks>
    Dim iTmp As Integer

    ''' <summary>
    ''' This structure holds Way references into the ways.tga file.  
    ''' 64 ways, but only 48 unique, since each is drawn and matched differently depending on the Terrain
    ''' type.  The file, Ways.tga, is 256x256 and contains 48 different ways that can be mapped to one of 
    ''' 65 locations in the Ways() array by column and row
    ''' </summary>
    ''' <remarks>Not hard set in XML, as someday maybe you'll be able to define them in a settings editor.</remarks>
    Private Ways(64) As mWay
    ''' <summary>
    ''' Ways(n) holds the cell of way code n in a texture grid of 6 columns by 11 rows. The array
    ''' has 65 slots, 0 to 64. InitializeWayCrossRef fills 0 to 63, so slot 64 stays at cell (0,0).
    ''' A way code above 64 throws IndexOutOfRangeException in DrawWay.
    ''' </summary>
    Private Structure mWay
        Dim iRow As Integer
        Dim iCol As Integer
    End Structure

    '***************************************************************************   
    ' Column in and Row In are mapped to the visible TV screen hex at (Col,Row)=(0,0)
    ' Map.Col, Map.Row reflect the index of the hex at the upper left of the visible screen
    ' Map.ColSel, iRowSel reflect the in-map index of a selected hex
    '***************************************************************************
    ''' <summary>
    ''' ColStart, RowStart set the upper-left most hex that the editor
    ''' Will display, regardless of the actual col/row the mouse is over.
    ''' </summary>
    ''' <value>Integer column or row number</value>
    ''' <returns>Integer column or row number</returns>
    ''' <remarks>Never assign 0 in the code, except to init</remarks>
    Public Property ColStart() As Integer
        Get
            ColStart = mColStart
        End Get
        Set(ByVal Value As Integer)
            ' DrawScreen shows 33 columns, so the start is pulled back when fewer than 33 would
            ' remain. It is then forced even. The stagger in DrawScreen and FindHex follows the
            ' screen column parity, and that matches the map column parity only from an even
            ' start. For Cols = 100 and a request of 70, the value becomes 69, then 68.
            If Value > mCols - 33 Then
                Value = mCols - 31
            End If
            If Value < 0 Then
                Value = 0
            End If
            mColStart = Value
            'To prevent strange half-widths
            If mColStart Mod 2 <> 0 Then
                mColStart -= 1
            End If
        End Set
    End Property
    Private mColStart As Integer

    Public Property RowStart() As Integer
        Get
            RowStart = mRowStart
        End Get
        Set(ByVal Value As Integer)
            ' DrawScreen shows 16 rows, so the start is pulled back near the bottom edge and never
            ' goes below 0. Odd row starts are allowed, since rows carry no stagger.
            If Value > mRows - 16 Then
                Value = mRows - 14
            End If
            If Value < 0 Then
                Value = 0
            End If
            mRowStart = Value
        End Set
    End Property
    Private mRowStart As Integer


    ''' <summary>
    ''' Selected column means the actual in-map index of the hex
    ''' selected by the usercontrols vbevents as per user inputs
    ''' </summary>
    ''' <value>Integer column number</value>
    ''' <returns>Integer column number</returns>
    ''' <remarks>Not responsible for determining column, that is GridMouseDown... job</remarks>
    Public Property SelectedColumn() As Integer
        Get
            SelectedColumn = mColSel
        End Get
        Set(ByVal Value As Integer)
            mColSel = Value
        End Set
    End Property
    Private mColSel As Integer


    ''' <summary>
    ''' Selected row means the actual in-map index of the hex
    ''' selected by the usercontrols vbevents as per user inputs
    ''' </summary>
    ''' <value>Integer row number</value>
    ''' <returns>Integer row number</returns>
    ''' <remarks>Not responsible for determining row, that is GridMouseDown... job</remarks>
    Public Property SelectedRow() As Integer
        Get
            SelectedRow = mRowSel
        End Get
        Set(ByVal Value As Integer)
            mRowSel = Value
        End Set
    End Property

    Private mRowSel As Integer


    ''' <summary>
    ''' cols and rows comprise the X and Y-dimension of the map.
    ''' In general, cols are vertical in hex maps, rows are horizontal
    ''' </summary>
    ''' <value>Integer cols, number of hexes represented by the x-dimension</value>
    ''' <returns>Integer cols, as this is how the array will be accessed</returns>
    ''' <remarks>Vertical axis, should be initialized only in RedimMap</remarks>
    Public Property Cols() As Integer
        Get
            Cols = mCols
        End Get
        Set(ByVal Value As Integer)
            mCols = Value
        End Set
    End Property

    Private mCols As Integer

    ''' <summary>
    ''' Clears the map
    ''' </summary>
    Public Sub Clear()
        mValidMap = False
        ' The numbers given to New are upper bounds, so RedimMap(0, 0) still leaves one hex. With
        ' Cols and Rows at 0, nothing is drawn.
        RedimMap(0, 0)
    End Sub

    ''' <summary>
    ''' Trivial proc, reinitializes global hex array according to settings determined on initialization form
    ''' should have no other uses
    ''' </summary>
    ''' <param name="iCols">Integer number of hexes represented by the columns axis</param>
    ''' <param name="iRows">Integer number of rows</param>
    ''' <remarks>XML needs a ReInit/InitializeXML(cols, rows)</remarks>
    Public Sub RedimMap(ByVal iCols As Integer, ByVal iRows As Integer)
        ' The array holds (iCols + 1) by (iRows + 1) hexes and all earlier hex data is dropped.
        ' The view start and the selection are reset so they cannot point past the new edge.
        frmEditor.mHex = New frmEditor.Hexes(iCols, iRows) {}
        mRows = iRows
        mCols = iCols
        mRowStart = 0
        mColStart = 0
        mRowSel = 0
        mColSel = 0
    End Sub

    ''' <summary>
    ''' cols and rows comprise the X and Y-dimension of the map.
    ''' In general, cols are vertical in hex maps, rows are horizontal
    ''' </summary>
    ''' <value>Integer row, number of hexes represented in the horizontal axis</value>
    ''' <returns>Integer rows</returns>
    ''' <remarks>Horizontal Axis, should be initialized only in RedimMap()</remarks>
    Public Property Rows() As Integer
        Get
            Rows = mRows
        End Get
        Set(ByVal Value As Integer)
            mRows = Value
        End Set
    End Property

    Private mRows As Integer

    ''' <summary>
    ''' Instantiates Way(n) crossRef for the new map
    ''' </summary>
    ''' <remarks>This won't be needed in XML version.  Needs to be restatable function in settings for expandability</remarks>
    Public Sub InitializeWayCrossRef()
        ' Slot n is the way code stored in a hex byte, and each pair is a texture cell: column 0
        ' to 5, row 0 to 10. Several codes share a cell; 22 and 43 both use column 1, row 7.
        Ways(0).iCol = 5 : Ways(0).iRow = 10
        Ways(1).iCol = 5 : Ways(1).iRow = 2
        Ways(2).iCol = 5 : Ways(2).iRow = 1
        Ways(3).iCol = 0 : Ways(3).iRow = 2
        Ways(4).iCol = 5 : Ways(4).iRow = 3
        Ways(5).iCol = 1 : Ways(5).iRow = 2
        Ways(6).iCol = 0 : Ways(6).iRow = 1
        Ways(7).iCol = 1 : Ways(7).iRow = 6
        Ways(8).iCol = 5 : Ways(8).iRow = 8
        Ways(9).iCol = 2 : Ways(9).iRow = 2
        Ways(10).iCol = 1 : Ways(10).iRow = 1
        Ways(11).iCol = 2 : Ways(11).iRow = 8
        Ways(12).iCol = 4 : Ways(12).iRow = 1
        Ways(13).iCol = 1 : Ways(13).iRow = 8
        Ways(14).iCol = 2 : Ways(14).iRow = 6
        Ways(15).iCol = 2 : Ways(15).iRow = 9
        Ways(16).iCol = 5 : Ways(16).iRow = 7
        Ways(17).iCol = 3 : Ways(17).iRow = 2
        Ways(18).iCol = 2 : Ways(18).iRow = 1
        Ways(19).iCol = 0 : Ways(19).iRow = 7
        Ways(20).iCol = 0 : Ways(20).iRow = 3
        Ways(21).iCol = 2 : Ways(21).iRow = 5
        Ways(22).iCol = 1 : Ways(22).iRow = 7
        Ways(23).iCol = 3 : Ways(23).iRow = 0
        Ways(24).iCol = 2 : Ways(24).iRow = 3
        Ways(25).iCol = 0 : Ways(25).iRow = 8
        Ways(26).iCol = 2 : Ways(26).iRow = 7
        Ways(27).iCol = 0 : Ways(27).iRow = 0
        Ways(28).iCol = 3 : Ways(28).iRow = 6
        Ways(29).iCol = 5 : Ways(29).iRow = 0
        Ways(30).iCol = 3 : Ways(30).iRow = 9
        Ways(31).iCol = 0 : Ways(31).iRow = 10
        Ways(32).iCol = 5 : Ways(32).iRow = 5
        Ways(33).iCol = 4 : Ways(33).iRow = 2
        Ways(34).iCol = 3 : Ways(34).iRow = 1
        Ways(35).iCol = 0 : Ways(35).iRow = 6
        Ways(36).iCol = 1 : Ways(36).iRow = 3
        Ways(37).iCol = 4 : Ways(37).iRow = 7
        Ways(38).iCol = 3 : Ways(38).iRow = 7
        Ways(39).iCol = 1 : Ways(39).iRow = 4
        Ways(40).iCol = 3 : Ways(40).iRow = 3
        Ways(41).iCol = 3 : Ways(41).iRow = 8
        Ways(42).iCol = 3 : Ways(42).iRow = 5
        Ways(43).iCol = 1 : Ways(43).iRow = 7
        Ways(44).iCol = 1 : Ways(44).iRow = 5
        Ways(45).iCol = 1 : Ways(45).iRow = 0
        Ways(46).iCol = 4 : Ways(46).iRow = 0
        Ways(47).iCol = 2 : Ways(47).iRow = 10
        Ways(48).iCol = 4 : Ways(48).iRow = 3
        Ways(49).iCol = 4 : Ways(49).iRow = 5
        Ways(50).iCol = 4 : Ways(50).iRow = 8
        Ways(51).iCol = 0 : Ways(51).iRow = 4
        Ways(52).iCol = 0 : Ways(52).iRow = 5
        Ways(53).iCol = 1 : Ways(53).iRow = 9
        Ways(54).iCol = 5 : Ways(54).iRow = 6
        Ways(55).iCol = 4 : Ways(55).iRow = 4
        Ways(56).iCol = 4 : Ways(56).iRow = 6
        Ways(57).iCol = 5 : Ways(57).iRow = 9
        Ways(58).iCol = 0 : Ways(58).iRow = 9
        Ways(59).iCol = 3 : Ways(59).iRow = 4
        Ways(60).iCol = 4 : Ways(60).iRow = 9
        Ways(61).iCol = 2 : Ways(61).iRow = 4
        Ways(62).iCol = 1 : Ways(62).iRow = 10
        Ways(63).iCol = 5 : Ways(63).iRow = 4
    End Sub

    ''' <summary>
    ''' Draws the screen, eventually this will be far more elaborate
    ''' </summary>
    Public Sub DrawScreen()

        'TV3D65 only supports floats
        Dim fX1, fY1, fX2, fY2, fStagger, fColumnX, fRowY As Single
        Dim iC, iR, i, iO, iHeight As Integer
        Dim sFlipText As String
        Dim cs As Single = 36

        'The outer loop is iterations of Cols
        For iO = 0 To 32

            ' Screen columns are 24.5 pixels apart, so the 36-pixel-wide hexes overlap. Even
            ' screen columns sit 15 pixels lower, which is half a row.
            fColumnX = iO * 24.5
            iC = iO + mColStart
            If iC >= mCols Then
                Exit For
            End If
            If iO Mod 2 = 0 Then
                fStagger = 15
            Else
                fStagger = 0
            End If

            For i = 0 To 15

                'These are cell-relative screen coordinates
                sFlipText = ""
                iR = i + mRowStart

                If iR >= mRows Then
                    Exit For
                End If

                ' fX1 and fY1 are the top-left corner, and fX2 and fY2 the bottom-right, in the
                ' order DrawHex and Draw_Texture take them. For screen column 2, row 3, x runs
                ' from 49 to 85 and y from 105 to 135.
                fRowY = i * 30
                fY1 = fRowY + fStagger
                fY2 = fRowY + 30 + fStagger
                fX1 = fColumnX
                fX2 = fColumnX + cs

                frmEditor.TVScr.Action_Begin2D()
                ' Terrain, ways and hexsides go down first, so the outline, border pieces and
                ' highlight drawn next lie over them. DrawHex also fills sFlipText with a way or
                ' hexside code when iDisplay asks for one.
                DrawHex(iC, iR, sFlipText, fX1, fY1, fX2, fY2)

                iHeight = (frmEditor.mHex(iC, iR).iTerrain And HeightMask) / 256

                ' The selected hex gets the highlight instead of the outline, so a selected border
                ' hex shows no border piece. The left and right columns are tested before the top
                ' and bottom rows, so corner hexes get the side piece.
                If iC = mColSel And iR = mRowSel Then
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("HighlightHex"), fX1, fY1, fX2, fY2)
                ElseIf iC = 0 Then
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Hex"), fX1, fY1, fX2, fY2)
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("LeftSide"), fX1, fY1, fX2, fY2)
                ElseIf iC = mCols - 1 Then
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Hex"), fX1, fY1, fX2, fY2)
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("RightSide"), fX1, fY1, fX2, fY2)
                ElseIf iR = 0 And iC Mod 2 <> 0 Then 'Top Hexes
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Hex"), fX1, fY1, fX2, fY2)
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("TopOdd"), fX1, fY1, fX2, fY2)
                ElseIf iR = 0 And iC Mod 2 = 0 Then
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Hex"), fX1, fY1, fX2, fY2)
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("TopEven"), fX1, fY1, fX2, fY2)
                ElseIf iR = mRows - 1 And iC Mod 2 <> 0 Then 'Bottom Hexes
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Hex"), fX1, fY1, fX2, fY2)
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("BtmOdd"), fX1, fY1, fX2, fY2)
                ElseIf iR = mRows - 1 And iC Mod 2 = 0 Then
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Hex"), fX1, fY1, fX2, fY2)
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("BtmEven"), fX1, fY1, fX2, fY2)
                Else
                    frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Hex"), fX1, fY1, fX2, fY2)
                End If
                frmEditor.TVScr.Action_End2D()

                ' Column, row or height text replaces any code DrawHex put into sFlipText.
                If frmEditor.iDisplay = 1 Then 'CRow
                    sFlipText = iC.ToString() & "," & iR.ToString()
                End If

                If frmEditor.iDisplay = 2 Then 'Height
                    sFlipText = iHeight.ToString()
                End If

                If sFlipText <> "" Then
                    ' Text is drawn after Action_End2D, so it lies over the hex.
                    frmEditor.TVTxt.Action_BeginText(False)
                    frmEditor.TVTxt.NormalFont_DrawText(sFlipText, fX1 + 10, fY1 + 10, _
                    frmEditor.TVG.RGBA(1, 0, 0, 1), frmEditor.iFont)
                    frmEditor.TVTxt.Action_EndText()
                End If
            Next i
        Next iO

    End Sub

    ''' <summary>
    ''' Every operation is drawn the same no matter what the hex value is.
    ''' So everything in here was moved to the DrawHex routine
    ''' </summary>
    Private Sub DrawHex(ByVal iCol As Integer, ByVal iRow As Integer, ByRef sText As String, _
                        ByVal fX1 As Single, ByVal fY1 As Single, _
                        ByVal fX2 As Single, ByVal fY2 As Single)

        If iCol >= mCols Then
            Exit Sub
        End If
        If iRow >= mRows Then
            Exit Sub
        End If
        Dim fUV0 As Single

        Dim iHeight As Integer = (frmEditor.mHex(iCol, iRow).iTerrain And HeightMask) / 256
        Dim iTerrain As Integer = frmEditor.mHex(iCol, iRow).iTerrain And TerrainMask
        ' The Ground texture holds 28 height strips, each 1/28 (0.035714) of its height. Height 3
        ' gives V from 0.107142 to 0.142856. Heights above 27 give V beyond 1.
        fUV0 = 0.035714 * iHeight
        Dim iCode As Integer
        Dim sCode As String = ""

        ' Draw Main Terrain Portion
        Select Case iTerrain
            ' Terrain 1 is bare ground. Codes 2 to 6 lay a Features cell over the ground, and 7 to
            ' 9 draw only a Features cell. Features cells are 1/6 wide and 1/16 (0.0625) tall. Any
            ' other code, 0 included, draws the same cell as 9 with an explicit white tint.
            Case 1
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Ground"), fX1, fY1, fX2, fY2, , , , , 0!, fUV0, 0.166667, fUV0 + 0.035714)
            Case 2
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Ground"), fX1, fY1, fX2, fY2, , , , , 0!, fUV0, 0.166667, fUV0 + 0.035714)
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, , , , , 0.666667, 0, 0.833333, 0.0625)
            Case 3
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Ground"), fX1, fY1, fX2, fY2, , , , , 0!, fUV0, 0.166667, fUV0 + 0.035714)
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, , , , , 0.0, 0.0625, 0.166667, 0.125)
            Case 4
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Ground"), fX1, fY1, fX2, fY2, , , , , 0!, fUV0, 0.166667, fUV0 + 0.035714)
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, , , , , 0!, 0.25, 0.166667, 0.3125)
            Case 5
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Ground"), fX1, fY1, fX2, fY2, , , , , 0!, fUV0, 0.166667, fUV0 + 0.035714)
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, , , , , 0.0, 0.125, 0.166667, 0.1875)
            Case 6
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Ground"), fX1, fY1, fX2, fY2, , , , , 0!, fUV0, 0.166667, fUV0 + 0.035714)
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, , , , , 0.0, 0.75, 0.166667, 0.8125)
            Case 7
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, , , , , 0.0, 0.1875, 0.166667, 0.25)
            Case 8
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, , , , , 0.0, 0.4375, 0.166667, 0.5)
            Case 9
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, , , , , 0.0, 0.9375, 0.166667, 1)
            Case Else
                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Features"), fX1, fY1, fX2, fY2, frmEditor.TVG.RGBA(1, 1, 1, 1), , , , 0!, 0.9375, 0.166667, 1)
        End Select

        ' Draw Trails
        iCode = frmEditor.mHex(iCol, iRow).iWays And FirstByteMask
        ' Only way and hexside codes above 0 are drawn. sCode is set only when iDisplay names this
        ' category, so at most one code reaches sText.
        If iCode > 0 Then
            If frmEditor.iDisplay = 3 Then 'Trails
                sCode = iCode.ToString()
            End If
            DrawWay(fX1, fY1, fX2, fY2, "Trails", iCode)
        End If

        ' Draw Roads
        iCode = (frmEditor.mHex(iCol, iRow).iWays And SecondByteMask) / 256
        If iCode > 0 Then
            If frmEditor.iDisplay = 4 Then 'Roads
                sCode = iCode.ToString()
            End If
            DrawWay(fX1, fY1, fX2, fY2, "Roads", iCode)
        End If

        ' Draw Pikes
        iCode = (frmEditor.mHex(iCol, iRow).iWays And ThirdByteMask) / 65536
        If iCode > 0 Then
            If frmEditor.iDisplay = 5 Then 'Pikes
                sCode = iCode.ToString()
            End If
            DrawWay(fX1, fY1, fX2, fY2, "Pikes", iCode)
        End If

        ' Draw Rail
        iCode = (frmEditor.mHex(iCol, iRow).iWays And FourthByteMask) / 16777216
        If iCode > 0 Then
            If frmEditor.iDisplay = 6 Then 'Rail
                sCode = iCode.ToString()
            End If
            DrawWay(fX1, fY1, fX2, fY2, "Rail", iCode)
        End If

        ' Draw Streams
        iCode = SelectedSide1("Streams", iCol, iRow)
        ' SelectedSide1 gives the same value as masking iSide1 with FirstByteMask.
        If iCode > 0 Then
            If frmEditor.iDisplay = 7 Then 'Streams
                sCode = iCode.ToString()
            End If
            DrawHexside(fX1, fY1, fX2, fY2, "Streams", iCode)
        End If

        ' Draw Creeks
        iCode = (frmEditor.mHex(iCol, iRow).iSide1 And SecondByteMask) / 256
        If iCode > 0 Then
            If frmEditor.iDisplay = 8 Then 'Creeks
                sCode = iCode.ToString()
            End If
            DrawHexside(fX1, fY1, fX2, fY2, "Creeks", iCode)
        End If

        ' Draw Fences
        iCode = (frmEditor.mHex(iCol, iRow).iSide1 And ThirdByteMask) / 65536
        If iCode > 0 Then
            If frmEditor.iDisplay = 9 Then 'Fences
                sCode = iCode.ToString()
            End If
            DrawHexside(fX1, fY1, fX2, fY2, "Fences", iCode)
        End If

        ' Draw Stonewalls
        iCode = (frmEditor.mHex(iCol, iRow).iSide1 And FourthByteMask) / 16777216
        If iCode > 0 Then
            If frmEditor.iDisplay = 10 Then 'Stonewalls
                sCode = iCode.ToString()
            End If
            DrawHexside(fX1, fY1, fX2, fY2, "Stonewalls", iCode)
        End If

        ' Draw Embankments
        iCode = frmEditor.mHex(iCol, iRow).iSide2 And FirstByteMask
        If iCode > 0 Then
            If frmEditor.iDisplay = 11 Then 'Embankments
                sCode = iCode.ToString()
            End If
            DrawEdgeSide(fX1, fY1, fX2, fY2, "Embankments", iCode)
        End If

        ' Draw Cuts
        iCode = (frmEditor.mHex(iCol, iRow).iSide2 And SecondByteMask) / 256
        If iCode > 0 Then
            If frmEditor.iDisplay = 12 Then 'Cuts 
                sCode = iCode.ToString()
            End If
            DrawEdgeSide(fX1, fY1, fX2, fY2, "Cuts", iCode)
        End If

        ' sText is ByRef. It stays empty when iDisplay names no way or hexside, or when that code
        ' is 0.
        sText = sCode

    End Sub

    ''' <summary>
    ''' Draws one cell of the way texture named by sType. Cells are 1/6 (0.166667) wide and 1/11
    ''' (0.0909091) tall. Way code 1 maps to column 5, row 2, so U starts at 0.833335 and V at
    ''' 0.181818.
    ''' </summary>
    Private Sub DrawWay(ByVal fX1 As Single, ByVal fY1 As Single, ByVal fX2 As Single, ByVal fY2 As Single, ByVal sType As String, ByVal iWay As Integer)
        Dim fU0, fV0 As Single
        Dim iCol As Integer = Ways(iWay).iCol
        Dim iRow As Integer = Ways(iWay).iRow

        fU0 = iCol * 0.166667
        fV0 = iRow * 0.0909091

        frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex(sType), fX1, fY1, fX2, fY2, , , , , fU0, fV0, fU0 + 0.166667, fV0 + 0.0909091)
    End Sub

    ''' <summary>
    ''' Each of the six low bits is one hexside and draws its own cell in column i of HexSides, so a
    ''' code of 5 draws columns 0 and 2. Codes outside 1 to 63 draw nothing. Embankments use row 8
    ''' and Cuts row 5. Cells are 1/7 wide and 1/10 tall.
    ''' </summary>
    Private Sub DrawEdgeSide(ByVal fX1 As Single, ByVal fY1 As Single, ByVal fX2 As Single, ByVal fY2 As Single, ByVal sType As String, ByVal iCode As Integer)
        'If code has a bit set...
        'find out which bits are on, starting with bit 0,
        'then calculate the column of the texture from the bit number i
        'and the row from the kind of edgeside
        Dim fU0, fV0 As Single
        Dim i As Integer

        Select Case iCode
            Case 1 To 63
                For i = 0 To 5
                    ' The Double from Math.Pow is converted to a whole number for the And, and the
                    ' test is true when bit i of iCode is set.
                    If Math.Pow(2, i) And iCode Then
                        fU0 = i * 0.142857
                        Dim iIdx As Integer
                        Select Case sType
                            Case "Embankments" : iIdx = 9
                            Case "Cuts" : iIdx = 6
                            Case Else : iIdx = 1
                        End Select
                        fV0 = (iIdx - 1) * 0.1
                        frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("HexSides"), fX1, fY1, fX2, fY2, , , , , fU0, fV0, fU0 + 0.142857, fV0 + 0.1)
                    End If
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Only the low three bits pick a cell, so here the code is a cell number from 1 to 7 rather
    ''' than a set of sides. A code of 9 draws the same cell as 1, and 8 draws nothing. Cells are
    ''' 1/7 (0.142857) wide and 1/10 tall, so Fences code 5 gives U 0.571428 and V 0.7.
    ''' </summary>
    Private Sub DrawHexside(ByVal fX1 As Single, ByVal fY1 As Single, ByVal fX2 As Single, ByVal fY2 As Single, _
                            ByVal sType As String, ByVal iCode As Integer)
        Dim imask As Integer = Convert.ToInt32("00000007", 16)
        Dim fU1, fV1 As Single
        Dim iSide As Integer = iCode And imask

        'If any of the lowest 3 bits are set...
        'This code always needs a 3-bit mask and a Case statement to determine what kind of hexsides it is.
        'the mask converts all hexside codes to integers from 1 to 7
        'then the column of the hexside is (iSide - 1)
        'and the row comes from the kind of hexside
        Select Case iSide
            Case 1 To 7
                fU1 = (iSide - 1) * 0.142857
                Dim iHIdx As Integer
                Select Case sType
                    Case "Streams"
                        iHIdx = 1
                    Case "Creeks"
                        iHIdx = 2
                    Case "Stonewalls"
                        iHIdx = 7
                    Case "Fences"
                        iHIdx = 8
                    Case Else
                        iHIdx = 1
                End Select

                fV1 = (iHIdx - 1) * 0.1

                frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("HexSides"), fX1, fY1, fX2, fY2, , , , , fU1, fV1, fU1 + 0.142857, fV1 + 0.1)
        End Select

    End Sub

    ''' <summary>
    ''' Maps a click in screen pixels to the hex whose centre lies within 15 pixels of it.
    ''' SelectedColumn and SelectedRow are then set by adding the view start. Clicks in the gaps
    ''' between those circles return False and leave the selection as it was. A click at (67, 120)
    ''' hits screen column 2, row 3. The centres use the same spacing and even-column shift as
    ''' DrawScreen, so both must change together.
    ''' </summary>
    Public Function FindHex(ByVal iX As Integer, ByVal iY As Integer) As Boolean
        Dim tvM, tvXY1, tvXY2 As TV_3DVECTOR
        Dim d As Single
        Dim dOffset As Single
        Dim found As Boolean = False
        Dim dC As Single
        Dim iO As Integer, i As Integer

        tvXY2.x = iX : tvXY2.y = iY


        'The outer loop is iterations of Cols
        For iO = 0 To 32

            dC = 24.5 * iO 'Column offset (vert distance between near-baseline centers)

            If iO Mod 2 = 0 Then
                dOffset = 15 'even columns
            Else
                dOffset = 0.0 'odd columns
            End If

            tvXY1.x = dC + 18 '(36 / 2) of cellwidth 'half of width of hex
            For i = 0 To 15
                tvXY1.y = (i * 30) + dOffset + (30 / 2)
                tvM = frmEditor.TVM.VSubtract(tvXY1, tvXY2)
                d = frmEditor.TVM.VLength(tvM)
                ' Circles in neighbouring columns overlap, and the first centre found, column by
                ' column, wins. Past the map's edge no hex is drawn, so none is found there.
                If Math.Abs(d) < 15 And iO + mColStart < mCols And i + mRowStart < mRows Then 'here's the key!
                    mColSel = iO + mColStart
                    mRowSel = i + mRowStart
                    found = True
                    Exit For
                End If
            Next
            If found Then
                Exit For
            End If
        Next

        Return found

    End Function

    Public Property SelectedTerrain() As Integer
        'Returns the selected hex's terrain code by extracting the low value byte
        'from the Hex's terrain value
        Get
            SelectedTerrain = frmEditor.mHex(mColSel, mRowSel).iTerrain And FirstByteMask
        End Get

        Set(ByVal value As Integer)
            ' The setter clears the low byte and adds the new value, so value must be 0 to 255 or
            ' it spills into the height byte.
            iTmp = frmEditor.mHex(mColSel, mRowSel).iTerrain
            iTmp = iTmp And Convert.ToInt32("ffffff00", 16)
            iTmp = iTmp + value
            frmEditor.mHex(mColSel, mRowSel).iTerrain = iTmp
        End Set

    End Property

    Public Property SelectedHeight() As Integer
        'Returns the selected hex's height by extracting the second value byte.
        'the byte value is used as index into the tga file as a simple way to encode varying 
        'heights, so the TV3D device draws varying grayscale pixels
        Get
            SelectedHeight = (frmEditor.mHex(mColSel, mRowSel).iTerrain And SecondByteMask) / 256
        End Get

        Set(ByVal value As Integer)
            ' The same rule applies to height: only 0 to 255 leaves the terrain byte intact.
            ' Height 3 adds 768.
            iTmp = frmEditor.mHex(mColSel, mRowSel).iTerrain
            iTmp = iTmp And Convert.ToInt32("ffff00ff", 16)
            iTmp = iTmp + (value * 256)
            frmEditor.mHex(mColSel, mRowSel).iTerrain = iTmp
        End Set

    End Property

    ''' <summary>
    ''' This default property is indexed by way name and hex, not by the selection. Names other than
    ''' Trails, Roads, Pikes and Railroads read 0 and write the field back unchanged. Each value
    ''' must fit its byte, and Railroads only 0 to 127.
    ''' </summary>
    Default Public Property SelectedWays(ByVal sWay As String, ByVal iCol As Integer, _
                                ByVal iRow As Integer) As Integer
        'returns the selected way

        Get
            SelectedWays = 0
            Select Case sWay
                Case "Trails"
                    SelectedWays = (frmEditor.mHex(iCol, iRow).iWays And FirstByteMask) / 1
                Case "Roads"
                    SelectedWays = (frmEditor.mHex(iCol, iRow).iWays And SecondByteMask) / 256
                Case "Pikes"
                    SelectedWays = (frmEditor.mHex(iCol, iRow).iWays And ThirdByteMask) / 65536
                Case "Railroads"
                    SelectedWays = (frmEditor.mHex(iCol, iRow).iWays And FourthByteMask) / 16777216
            End Select
        End Get

        Set(ByVal value As Integer)
            iTmp = frmEditor.mHex(iCol, iRow).iWays
            Select Case sWay
                Case "Trails"
                    iTmp = iTmp And Convert.ToInt32("ffffff00", 16)
                    iTmp = iTmp + (value * 1)
                Case "Roads"
                    iTmp = iTmp And Convert.ToInt32("ffff00ff", 16)
                    iTmp = iTmp + (value * 256)
                Case "Pikes"
                    iTmp = iTmp And Convert.ToInt32("ff00ffff", 16)
                    iTmp = iTmp + (value * 65536)
                Case "Railroads"
                    iTmp = iTmp And Convert.ToInt32("00ffffff", 16)
                    iTmp = iTmp + (value * 16777216)
            End Select
            frmEditor.mHex(iCol, iRow).iWays = iTmp
        End Set

    End Property

    ''' <summary>
    ''' Names other than the four listed read 0 and leave iSide1 unchanged on write. Each value must
    ''' fit its byte, and Stonewalls only 0 to 127, since the top byte carries the sign.
    ''' </summary>
    Public Property SelectedSide1(ByVal sSide As String, ByVal iCol As Integer, _
                                  ByVal iRow As Integer) As Integer
        'This property sets/gets the value for any specific Hexside.
        'This property handles hexsides that are on the first hexside field,
        'Getting the value is as simple as a masked right shift the appropriate
        'number of values.  Setting the value must first clear the  field,
        'then set it.

        Get
            Select Case sSide
                Case "Streams"
                    SelectedSide1 = (frmEditor.mHex(iCol, iRow).iSide1 And _
                                     FirstByteMask) / 1
                Case "Creeks"
                    SelectedSide1 = (frmEditor.mHex(iCol, iRow).iSide1 And _
                                     SecondByteMask) / 256
                Case "Fences"
                    SelectedSide1 = (frmEditor.mHex(iCol, iRow).iSide1 And _
                                     ThirdByteMask) / 65536
                Case "Stonewalls"
                    SelectedSide1 = (frmEditor.mHex(iCol, iRow).iSide1 And _
                                     FourthByteMask) / 16777216
            End Select
        End Get

        Set(ByVal value As Integer)
            iTmp = frmEditor.mHex(iCol, iRow).iSide1
            Select Case sSide
                Case "Streams"
                    iTmp = iTmp And Convert.ToInt32("ffffff00", 16)
                    iTmp = iTmp + (value * 1)
                Case "Creeks"
                    iTmp = iTmp And Convert.ToInt32("ffff00ff", 16)
                    iTmp = iTmp + (value * 256)
                Case "Fences"
                    iTmp = iTmp And Convert.ToInt32("ff00ffff", 16)
                    iTmp = iTmp + (value * 65536)
                Case "Stonewalls"
                    iTmp = iTmp And Convert.ToInt32("00ffffff", 16)
                    iTmp = iTmp + (value * 16777216)
            End Select
            frmEditor.mHex(iCol, iRow).iSide1 = iTmp
        End Set

    End Property

    ''' <summary>
    ''' Embankments and Cuts are the two low bytes of iSide2, which DrawHex passes to DrawEdgeSide.
    ''' </summary>
    Public Property SelectedSide2(ByVal sSide As String, ByVal iCol As Integer, _
                                  ByVal iRow As Integer) As Integer
        ' See comments on property SelectedSide1 for the setting method.
        Get
            Select Case sSide
                Case "Embankments"
                    SelectedSide2 = (frmEditor.mHex(iCol, iRow).iSide2 And _
                                     FirstByteMask) / 1
                Case "Cuts"
                    SelectedSide2 = (frmEditor.mHex(iCol, iRow).iSide2 And _
                                     SecondByteMask) / 256
                Case "Undefined"
                    SelectedSide2 = (frmEditor.mHex(iCol, iRow).iSide2 And _
                                     ThirdByteMask) / 65536
                Case "Undefined"
                    SelectedSide2 = (frmEditor.mHex(iCol, iRow).iSide2 And _
                                     FourthByteMask) / 16777216
            End Select

        End Get

        Set(ByVal value As Integer)

            iTmp = frmEditor.mHex(iCol, iRow).iSide2

            Select Case sSide

                Case "Embankments"
                    iTmp = iTmp And Convert.ToInt32("ffffff00", 16)
                    iTmp = iTmp + (value * 1)

                Case "Cuts"
                    iTmp = iTmp And Convert.ToInt32("ffff00ff", 16)
                    iTmp = iTmp + (value * 256)

                Case "Undefined"
                    iTmp = iTmp And Convert.ToInt32("ff00ffff", 16)
                    iTmp = iTmp + (value * 65536)

                Case "Undefined"
                    iTmp = iTmp And Convert.ToInt32("00ffffff", 16)
                    iTmp = iTmp + (value * 16777216)

            End Select
            frmEditor.mHex(iCol, iRow).iSide2 = iTmp
        End Set

    End Property


    ''' <summary>
    ''' Copies the sides set in iCode onto the facing sides of the six neighbours. Bit values 1 and
    ''' 8, 2 and 16, and 4 and 32 are opposite sides, so each bit is ORed into the neighbour as its
    ''' opposite. Bits are only added, never cleared. All writes go through SelectedSide1, so only
    ''' Streams, Creeks, Fences and Stonewalls have any effect.
    ''' </summary>
    Public Sub SetAdjHexsides(ByVal sSide As String, ByVal iCol As Integer, _
                              ByVal iRow As Integer, ByVal iCode As Integer)
        If iCode > 0 Then
            Dim iR As Integer
            Dim iC As Integer
            ' This local is separate from the class field iTmp, which SelectedSide1 overwrites
            ' during each call here.
            Dim iTmp As Integer

            If iCode And &H1 Then 'RowIn-1
                'begin with cell and use cell attributes to get the index into the adjacent
                'array cell, then set the hexside for the adjacent cell if it exists.
                'We only need to change the adjacent twoside if this hexside is NOT part
                'of the edge of the map!  Always get ColIn and RowIn first, then bounds
                'test, then get and set value from relative array.
                iC = iCol : iR = iRow - 1
                If iR >= 0 Then
                    iTmp = SelectedSide1(sSide, iC, iR)
                    iTmp = iTmp Or &H8
                    SelectedSide1(sSide, iC, iR) = iTmp
                End If
            End If

            ' Even columns are drawn half a row lower. Their right-hand neighbours are therefore
            ' at the same row and the row below, while an odd column's are at the row above and
            ' the same row. For iCode 3 on hex (4, 5), hex (4, 4) gains 8 and hex (5, 5) gains 16.
            If iCode And &H2 Then 'C+1, R-EOC,R=0
                iC = iCol + 1
                If iC < mCols Then
                    'This is the biggie: if part of map, then figure out the offset rows
                    If iCol Mod 2 = 0 Then
                        iR = iRow
                    Else
                        iR = iRow - 1
                    End If
                    If iR >= 0 Then
                        iTmp = SelectedSide1(sSide, iC, iR)
                        iTmp = iTmp Or &H10
                        SelectedSide1(sSide, iC, iR) = iTmp
                    End If
                End If
            End If

            If iCode And &H4 Then 'C+1, R+1EOC
                iC = iCol + 1
                If iC < mCols Then
                    If iCol Mod 2 = 0 Then
                        iR = iRow + 1
                    Else
                        iR = iRow
                    End If
                    If iR < mRows Then
                        iTmp = SelectedSide1(sSide, iC, iR)
                        iTmp = iTmp Or &H20
                        SelectedSide1(sSide, iC, iR) = iTmp
                    End If
                End If
            End If

            If iCode And &H8 Then 'R+1
                iC = iCol : iR = iRow + 1
                If iR < mRows Then
                    iTmp = SelectedSide1(sSide, iC, iR)
                    iTmp = iTmp Or &H1
                    SelectedSide1(sSide, iC, iR) = iTmp
                End If
            End If

            If iCode And &H10 Then 'C-1, R+1EOC
                iC = iCol - 1
                If iC >= 0 Then
                    If iCol Mod 2 = 0 Then
                        iR = iRow + 1
                    Else
                        iR = iRow
                    End If
                    If iR < mRows Then
                        iTmp = SelectedSide1(sSide, iC, iR)
                        iTmp = iTmp Or &H2
                        SelectedSide1(sSide, iC, iR) = iTmp
                    End If
                End If
            End If

            If iCode And &H20 Then 'C-1, R-EOC,R=0
                iC = iCol - 1
                If iC >= 0 Then
                    If iCol Mod 2 = 0 Then
                        iR = iRow
                    Else
                        iR = iRow - 1
                    End If
                    If iR >= 0 Then
                        iTmp = SelectedSide1(sSide, iC, iR)
                        iTmp = iTmp Or &H4
                        SelectedSide1(sSide, iC, iR) = iTmp
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws the selected hex twice its map size in the myHex view, with the code that DrawHex
    ''' gives for the display mode, and writes its column, row, terrain and height into
    ''' lblHexInfo. When frmEditor.bInitializeEditData is set, the edit controls are loaded from
    ''' the hex as well. With no valid map nothing is drawn or changed.
    ''' </summary>
    Public Sub DisplayHexInfo()
        Dim sText As String = ""
        Dim sFeature As String
        Dim iCode As Integer

        If Not mValidMap Then Exit Sub

        frmEditor.TVScr.Action_Begin2D()
        DrawHex(mColSel, mRowSel, sText, 37, 28, 109, 88)
        frmEditor.TVScr.Draw_Texture(frmEditor.TVG.GetTex("Hex"), 37, 28, 109, 88)
        frmEditor.TVScr.Action_End2D()
        If sText <> "" Then
            frmEditor.TVTxt.Action_BeginText(False)
            frmEditor.TVTxt.NormalFont_DrawText(sText, 57, 40, frmEditor.TVG.RGBA(1, 0, 0, 1), frmEditor.iFont1)
            frmEditor.TVTxt.Action_EndText()
        End If

        frmEditor.lblHexInfo.Text = "Col: " & mColSel.ToString() & "  Row: " & mRowSel.ToString() & vbCrLf & _
            "Terrain: " & SelectedTerrain.ToString() & "  Height: " & SelectedHeight.ToString()

        If frmEditor.bInitializeEditData Then
            ' Terrain codes 1 Clear to 9 Blocking are list indexes 0 to 8.
            frmEditor.lbTerrain.SelectedIndex = SelectedTerrain - 1
            frmEditor.nudHeight.Value = SelectedHeight
            ' cbHex names a way (index 0 to 3), a hexside in iSide1 (4 to 7) or one in iSide2.
            sFeature = frmEditor.cbHex.Text
            Select Case frmEditor.cbHex.SelectedIndex
                Case 0 To 3
                    iCode = SelectedWays(sFeature, mColSel, mRowSel)
                Case 4 To 7
                    iCode = SelectedSide1(sFeature, mColSel, mRowSel)
                Case Else
                    iCode = SelectedSide2(sFeature, mColSel, mRowSel)
            End Select
            DisplaySideSelections(iCode)
            frmEditor.bInitializeEditData = False
        End If
    End Sub

    ''' <summary>
    ''' All six boxes are cleared first so sides missing from the new code do not stay checked.
    ''' chkSide0 to chkSide5 follow bit values 1 to 32 in order.
    ''' </summary>
    Private Sub DisplaySideSelections(ByVal iCode As Integer)
        'Shows the code number, then checks the box of each side that is set in the code

        frmEditor.lblNum.Text = iCode.ToString()
        frmEditor.chkSide0.Checked = False
        frmEditor.chkSide1.Checked = False
        frmEditor.chkSide2.Checked = False
        frmEditor.chkSide3.Checked = False
        frmEditor.chkSide4.Checked = False
        frmEditor.chkSide5.Checked = False
        If iCode > 0 Then
            If iCode And &H1 Then
                frmEditor.chkSide0.Checked = True
            End If
            If iCode And &H2 Then
                frmEditor.chkSide1.Checked = True
            End If
            If iCode And &H4 Then
                frmEditor.chkSide2.Checked = True
            End If
            If iCode And &H8 Then
                frmEditor.chkSide3.Checked = True
            End If
            If iCode And &H10 Then
                frmEditor.chkSide4.Checked = True
            End If
            If iCode And &H20 Then
                frmEditor.chkSide5.Checked = True
            End If
        End If
    End Sub

End Class
