' Lets the user pick a map file and loads it into the editor form's shared state, and registers
' the map bitmaps with frmEditor.TVF. LoadMapFile runs an open dialog, records the chosen path,
' updates the form title and the map's short file name, resets the way cross-reference, then
' passes the path to ReadHPSMapFile. ReadHPSMapFile reads the file one character at a time through
' a state machine: three header lines, a terrain grid, an elevation grid, ten flagged sections
' that pack byte values into integers, then free text for places. Results land in frmEditor.mMap,
' mHex, bSections and sPlaces. RedimMap is called when the header ends, before any grid cell is
' written.
Imports System
Imports System.Windows.Forms
Imports System.Text
Imports Microsoft
Imports Microsoft.VisualBasic

Public Class clsLoader
    ''' <summary>
    ''' Full path of the last file opened, set by LoadMapFile or through the FileName property.
    ''' </summary>
    Dim mFileName As String

    Public Sub LoadMapFile()
        Dim iSlash As Integer
        Dim hdlgOpen As New System.Windows.Forms.OpenFileDialog()
        Try
            ' The relative start folder resolves against the current working directory, and
            ' RestoreDirectory puts that directory back after the dialog closes, so the other
            ' relative paths in this class still resolve.
            hdlgOpen.InitialDirectory = "..\bin\Projects"
            hdlgOpen.Filter = "All Files (*.*)|*.*|Map Files (*.map)|*.map"
            ' FilterIndex is 1-based, so 2 selects the Map Files filter.
            hdlgOpen.FilterIndex = 2
            hdlgOpen.FileName = frmEditor.mMap.FileName
            hdlgOpen.RestoreDirectory = True
            If hdlgOpen.ShowDialog() = DialogResult.OK Then
                ' Dir returns an empty string when no normal file matches, so a typed name that
                ' does not exist is rejected before the map is touched.
                If Dir(hdlgOpen.FileName, vbNormal) <> "" Then
                    mFileName = hdlgOpen.FileName
                    ' InStrRev gives 0 when there is no backslash, so Mid then starts at 1 and
                    ' keeps the whole name; for "C:\maps\a.map" iSlash is 8 and sFile is "a.map".
                    iSlash = InStrRev(mFileName, "\")
                    Dim sFile As String = Mid(mFileName, iSlash + 1)
                    frmEditor.mMap.FileName = sFile

                    frmEditor.Text = "MAP Editor - " & sFile
                Else
                    MsgBox("File Not Found", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            ' Runs only after a confirmed, existing file; a cancel or a missing file leaves the
            ' current map untouched.
            frmEditor.mMap.InitializeWayCrossRef()
            ReadHPSMapFile(hdlgOpen.FileName)
        Catch ex As Exception
            ' ReadHPSMapFile reports its own errors, so this mainly catches failures in the dialog
            ' and title updates.
            MsgBox("Error in LoadMapFile: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub ReadTextures()
        ' The second argument is the key name under which each bitmap is registered.
        frmEditor.TVF.LoadTexture("..\graphics\map\HexSides.bmp", "Hex", -1, -1, 0, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\HighlightHex.bmp", "HighlightHex", -1, -1, 0, True)

        frmEditor.TVF.LoadTexture("..\graphics\map\2DGround100.bmp", "Ground", -1, -1, 0, True)
        ' The overlay bitmaps (features, trails, roads, pikes, rail, hex sides) pass &HFF00FF in
        ' the fifth argument where the base and border bitmaps pass 0.
        frmEditor.TVF.LoadTexture("..\graphics\map\2DFeatures100.bmp", "Features", -1, -1, &HFF00FF, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\2DTrails100.bmp", "Trails", -1, -1, &HFF00FF, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\2DRoads100.bmp", "Roads", -1, -1, &HFF00FF, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\2DPikes100.bmp", "Pikes", -1, -1, &HFF00FF, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\2DRail100.bmp", "Rail", -1, -1, &HFF00FF, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\2DHexSides100.bmp", "HexSides", -1, -1, &HFF00FF, True)

        ' The border pieces come as left and right sides plus even and odd variants for top and
        ' bottom.
        frmEditor.TVF.LoadTexture("..\graphics\map\MapLeftSide.bmp", "LeftSide", -1, -1, 0, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\MapRightSide.bmp", "RightSide", -1, -1, 0, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\MapTopEven.bmp", "TopEven", -1, -1, 0, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\MapTopOdd.bmp", "TopOdd", -1, -1, 0, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\MapBtmEven.bmp", "BtmEven", -1, -1, 0, True)
        frmEditor.TVF.LoadTexture("..\graphics\map\MapBtmOdd.bmp", "BtmOdd", -1, -1, 0, True)

    End Sub

    ''' <summary>
    ''' Setting this only stores the path; nothing is loaded.
    ''' </summary>
    Public Property FileName() As String
        Get
            Return mFileName
        End Get
        Set(ByVal Value As String)
            mFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a LF (c = 10) ends a line. A CR stays part of the line, so the number conversions rely
    ''' on Convert.ToInt32 accepting trailing white space such as the space or CR kept in txt.
    ''' </summary>
    Private Sub ReadHPSMapFile(ByVal sFile As String)
        Dim x As Integer
        Dim y As Integer
        Dim bChk As Boolean
        Dim cols As Integer
        Dim rows As Integer
        Dim baseHt As Integer
        Dim levelHt As Integer
        Dim north As Integer
        Dim chkSum As Integer
        Dim fileVer As Integer
        Dim txt As String
        Dim t As Integer
        Dim sContents As String
        Dim sChar As String
        Dim i As Integer
        Dim state As Integer
        Dim c As Integer
        Dim p As Integer
        Dim sSummary As String
        Dim fieldNo As Integer

        Try

            ' A read failure here skips the inner handler and is reported by the outer catch,
            ' titled with the file name.
            sContents = My.Computer.FileSystem.ReadAllText(sFile)
            Dim mSb As StringBuilder = New StringBuilder

            Try
                p = 1
                x = 0 : y = 0 : state = 0
                fieldNo = 0
                txt = "" : frmEditor.sPlaces = "" : c = 0
                ' Only entries 3 to 12 are set again by the parse; 1 and 2 stay False.
                For i = 1 To 12
                    frmEditor.bSections(i) = False
                Next

                For i = 1 To Len(sContents)
                    sChar = Mid(sContents, i, 1)
                    c = Asc(sChar)
                    Select Case state
                        Case 0  'MAP Header
                            If p = 1 Then
                                If c > 32 Then
                                    fileVer = Convert.ToInt32(sChar)
                                End If
                            ElseIf p = 2 Then
                                txt = txt & sChar
                                If sChar = " " Then
                                    cols = Convert.ToInt32(txt)
                                    txt = ""
                                ElseIf c = 13 Then
                                    rows = Convert.ToInt32(txt)
                                    txt = ""
                                End If
                            ElseIf p = 3 Then
                                txt = txt & sChar
                                If sChar = " " Or c = 13 Then
                                    fieldNo = (fieldNo + 1)
                                    If fieldNo = 1 Then
                                        baseHt = Convert.ToInt32(txt)
                                        frmEditor.mMap.BaseHeight = baseHt
                                    ElseIf fieldNo = 2 Then
                                        levelHt = Convert.ToInt32(txt)
                                        frmEditor.mMap.LevelHeight = levelHt
                                    ElseIf fieldNo = 3 Then
                                        north = System.Convert.ToInt32(txt)
                                        frmEditor.mMap.Orientation = north
                                    ElseIf fieldNo = 4 Then
                                        chkSum = Convert.ToInt32(txt)
                                    ElseIf fieldNo = 5 Then
                                        t = Convert.ToInt32(txt)
                                    End If
                                    txt = ""
                                End If
                            End If

                        Case 1  'Map Area
                            ' Characters past cols on a row, including the CR, are ignored. Codes:
                            ' space 1, f 2, o 3, d 4, r 5, t 6, s 7, w 8, x 9, any other 0.
                            If y < rows Then
                                If x < cols Then
                                    Select Case sChar
                                        Case " "
                                            frmEditor.mHex(x, y).iTerrain = 1
                                        Case "f"
                                            frmEditor.mHex(x, y).iTerrain = 2
                                        Case "d"
                                            frmEditor.mHex(x, y).iTerrain = 4
                                        Case "o"
                                            frmEditor.mHex(x, y).iTerrain = 3
                                        Case "r"
                                            frmEditor.mHex(x, y).iTerrain = 5
                                        Case "s"
                                            frmEditor.mHex(x, y).iTerrain = 7
                                        Case "w"
                                            frmEditor.mHex(x, y).iTerrain = 8
                                        Case "t"
                                            frmEditor.mHex(x, y).iTerrain = 6
                                        Case "x"
                                            frmEditor.mHex(x, y).iTerrain = 9
                                        Case Else
                                            frmEditor.mHex(x, y).iTerrain = 0
                                    End Select
                                    x = x + 1
                                End If
                            End If

                        Case 2 'Elevation Area
                            ' Digits give 0 to 9 and a to z give 10 to 35, added in the byte above
                            ' the terrain code; "c" (99) gives 99 - 96 + 9 = 12, adding 3072.
                            If c > 47 And c < 58 Then
                                t = (c - 48)
                                frmEditor.mHex(x, y).iTerrain = frmEditor.mHex(x, y).iTerrain + (t * 256)
                            ElseIf c > 96 And c < 123 Then
                                t = (c - 96) + 9
                                frmEditor.mHex(x, y).iTerrain = frmEditor.mHex(x, y).iTerrain + (t * 256)
                            End If
                            x = x + 1

                        Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12    'Ways of Movement and Sides
                            ' bChk marks the flag line that opens each section. "0" marks the
                            ' section absent and moves at once to the next state; "1" marks it
                            ' present and switches to reading data rows.
                            If bChk = True Then
                                If sChar = "0" Then  'process not done
                                    frmEditor.bSections(state) = False
                                    state = state + 1
                                    y = 0
                                ElseIf sChar = "1" Then  'processing done
                                    bChk = False
                                    frmEditor.bSections(state) = True
                                    y = 0
                                End If
                            Else  'building string data
                                ' Characters 33 to 95 give 1 to 63; a space or CR adds nothing but
                                ' still moves x on. Sections 3 to 6 fill the four bytes of iWays
                                ' from low to high, 7 to 10 do the same for iSide1, and 11 and 12
                                ' give the two low bytes of iSide2; "!" in section 4 adds 256.
                                If c > 32 And c < 96 Then
                                    t = (c - 32)
                                    Select Case state
                                        Case 3
                                            ' The LF ending the flag line moves y to 1, so data
                                            ' rows are y = 1 to rows and are stored at row y - 1.
                                            frmEditor.mHex(x, y - 1).iWays = t
                                        Case 4
                                            frmEditor.mHex(x, y - 1).iWays = frmEditor.mHex(x, y - 1).iWays + (t * 256)
                                        Case 5
                                            frmEditor.mHex(x, y - 1).iWays = frmEditor.mHex(x, y - 1).iWays + (t * 65536)
                                        Case 6
                                            frmEditor.mHex(x, y - 1).iWays = frmEditor.mHex(x, y - 1).iWays + (t * 16777216)
                                        Case 7
                                            frmEditor.mHex(x, y - 1).iSide1 = t
                                        Case 8
                                            frmEditor.mHex(x, y - 1).iSide1 = frmEditor.mHex(x, y - 1).iSide1 + (t * 256)
                                        Case 9
                                            frmEditor.mHex(x, y - 1).iSide1 = frmEditor.mHex(x, y - 1).iSide1 + (t * 65536)
                                        Case 10
                                            frmEditor.mHex(x, y - 1).iSide1 = frmEditor.mHex(x, y - 1).iSide1 + (t * 16777216)
                                        Case 11
                                            frmEditor.mHex(x, y - 1).iSide2 = t
                                        Case 12
                                            frmEditor.mHex(x, y - 1).iSide2 = frmEditor.mHex(x, y - 1).iSide2 + (t * 256)
                                    End Select
                                End If
                                x = (x + 1)
                            End If

                        Case 13 'Places
                            ' Printable ASCII is kept and the CR is dropped; line breaks are added
                            ' back as CRLF when the LF is reached.
                            If c > 31 And c < 128 Then
                                mSb.Append(sChar)

                            End If

                    End Select

                    'End of Line
                    If c = 10 Then
                        ' The line just finished is counted only while the header is still being
                        ' read.
                        p = p + 1

                        Select Case state
                            Case 0
                                ' After the third header line, the grid is sized from the header's
                                ' cols and rows before state 1 writes any cell.
                                If p > 3 Then
                                    p = 1
                                    state = (state + 1)
                                    frmEditor.mMap.RedimMap(cols, rows)
                                End If
                            Case 1
                                y = y + 1
                                x = 0
                                If y >= rows Then
                                    state = (state + 1)
                                    y = 0
                                End If
                            Case 2
                                y = y + 1
                                x = 0
                                ' The terrain and elevation grids each take exactly rows lines;
                                ' the end of elevation arms bChk for the first section's flag
                                ' line.
                                If y >= rows Then
                                    state = (state + 1)
                                    y = 0
                                    bChk = True
                                End If
                            Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                                y = y + 1
                                x = 0
                                ' Uses > rather than >= because the flag line takes y = 0, so a
                                ' present section spans rows + 1 lines.
                                If y > rows Then
                                    state = (state + 1)
                                    y = 0
                                    bChk = True
                                End If
                            Case 13
                                y = y + 1
                                x = 0
                                If y > 0 Then mSb.Append(vbCrLf)
                        End Select
                    End If
                Next

                ' chkSum is stored and shown, but not compared with the data here.
                frmEditor.sPlaces = mSb.ToString
                frmEditor.mMap.FileVersion = fileVer
                frmEditor.mMap.CheckSum = chkSum
                sSummary = ("Version: " & fileVer & vbCrLf)
                sSummary = sSummary & ("Columns: " & cols.ToString() & "  Rows: " & rows.ToString() & vbCrLf)
                sSummary = sSummary & ("Base Ht: " & baseHt.ToString() & "  Level: " & levelHt.ToString() & "  North: " & north.ToString() & vbCrLf)
                sSummary = sSummary & ("Chk Sum: " & chkSum.ToString())
                MsgBox(sSummary, MsgBoxStyle.Information, "Map File Summary")
                ' Reached only when the whole file parsed without an exception. A parse error goes
                ' to the catch below, which marks the partly read map invalid.
                frmEditor.mMap.ValidMap = True

            Catch ex As Exception
                ' Cells and header values written before the failure stay in mHex and mMap; only
                ' ValidMap marks the map as unusable.
                frmEditor.mMap.ValidMap = False
                MsgBox("Error Reading File: " & ex.Message, MsgBoxStyle.Critical, "Header Section")
            End Try

        Catch ex As Exception
            ' Reached when the file itself cannot be read.
            MsgBox("Error Reading File: " & ex.Message, MsgBoxStyle.Critical, "File: " & sFile)
        End Try
    End Sub

End Class
