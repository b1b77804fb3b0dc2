''' <summary>
''' Starting the program must show the editor, load each listed texture, fill the terrain lists and
''' put the working set and texture memory in the status bar. Closing must dispose the editor. The
''' form is captured inside Run so that IsDisposed can be checked after Run returns. In the
''' close-box test, the second action fails the test if it is ever reached, because closing the
''' window must stop the remaining steps.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheEditorAndFileExitEndsIt()
        Dim oEditor As frmEditor = Nothing
        Run(Sub()
                oEditor = Main
                Assert.True(oEditor.Visible)
                For Each sTexture As String In {"Hex", "HighlightHex", "Ground", "Features", "Trails", "Roads", "Pikes", "Rail", _
                                                "HexSides", "LeftSide", "RightSide", "TopEven", "TopOdd", "BtmEven", "BtmOdd"}
                    Assert.True(frmEditor.TVG.GetTex(sTexture) >= 0, sTexture)
                Next
                Assert.Equal(9, oEditor.lbTerrain.Items.Count)
                Assert.Equal("Cuts", oEditor.cbHex.Items(9))
                ' The loop has drawn: the working set, then the texture memory.
                Assert.Matches("^\d+\.\d\d MB \(0\.06 MB\)$", oEditor.statusBarMemory.Text)
                Assert.NotEqual("0.00", oEditor.statusBarMemory.Text.Substring(0, 4))
            End Sub)
        Assert.True(oEditor.IsDisposed)
    End Sub

    <Fact>
    Public Sub CloseBoxEndsTheLoopAndTheProgram()
        Dim oEditor As frmEditor = Nothing
        Run(Sub()
                oEditor = Main
                oEditor.Close()
            End Sub,
            Sub() Assert.Fail("The editor still runs after its window was closed."))
        Assert.True(oEditor.IsDisposed)
    End Sub

End Class
