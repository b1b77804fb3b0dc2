''' <summary>
''' Builds an HPS-format text map from the editor's shared state and writes it to disk as bytes. The
''' state comes from frmEditor.mMap for size and header values, frmEditor.mHex for the per-hex
''' packed integers, and frmEditor.bSections and frmEditor.sPlaces for the layers and place text.
''' HPS_Corinth_Format calls CalcHPScksum first so the checksum can go in the header. It then
''' appends terrain letters, elevation characters, ten optional layer grids and the place text, in
''' that order. Both methods unpack the same bytes with the masks set in New: the low byte of
''' iTerrain is terrain, its second byte is height, and the bytes of iWays, iSide1 and iSide2 feed
''' the layers. Errors in either method are shown in a message box and not thrown to the caller.
''' </summary>
Public Class clsSaveToFile
    ''' <summary>
    ''' Default name only; HPS_Corinth_Format takes its path as a parameter and does not read this
    ''' field.
    ''' </summary>
    Dim mFileName As String
    Dim TerrainMask As Integer, HeightMask As Integer
    Dim FirstByteMask As Integer, SecondByteMask As Integer, ThirdByteMask As Integer
    Dim FourthByteMask As Integer

    Public Sub New()
        ' The first and second byte masks equal the terrain and height masks, and the fourth mask
        ' is negative because bit 31 is the sign bit of Integer.
        TerrainMask = System.Convert.ToInt32("000000ff", 16) 'Hex 255
        HeightMask = System.Convert.ToInt32("0000ff00", 16) 'Hex 65280
        FirstByteMask = System.Convert.ToInt32("000000ff", 16) 'Hex 255
        SecondByteMask = System.Convert.ToInt32("0000ff00", 16) 'Hex 65280
        ThirdByteMask = System.Convert.ToInt32("00ff0000", 16) 'Hex 16711680
        FourthByteMask = System.Convert.ToInt32("ff000000", 16) 'Hex -16777216

        mFileName = "Test.map"

    End Sub

    ''' <summary>
    ''' Writes the whole map to sFileName, replacing any existing file; every grid is written row by
    ''' row, each row ending in CR LF.
    ''' </summary>
    Public Sub HPS_Corinth_Format(ByVal sFileName As String)
        Try
            Dim iCounter As Integer, lRow As Integer, lCol As Integer
            Dim lConvert As Integer, lValue As Integer
            Dim TextArray() As Byte, sBuilder As System.Text.StringBuilder
            Dim sEOL As String = Chr(13) & Chr(10), sTerrain As String


            sBuilder = New System.Text.StringBuilder

            ' Computed before any text is built because the checksum is part of the third header
            ' line.
            lValue = CalcHPScksum()

            'Header...
            sBuilder.Append("1" & sEOL)
            ' Header is a literal 1, then "Cols Rows", then base height, level height,
            ' orientation, checksum and a trailing 0.
            sBuilder.Append(frmEditor.mMap.Cols.ToString & " " & frmEditor.mMap.Rows.ToString & sEOL)
            sBuilder.Append(frmEditor.mMap.BaseHeight.ToString & " " & frmEditor.mMap.LevelHeight & " ")
            sBuilder.Append(frmEditor.mMap.Orientation.ToString & " " & lValue.ToString & " 0" & sEOL)

            'Terrain ID's
            For lRow = 0 To frmEditor.mMap.Rows - 1
                For lCol = 0 To frmEditor.mMap.Cols - 1
                    ' Only the low byte picks the letter, so iTerrain = &H0302 gives 2 and writes
                    ' "f"; 0, 9 and any value above 9 all write "x", and 1 writes a space.
                    lConvert = (frmEditor.mHex(lCol, lRow).iTerrain And TerrainMask)
                    Select Case lConvert
                        Case 0
                            sTerrain = "x"
                        Case 1
                            sTerrain = " "
                        Case 2
                            sTerrain = "f"
                        Case 3
                            sTerrain = "o"
                        Case 4
                            sTerrain = "d"
                        Case 5
                            sTerrain = "r"
                        Case 6
                            sTerrain = "t"
                        Case 7
                            sTerrain = "s"
                        Case 8
                            sTerrain = "w"
                        Case 9
                            sTerrain = "x"
                        Case Else
                            sTerrain = "x"
                    End Select
                    sBuilder.Append(sTerrain)
                Next lCol
                sBuilder.Append(sEOL)
            Next lRow

            'Elevations
            For lRow = 0 To frmEditor.mMap.Rows - 1
                For lCol = 0 To frmEditor.mMap.Cols - 1
                    ' Height is the second byte, and dividing by 256 brings it into 0 to 255; for
                    ' &H0302 this is 3, written as "3", while a height of 10 becomes 10 + 87 = 97,
                    ' written as "a".
                    lConvert = CInt((frmEditor.mHex(lCol, lRow).iTerrain And HeightMask) / 256) '65536 For Real Byte Shift, HPS Only Needs Byte .. No Need to Shift Twice
                    If lConvert >= 0 And lConvert <= 9 Then
                        lConvert = lConvert + 48 'Shift to ASCII 0-9 Chars
                    Else
                        lConvert = lConvert + 87 'Shift to ASCII a-z Chars
                    End If
                    sBuilder.Append(Chr(lConvert))
                Next lCol
                sBuilder.Append(sEOL)
            Next lRow

            'Break Out Each Section..., Roads, Rivers, & Walls ..., each section has same formatting
            'Initialize Layers
            For iCounter = 3 To 12
                If frmEditor.bSections(iCounter) = True Then
                    sBuilder.Append("1" & sEOL)
                    For lRow = 0 To frmEditor.mMap.Rows - 1
                        For lCol = 0 To frmEditor.mMap.Cols - 1
                            Select Case iCounter
                                Case 3
                                    lConvert = (frmEditor.mHex(lCol, lRow).iWays And FirstByteMask)
                                Case 4
                                    lConvert = CInt((frmEditor.mHex(lCol, lRow).iWays And SecondByteMask) / 256)
                                Case 5
                                    lConvert = CInt((frmEditor.mHex(lCol, lRow).iWays And ThirdByteMask) / 65536)
                                Case 6
                                    lConvert = CInt((frmEditor.mHex(lCol, lRow).iWays And FourthByteMask) / 16777216)
                                Case 7
                                    lConvert = (frmEditor.mHex(lCol, lRow).iSide1 And FirstByteMask)
                                Case 8
                                    lConvert = CInt((frmEditor.mHex(lCol, lRow).iSide1 And SecondByteMask) / 256)
                                Case 9
                                    lConvert = CInt((frmEditor.mHex(lCol, lRow).iSide1 And ThirdByteMask) / 65536)
                                Case 10
                                    lConvert = CInt((frmEditor.mHex(lCol, lRow).iSide1 And FourthByteMask) / 16777216)
                                Case 11
                                    lConvert = (frmEditor.mHex(lCol, lRow).iSide2 And FirstByteMask)
                                Case 12
                                    lConvert = CInt((frmEditor.mHex(lCol, lRow).iSide2 And SecondByteMask) / 256)
                            End Select
                            ' Offsets each byte value by 32, so 0 is written as a space and 1 as
                            ' "!".
                            sBuilder.Append(Chr(lConvert + 32))
                        Next lCol
                        sBuilder.Append(sEOL)
                    Next lRow
                Else
                    sBuilder.Append("0" & sEOL)
                End If
            Next iCounter

            ' Place text is appended as it is, with no line ending added.
            sBuilder.Append(frmEditor.sPlaces)

            lConvert = sBuilder.Length

            ReDim TextArray(lConvert)
            For iCounter = 0 To lConvert - 1
                ' Each character becomes one byte; a character above 255 makes Convert.ToByte
                ' throw, which goes to the Catch and leaves the file unwritten.
                TextArray(iCounter) = Convert.ToByte(sBuilder.Chars(iCounter))
            Next

            My.Computer.FileSystem.WriteAllBytes(sFileName, TextArray, False)

        Catch oErr As Exception
            MsgBox("Error in HPS_Corinth_Format Sub: " & oErr.Message, MsgBoxStyle.Exclamation, "SaveToFile - HPS_Corinth_Format")
        End Try


    End Sub

    Public Property FileName() As String
        Get
            Return mFileName
        End Get
        Set(ByVal Value As String)
            mFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns -1 when anything throws, because lSum keeps its start value; otherwise it returns
    ''' the running count plus 1559. The count starts at Cols*Rows + Cols + Rows, then adds a weight
    ''' for each hex's terrain code and the values of the same ten bytes that HPS_Corinth_Format
    ''' writes as layers.
    ''' </summary>
    Public Function CalcHPScksum() As Integer
        Dim lSum As Integer = -1 'Initial Value In HPS Files.

        Dim iRow As Integer, iCol As Integer, iLevels As Integer, iCount As Integer

        Try
            ' For a 2 x 2 map with every terrain code 1 and no ways or sides, the count stays 4 +
            ' 2 + 2 = 8, and the checksum is 8 + 1559 = 1567.
            iCount = frmEditor.mMap.Cols * frmEditor.mMap.Rows + frmEditor.mMap.Cols + frmEditor.mMap.Rows

            For iCol = 0 To frmEditor.mMap.Cols - 1
                For iRow = 0 To frmEditor.mMap.Rows - 1
                    iLevels = (frmEditor.mHex(iCol, iRow).iTerrain And TerrainMask)

                    ' The weight added is not the terrain code itself; for example code 4 adds 6
                    ' and code 5 adds 7.
                    Select Case iLevels
                        Case 0 '<
                            iCount = iCount - 1 'X
                        Case 1 '=
                            'Add Zero ' (Space)
                        Case 2 '>
                            iCount = iCount + 2 ' Forest
                        Case 3 '?
                            iCount = iCount + 3 'Hills
                        Case 4 '@
                            iCount = iCount + 6 'Desert
                        Case 5 'A
                            iCount = iCount + 7 'River
                        Case 6 'B
                            iCount = iCount + 5 'Tundra
                        Case 7 'C
                            iCount = iCount + 4 'Snow
                        Case 8 'D
                            iCount = iCount + 1 'Water
                        Case 9 'E
                            iCount = iCount - 1 'X
                        Case Else
                            iCount = iCount - 1 'X
                    End Select

                    'Don't Add to Total For Level Hexagon

                    'Shift 24
                    iLevels = (frmEditor.mHex(iCol, iRow).iWays And FirstByteMask)
                    ' These sums are taken for every hex whether or not bSections enables the
                    ' matching layer, so disabled layers still change the checksum.
                    iCount = iCount + iLevels
                    'Shift 16
                    iLevels = CInt((frmEditor.mHex(iCol, iRow).iWays And SecondByteMask) / 256)
                    iCount = iCount + iLevels
                    'Shift 8
                    iLevels = CInt((frmEditor.mHex(iCol, iRow).iWays And ThirdByteMask) / 65536)
                    iCount = iCount + iLevels
                    'Shift 0
                    iLevels = CInt((frmEditor.mHex(iCol, iRow).iWays And FourthByteMask) / 16777216)
                    iCount = iCount + iLevels
                    'Shift 24
                    iLevels = (frmEditor.mHex(iCol, iRow).iSide1 And FirstByteMask)
                    iCount = iCount + iLevels
                    'Shift 16
                    iLevels = CInt((frmEditor.mHex(iCol, iRow).iSide1 And SecondByteMask) / 256)
                    iCount = iCount + iLevels
                    'Shift 8
                    iLevels = CInt((frmEditor.mHex(iCol, iRow).iSide1 And ThirdByteMask) / 65536)
                    iCount = iCount + iLevels
                    'Shift 0
                    iLevels = CInt((frmEditor.mHex(iCol, iRow).iSide1 And FourthByteMask) / 16777216)
                    iCount = iCount + iLevels
                    'Shift 24
                    iLevels = (frmEditor.mHex(iCol, iRow).iSide2 And FirstByteMask)
                    iCount = iCount + iLevels
                    'Shift 16
                    iLevels = CInt((frmEditor.mHex(iCol, iRow).iSide2 And SecondByteMask) / 256)
                    iCount = iCount + iLevels
                Next
            Next
            ' Visit order does not matter here, since only a total is kept, so columns-outer here
            ' and rows-outer in the writer give the same result.
            lSum = iCount + 1559 'Formula
        Catch oErr As Exception
            MsgBox("Error Calculating CheckSum: " & oErr.Message, MsgBoxStyle.Exclamation, "SaveToFile - CalcHPScksum")
        End Try
        CalcHPScksum = lSum
    End Function
End Class
