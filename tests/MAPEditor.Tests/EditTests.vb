''' <summary>
''' Drives the editor through clicks on hexes and through the edit panel, then checks what the panel
''' shows and what Change writes into the map. Each test hands Run a list of steps that execute one
''' timer tick apart. Assertions on the panel and on the drawn picture therefore sit in the step
''' after the click, once a frame has been drawn. Answers for prompts and file dialogs are armed
''' just before the click that opens them, in the order the dialogs appear. iTerrain packs the
''' terrain plus the height times 256. Hexside values are bit sets, 1 for side 0 up to 32 for side
''' 5.
''' </summary>
Public Class EditTests

    <Fact>
    Public Sub ClickSelectsTheHexAndThePanelShowsIt()
        Run(Sub() NewMap(10, 8),
            Sub()
                ' Terrain 2 at height 4; the label asserted in the next step unpacks it again.
                frmEditor.mHex(3, 2).iTerrain = 2 + 4 * 256
                ' The value 5 sets bits 1 and 4, so only hexsides 0 and 2 should show as ticked.
                frmEditor.mMap.SelectedSide1("Streams", 3, 2) = 5
                ' Index 4 picks the Streams layer, so the side boxes and lblNum show the stream
                ' value set above.
                Main.cbHex.SelectedIndex = 4
                ClickHex(3, 2)
            End Sub,
            Sub()
                Assert.Equal("Col: 3  Row: 2" & vbCrLf & "Terrain: 2  Height: 4", Main.lblHexInfo.Text)
                Assert.Equal("Forest", Main.lbTerrain.SelectedItem)
                Assert.Equal(4D, Main.nudHeight.Value)
                Assert.True(Main.chkSide0.Checked And Main.chkSide2.Checked)
                Assert.False(Main.chkSide1.Checked Or Main.chkSide3.Checked Or Main.chkSide4.Checked Or Main.chkSide5.Checked)
                Assert.Equal("5", Main.lblNum.Text)
                ' A pixel of the selected-hex view that is not black shows the view was drawn over
                ' Clear's black fill.
                Assert.NotEqual(Color.Black.ToArgb(), Picture(frmEditor.TVvp2).GetPixel(73, 58).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub TheSelectionNeverLiesOutsideTheMap()
        Run(Sub() NewMap(5, 5),
            Sub()
                ' Column 20 lies far outside a 5-column map, so this click must leave the
                ' selection at column 0.
                ClickHex(20, 3)
                Assert.Equal(0, frmEditor.mMap.SelectedColumn)
                ClickHex(4, 4)
                ' This is armed before NewMap arms its dialog answer, because the prompt about the
                ' existing map opens first.
                AnswerMessage("Yes")
                NewMap(3, 3)
                ' Selecting (4, 4) and then shrinking the map to 3 by 3 must reset the selection
                ' rather than leave it past the new edge.
                Assert.Equal(0, frmEditor.mMap.SelectedColumn)
                Assert.Equal(0, frmEditor.mMap.SelectedRow)
            End Sub,
            Sub() Assert.Equal("Col: 0  Row: 0" & vbCrLf & "Terrain: 1  Height: 0", Main.lblHexInfo.Text))
    End Sub

    <Fact>
    Public Sub ChangeWritesTheEditsIntoTheHexItsNeighboursAndTheSavedFile()
        Dim sFile As String = TempFile("edit.map")
        Run(Sub() NewMap(10, 8),
            Sub()
                ' Index 6 picks the Fences layer.
                Main.cbHex.SelectedIndex = 6
                ClickHex(3, 2)
            End Sub,
            Sub()
                ' Index 4 stands for terrain 5, as the assertion below shows.
                Main.lbTerrain.SelectedIndex = 4
                Main.nudHeight.Value = 6
                Main.chkSide0.Checked = True
                Main.chkSide3.Checked = True
                ' Sides 0 and 3 give 1 + 8 = 9, which the label shows before Change is pressed.
                Assert.Equal("9", Main.lblNum.Text)
                Main.btnChange.PerformClick()
                Assert.Equal(5 + 6 * 256, frmEditor.mHex(3, 2).iTerrain)
                Assert.Equal(9, frmEditor.mMap.SelectedSide1("Fences", 3, 2))
                ' Each neighbour receives the bit of the opposite side, (i + 3) mod 6. Side 0 of
                ' (3, 2) faces (3, 1), which gets side 3's bit 8, and side 3 faces (3, 3), which
                ' gets 1.
                Assert.Equal(8, frmEditor.mMap.SelectedSide1("Fences", 3, 1))
                Assert.Equal(1, frmEditor.mMap.SelectedSide1("Fences", 3, 3))
                ' Clear only resets the panel; the stored 9 survives the save and reopen below.
                Main.btnClear.PerformClick()
                Assert.False(Main.chkSide0.Checked Or Main.chkSide3.Checked)
                Assert.Equal("0", Main.lblNum.Text)
                ' Answers are armed in the order the dialogs come: save dialog, close prompt, then
                ' the open dialog and the header box.
                AnswerFile(sFile, "Save")
                Main.mnuFileSaveToHPS.PerformClick()
                AnswerMessage("Yes")
                Main.mnuFileClose.PerformClick()
                AnswerFile(sFile, "Open")
                AnswerMessage("OK")
                Main.mnuFileOpen.PerformClick()
                Assert.Equal(5 + 6 * 256, frmEditor.mHex(3, 2).iTerrain)
                Assert.Equal(9, frmEditor.mMap.SelectedSide1("Fences", 3, 2))
                Assert.Equal(1, frmEditor.mMap.SelectedSide1("Fences", 3, 3))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChangeCopiesHexsidesToTheNeighboursOfEitherColumnParityButNotWays()
        Run(Sub() NewMap(10, 8),
            Sub()
                Main.cbHex.SelectedIndex = 4
                ClickHex(4, 2)
            End Sub,
            Sub()
                ' Sides 1 and 2 (bits 2 and 4) of even column 4 face column 5 in rows 2 and 3,
                ' which get the opposite sides' bits 16 and 32.
                Main.chkSide1.Checked = True
                Main.chkSide2.Checked = True
                Main.btnChange.PerformClick()
                ' Even columns are drawn half a row lower than odd ones.
                Assert.Equal(16, frmEditor.mMap.SelectedSide1("Streams", 5, 2))
                Assert.Equal(32, frmEditor.mMap.SelectedSide1("Streams", 5, 3))
                ClickHex(7, 2)
            End Sub,
            Sub()
                Main.chkSide1.Checked = True
                Main.chkSide2.Checked = True
                Main.btnChange.PerformClick()
                ' From odd column 7 the same sides reach rows 1 and 2 of column 8.
                Assert.Equal(16, frmEditor.mMap.SelectedSide1("Streams", 8, 1))
                Assert.Equal(32, frmEditor.mMap.SelectedSide1("Streams", 8, 2))
                ' Index 0 picks the Trails layer, whose values are kept in iWays rather than in
                ' the sides.
                Main.cbHex.SelectedIndex = 0
                ClickHex(2, 5)
            End Sub,
            Sub()
                Main.chkSide0.Checked = True
                Main.chkSide1.Checked = True
                Main.btnChange.PerformClick()
                Assert.Equal(3, frmEditor.mMap.SelectedWays("Trails", 2, 5))
                ' Ways 0 and 1 give 3 on the hex itself, but unlike hexsides nothing is copied
                ' into the neighbours' iWays.
                Assert.Equal(0, frmEditor.mHex(2, 4).iWays)
                Assert.Equal(0, frmEditor.mHex(3, 5).iWays)
                ' Change on a ways layer is also expected to set these two bSections entries.
                Assert.True(frmEditor.bSections(3) And frmEditor.bSections(7))
            End Sub)
    End Sub

End Class
