Imports System.Reflection

Public Class ViewTests

    ''' <summary>
    ''' Counts pixels that are strongly red (R above 200, G and B under 80) over the whole bitmap,
    ''' to tell whether a display mode drew anything in red.
    ''' </summary>
    Private Function RedPixels(ByVal oPicture As Bitmap) As Integer
        Dim iCount As Integer = 0
        For x As Integer = 0 To oPicture.Width - 1
            For y As Integer = 0 To oPicture.Height - 1
                Dim c As Color = oPicture.GetPixel(x, y)
                If c.R > 200 And c.G < 80 And c.B < 80 Then iCount += 1
            Next
        Next
        Return iCount
    End Function

    <Fact>
    Public Sub ScrollBarsMoveTheViewAndWhatAClickSelects()
        Run(Sub() NewMap(60, 40),
            Sub()
                Main.hsBar.Value = 16 + 31
                Main.vsBar.Value = 7 + 30
                ' Starts that would leave the view short are pulled back, and columns start even.
                Assert.Equal(28, frmEditor.mMap.ColStart)
                Assert.Equal(26, frmEditor.mMap.RowStart)
                Main.hsBar.Value = 16 + 5
                Assert.Equal(4, frmEditor.mMap.ColStart)
                ' With the view starting at column 4 and row 26, a click at (18,30) falls in the
                ' view's first hex.
                ClickMap(18, 30)
                Assert.Equal(4, frmEditor.mMap.SelectedColumn)
                Assert.Equal(26, frmEditor.mMap.SelectedRow)
            End Sub)
    End Sub

    <Fact>
    Public Sub DisplayModesWriteTheChosenFigureOnTheHex()
        Dim oRed As New Dictionary(Of String, Integer)
        ' Each action stores the red count of the view for the previously clicked button, then
        ' clicks its own button and adds its key at 0. Since Run takes the actions as separate
        ' steps, each picture is taken after the previous mode has drawn. Look(Nothing) only
        ' records the last button.
        Dim Look = Function(oButton As ToolStripButton) As Action
                       Return Sub()
                                  If oRed.Count > 0 Then oRed(oRed.Keys.Last()) = RedPixels(Picture(frmEditor.TVvp1))
                                  If oButton IsNot Nothing Then
                                      oButton.PerformClick()
                                      oRed(oButton.Name) = 0
                                  End If
                              End Sub
                   End Function
        Run(Sub()
                NewMap(1, 1)
                ' A trail value on hex (0,0) gives the trails mode something to draw. No roads are
                ' set.
                frmEditor.mMap.SelectedWays("Trails", 0, 0) = 7
            End Sub,
            Look(Main.tbbLocation), Look(Main.tbbHeight), Look(Main.tbbTrails), Look(Main.tbbRoads), Look(Main.tbbNone), Look(Nothing))
        ' Location, height and trails draw red on the hex, while roads, having none, and None draw
        ' nothing red.
        Assert.True(oRed("tbbLocation") > 0)
        Assert.True(oRed("tbbHeight") > 0)
        Assert.True(oRed("tbbTrails") > 0)
        Assert.Equal(0, oRed("tbbRoads"))
        Assert.Equal(0, oRed("tbbNone"))
    End Sub

    <Fact>
    Public Sub WaysOnANewMapAreDrawnFromTheirOwnTextureCell()
        ' A trail sheet of 6 by 11 cells, each its own colour: red is 40 a column, green 20 a row.
        Dim sSheet As String = IO.Path.GetTempFileName()
        ' The sheet is 24 by 44 pixels, with each 4-by-4 cell filled with colour (40 × column, 20
        ' × row, 100).
        Using oSheet As New Bitmap(6 * 4, 11 * 4), g As Graphics = Graphics.FromImage(oSheet)
            For iCol As Integer = 0 To 5
                For iRow As Integer = 0 To 10
                    g.FillRectangle(New SolidBrush(Color.FromArgb(iCol * 40, iRow * 20, 100)), iCol * 4, iRow * 4, 4, 4)
                Next
            Next
            oSheet.Save(sSheet, Imaging.ImageFormat.Bmp)
        End Using
        Run(Sub()
                frmEditor.TVF.LoadTexture(sSheet, "Trails")
                NewMap(2, 1)
                frmEditor.mMap.SelectedWays("Trails", 1, 0) = 1
            End Sub,
            Sub()
                ' Pixel (42,15) lies on hex (1,0), whose trail value 1 must be drawn from cell
                ' column 5, row 2, which is colour (200, 40, 100).
                Dim c As Color = Picture(frmEditor.TVvp1).GetPixel(42, 15)
                Assert.Equal(Color.FromArgb(5 * 40, 2 * 20, 100).ToArgb(), c.ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintScreenWritesTheMapViewToScrnJpg()
        ' XplatUI and Msg are not public in the Windows Forms assembly, so reflection is used to
        ' post raw key messages to the main window, with PrintScreen as the key.
        Dim oXplatUI As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim oMsg As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Msg")
        Dim PostKey = Sub(iMsg As Integer)
                          oXplatUI.GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, _
                                                    New Type() {GetType(IntPtr), oMsg, GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke( _
                              Nothing, New Object() {Main.Handle, [Enum].ToObject(oMsg, iMsg), New IntPtr(Keys.PrintScreen), IntPtr.Zero})
                      End Sub
        ' Deleting any earlier screenshot ensures the check reads a file written by this run.
        IO.File.Delete("scrn.jpg")
        ' Key down (&H100) and key up (&H101) are posted in separate steps. Once key up is posted,
        ' the saved image must match the map view's client size.
        Run(Sub() NewMap(10, 8),
            Sub() PostKey(&H100),
            Sub()
                PostKey(&H101)
                Using oShot As New Bitmap("scrn.jpg")
                    Assert.Equal(Main.myPic.ClientSize, oShot.Size)
                End Using
            End Sub)
    End Sub

End Class
