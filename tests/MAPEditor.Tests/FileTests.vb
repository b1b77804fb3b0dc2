Imports System.IO

''' <summary>
''' Tests of File &gt; New, Open, Save and Close and of Tools &gt; Properties. They check the map,
''' the status bar and the message box texts that the answers collect in Messages.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub NewMakesTheMapWithTheDefaultTerrain()
        Run(Sub() NewMap(40, 30),
            Sub()
                Assert.True(frmEditor.mMap.ValidMap)
                Assert.Equal(40, frmEditor.mMap.Cols)
                Assert.Equal(30, frmEditor.mMap.Rows)
                ' The far corner (39, 29) holds terrain 1, the Clear terrain that NewMap picks, so
                ' the whole grid was filled.
                Assert.Equal(1, frmEditor.mHex(39, 29).iTerrain)
                Assert.Equal("Map: 40,30", Main.statusBarMap.Text)
                ' The scroll bars' maxima follow the map's column and row counts.
                Assert.Equal(40, Main.hsBar.Maximum)
                Assert.Equal(30, Main.vsBar.Maximum)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewWithBadEntriesStaysOpenWithTheFieldsInRed()
        Run(Sub()
                ' The checks run inside this answer, while the dialog is still open after OK was
                ' pressed.
                Answer(Of dfrmNewMap)(Sub(d)
                                          d.txtColumns.Text = "0"
                                          d.txtRows.Text = "ten"
                                          d.txtBaseHeight.Text = "100"
                                          d.txtLevelHeight.Text = "10"
                                          d.OK_Button.PerformClick()
                                          ' Bad entries keep the dialog open instead of closing
                                          ' it, and only the failing fields turn red while the
                                          ' good ones stay black.
                                          Assert.True(d.Visible)
                                          Assert.Contains("Column entry is out of range", d.lblMessages.Text)
                                          Assert.Contains("Row entry is not numeric", d.lblMessages.Text)
                                          Assert.Equal(Color.Red, d.txtColumns.ForeColor)
                                          Assert.Equal(Color.Black, d.txtBaseHeight.ForeColor)
                                          ' Cancel leaves no map, which the assertions after the
                                          ' click confirm.
                                          d.Cancel_Button.PerformClick()
                                      End Sub)
                Main.tbbNew.PerformClick()
                Assert.False(frmEditor.mMap.ValidMap)
                Assert.Equal("Invalid Map", Main.statusBarMap.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewAsksFirstAndNoKeepsTheOpenMapAndItsView()
        Run(Sub() NewMap(60, 40),
            Sub()
                ' The view is scrolled first so that the checks below can tell whether answering
                ' No keeps it.
                Main.hsBar.Value = 30
                Main.vsBar.Value = 20
                AnswerMessage("No")
                Main.tbbNew.PerformClick()
                Assert.StartsWith("There is an existing Map which will be cleared", Messages(0))
                Assert.True(frmEditor.mMap.ValidMap)
                Assert.Equal(60, frmEditor.mMap.Cols)
                Assert.Equal(30, Main.hsBar.Value)
                ' RowStart keeps the 13 it took from vsBar's value 20, so the view was not reset.
                Assert.Equal(13, frmEditor.mMap.RowStart)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveThenOpenGivesTheSameMap()
        Dim sFile As String = TempFile("round.map")
        Run(Sub() NewMap(3, 2),
            Sub()
                ' Values are packed as terrain + height * 256.
                frmEditor.mHex(0, 0).iTerrain = 2 + 12 * 256
                frmEditor.mHex(2, 1).iTerrain = 8 + 3 * 256
                ' Roads go into iWays times 256 and creeks into iSide1 times 256, as the reopened
                ' values 5 * 256 and 9 * 256 show.
                frmEditor.mMap.SelectedWays("Roads", 1, 0) = 5
                frmEditor.mMap.SelectedSide1("Creeks", 2, 1) = 9
                frmEditor.bSections(4) = True
                frmEditor.bSections(8) = True
                ' The save dialog is answered first. The Yes that follows is for the close prompt,
                ' whose text becomes Messages(0).
                AnswerFile(sFile, "Save")
                Main.mnuFileSaveToHPS.PerformClick()
                AnswerMessage("Yes")
                Main.mnuFileClose.PerformClick()
            End Sub,
            Sub()
                ' The reopen runs in a step of its own, after the close. The OK answers the header
                ' box that opening shows, which becomes Messages(1).
                AnswerFile(sFile, "Open")
                AnswerMessage("OK")
                Main.mnuFileOpen.PerformClick()
                ' Cols * Rows + Cols + Rows, forest 2, clear 0 each, water 1, road 5, creek 9, then 1559.
                Assert.Equal("Version: 1" & vbCrLf & "Columns: 3  Rows: 2" & vbCrLf & "Base Ht: 100  Level: 10  North: 0" & vbCrLf & _
                             "Chk Sum: " & (11 + 2 + 1 + 5 + 9 + 1559).ToString(), Messages(1))
                Assert.True(frmEditor.mMap.ValidMap)
                ' FileName holds the full path, so only its end is compared.
                Assert.EndsWith("round.map", frmEditor.mMap.FileName)
                Assert.Equal("Map: 3,2", Main.statusBarMap.Text)
                Assert.Equal(2 + 12 * 256, frmEditor.mHex(0, 0).iTerrain)
                Assert.Equal(8 + 3 * 256, frmEditor.mHex(2, 1).iTerrain)
                ' An untouched hex still holds the Clear terrain 1.
                Assert.Equal(1, frmEditor.mHex(1, 1).iTerrain)
                Assert.Equal(5 * 256, frmEditor.mHex(1, 0).iWays)
                Assert.Equal(9 * 256, frmEditor.mHex(2, 1).iSide1)
                ' bSections flags set before saving come back on open.
                Assert.True(frmEditor.bSections(4) And frmEditor.bSections(8))
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenOrSaveCancelledLeavesTheMapAsItIs()
        ' A message box here would stay unanswered and time the run out.
        Run(Sub() NewMap(12, 9),
            Sub()
                frmEditor.mHex(3, 2).iTerrain = 8
                ' An empty name with Cancel is used for both dialogs, which must return without
                ' touching the map.
                AnswerFile("", "Cancel")
                Main.tbbOpen.PerformClick()
                AnswerFile("", "Cancel")
                Main.mnuFileSaveToHPS.PerformClick()
                Assert.Empty(Messages)
                ' The edit made before the cancelled dialogs is still there, so nothing was
                ' reloaded or cleared.
                Assert.Equal(8, frmEditor.mHex(3, 2).iTerrain)
                Assert.Equal("Map: 12,9", Main.statusBarMap.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenOfAFileThatDirCannotSeeSaysFileNotFound()
        ' The open dialog takes only files that exist; Dir does not list hidden ones.
        Dim sFile As String = TempFile(".hidden.map")
        File.WriteAllText(sFile, "1")
        ' No NewMap comes first, so no prompt about an existing map opens before the dialog.
        Run(Sub()
                AnswerFile(sFile, "Open")
                AnswerMessage("OK")
                Main.tbbOpen.PerformClick()
                ' Only the message box appears and no map is made.
                Assert.Equal("File Not Found", Messages(0))
                Assert.False(frmEditor.mMap.ValidMap)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenOfABadFileShowsTheParseErrorAndNoMap()
        Dim sFile As String = TempFile("bad.map")
        ' The content only has to be something the map reader cannot parse.
        File.WriteAllText(sFile, "V" & vbCrLf & "3 2" & vbCrLf)
        Run(Sub()
                AnswerFile(sFile, "Open")
                AnswerMessage("OK")
                Main.mnuFileOpen.PerformClick()
                ' The message starts with a fixed text followed by the error's detail.
                Assert.StartsWith("Error Reading File: ", Messages(0))
                Assert.False(frmEditor.mMap.ValidMap)
                Assert.Equal("Invalid Map", Main.statusBarMap.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CloseAsksThenClearsTheMap()
        Run(Sub() NewMap(12, 9),
            Sub()
                AnswerMessage("Yes")
                Main.mnuFileClose.PerformClick()
                Assert.StartsWith("There is an existing Map which will be closed", Messages(0))
                Assert.False(frmEditor.mMap.ValidMap)
                ' Closing also resets the column count to 0.
                Assert.Equal(0, frmEditor.mMap.Cols)
                Assert.Equal("Invalid Map", Main.statusBarMap.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PropertiesListsTheMapsHeader()
        Run(Sub() NewMap(12, 9),
            Sub()
                AnswerMessage("OK")
                ' The map is new and was never saved, so it shows the name Test.map, version 0 and
                ' checksum 0, unlike the reopened file in the round-trip test, which reads version
                ' 1.
                Main.mnuToolsProperties.PerformClick()
                Assert.Equal("File Name: Test.map" & vbCrLf & "Version: 0" & vbCrLf & "Columns: 12  Rows: 9" & vbCrLf & _
                             "Base Ht: 100  Level: 10  North: 0" & vbCrLf & "Chk Sum: 0", Messages(0))
            End Sub)
    End Sub

End Class
