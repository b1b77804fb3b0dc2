''' <summary>
''' Drives the Tools menu and its dialogs against a fresh map. Each test registers the dialog answer
''' with Answer before the click that opens the dialog, then checks the hex grid, the selection and
''' the view start. Run takes its steps in order, so the map built by NewMap exists before the later
''' steps use it. The entry tests check that bad values keep the dialog open with one message line
''' per field. A cancelled dialog leaves the map unchanged.
''' </summary>
Public Class ToolsTests

    <Fact>
    Public Sub ResizeMovesTheOldHexesToTheOldOriginPosition()
        Run(Sub() NewMap(10, 8),
            Sub()
                ' iTerrain holds the terrain in its low byte and the height times 256, as the
                ' right-click test confirms, so this is terrain 2 at height 3.
                frmEditor.mHex(2, 1).iTerrain = 2 + 3 * 256
                frmEditor.mHex(9, 7).iTerrain = 5
                Answer(Of dfrmResize)(Sub(d)
                                          Assert.Equal("10", d.txtColumns.Text)
                                          d.txtColumns.Text = "12"
                                          d.txtRows.Text = "10"
                                          ' With origin column 3 and origin row -1, an old hex (c,
                                          ' r) moves to (c + 3, r - 1).
                                          d.txtOrgCol.Text = "3"
                                          d.txtOrgRow.Text = "-1"
                                          d.OK_Button.PerformClick()
                                      End Sub)
                Main.mnuToolsResize.PerformClick()
                ' Old hex (2,1) lands at (2+3, 1-1) = (5,0).
                Assert.Equal(2 + 3 * 256, frmEditor.mHex(5, 0).iTerrain)
                ' Old hex (9,7) would land in column 12, past the last of 12 columns, so it is
                ' dropped. Cell (11,6) instead comes from old (8,7), which still has a new map's
                ' terrain 1.
                Assert.Equal(1, frmEditor.mHex(11, 6).iTerrain)
                ' Cells (0,9) and (3,7) map back to old rows 10 and 8, outside the 8 old rows, so
                ' they stay 0.
                Assert.Equal(0, frmEditor.mHex(0, 9).iTerrain)
                Assert.Equal(0, frmEditor.mHex(3, 7).iTerrain)
                Assert.True(frmEditor.mMap.ValidMap)
                Assert.Equal(100, frmEditor.mMap.BaseHeight)
                Assert.Equal("Map: 12,10", Main.statusBarMap.Text)
                ' The scroll bar maxima follow the new column and row counts.
                Assert.Equal(12, Main.hsBar.Maximum)
                Assert.Equal(10, Main.vsBar.Maximum)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResizeChecksTheEntriesAndNeedsAMap()
        Run(Sub()
                ' With no map loaded, the resize menu only shows a message, which is answered OK.
                ' The map is built afterwards in the same step.
                AnswerMessage("OK")
                Main.mnuToolsResize.PerformClick()
                Assert.StartsWith("There must be a valid map loaded", Messages(0))
                NewMap(10, 8)
            End Sub,
            Sub()
                Answer(Of dfrmResize)(Sub(d)
                                          d.txtColumns.Text = "0"
                                          d.txtOrgRow.Text = "x"
                                          d.OK_Button.PerformClick()
                                          ' A bad entry keeps the dialog open. Each bad field adds
                                          ' its own CRLF-ended line and turns red, while a valid
                                          ' field stays black.
                                          Assert.True(d.Visible)
                                          Assert.Equal("Resize Column entry is out of range, please re-enter." & vbCrLf & _
                                                       "Origin Row entry is not numeric." & vbCrLf, d.lblMessages.Text)
                                          Assert.Equal(Color.Red, d.txtOrgRow.ForeColor)
                                          Assert.Equal(Color.Black, d.txtRows.ForeColor)
                                          d.Cancel_Button.PerformClick()
                                      End Sub)
                Main.mnuToolsResize.PerformClick()
                ' Cancel leaves the map at its original 10 columns.
                Assert.Equal(10, frmEditor.mMap.Cols)
            End Sub)
    End Sub

    <Fact>
    Public Sub GoToScrollsThereAndSelectsTheHex()
        Run(Sub() NewMap(60, 40),
            Sub()
                Answer(Of dfrmGoTo)(Sub(d)
                                        d.txtColumn.Text = "45"
                                        d.txtRow.Text = "30"
                                        d.OK_Button.PerformClick()
                                    End Sub)
                Main.tbbGoTo.PerformClick()
                ' The entered column and row become the selection, and the view start moves to
                ' bring them in.
                Assert.Equal(45, frmEditor.mMap.SelectedColumn)
                Assert.Equal(30, frmEditor.mMap.SelectedRow)
                ' Bar 45 asks for column 29, past the last start that fills the view, so 29, then even.
                Assert.Equal(28, frmEditor.mMap.ColStart)
                Assert.Equal(23, frmEditor.mMap.RowStart)
            End Sub)
    End Sub

    <Fact>
    Public Sub GoToPastTheLastHexStaysOpenInRedAndTheLastHexIsIn()
        Run(Sub() NewMap(60, 40),
            Sub()
                Answer(Of dfrmGoTo)(Sub(d)
                                        d.txtColumn.Text = "60"
                                        d.txtRow.Text = "x"
                                        d.OK_Button.PerformClick()
                                        ' Column 60 is past the last index of a 60-column map, and
                                        ' the row is not numeric, so both fields show red and the
                                        ' dialog stays open.
                                        Assert.True(d.Visible)
                                        Assert.Equal("Column entry is out of range, please re-enter." & vbNewLine & _
                                                     "Row entry is not numeric." & vbNewLine, d.lblMessages.Text)
                                        Assert.Equal(Color.Red, d.txtColumn.ForeColor)
                                        Assert.Equal(Color.Red, d.txtRow.ForeColor)
                                        d.Cancel_Button.PerformClick()
                                    End Sub)
                Main.mnuToolsGoTo.PerformClick()
                ' After Cancel, neither the selection nor the view has moved.
                Assert.Equal(0, frmEditor.mMap.SelectedColumn)
                Assert.Equal(0, frmEditor.mMap.ColStart)
            End Sub,
            Sub()
                ' The last column and row, one less than the counts that the labels name, are in.
                Answer(Of dfrmGoTo)(Sub(d)
                                        d.txtColumn.Text = "59"
                                        d.txtRow.Text = "39"
                                        d.OK_Button.PerformClick()
                                    End Sub)
                Main.mnuToolsGoTo.PerformClick()
                Assert.Equal(59, frmEditor.mMap.SelectedColumn)
                Assert.Equal(39, frmEditor.mMap.SelectedRow)
            End Sub)
    End Sub

    <Fact>
    Public Sub RightClickWritesThePresetsIntoTheClickedHex()
        Run(Sub() NewMap(10, 8),
            Sub()
                Answer(Of dfrmRightKey)(Sub(d)
                                            ' Terrain index 8 at height 5 should be written as 8 +
                                            ' 5*256.
                                            d.lbTerrain.SelectedIndex = 8
                                            d.nudHeight.Value = 5
                                            d.OK_Button.PerformClick()
                                        End Sub)
                Main.mnuToolsRightClick.PerformClick()
                ' The right-click with these presets writes both terrain and height into hex
                ' (3,2).
                ClickHex(3, 2, MouseButtons.Right)
                Assert.Equal(8 + 5 * 256, frmEditor.mHex(3, 2).iTerrain)
                ' "None" and -1 preset nothing: the click only selects.
                Answer(Of dfrmRightKey)(Sub(d)
                                            d.lbTerrain.SelectedIndex = 0
                                            d.nudHeight.Value = -1
                                            d.OK_Button.PerformClick()
                                        End Sub)
                Main.mnuToolsRightClick.PerformClick()
                ClickHex(4, 2, MouseButtons.Right)
                ' Hex (4,2) keeps the terrain 1 of a new map, yet it still becomes the selected
                ' hex.
                Assert.Equal(1, frmEditor.mHex(4, 2).iTerrain)
                Assert.Equal(4, frmEditor.mMap.SelectedColumn)
            End Sub)
    End Sub

End Class
