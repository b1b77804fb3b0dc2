Imports System.IO

Public Class HelpTests

    <Fact>
    Public Sub HelpMenuHandsTheHelpFileToTheViewer()
        ' The fake viewer is a shell script in a temporary file, and its log sits next to it, so
        ' each argument it receives becomes one line there.
        Dim sViewer As String = TempFile("viewer")
        Dim sLog As String = sViewer & ".log"
        ' The viewer only records the file it is handed.
        File.WriteAllText(sViewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & sLog & """" & vbLf)
        ' The script must be executable, or starting it as the viewer would fail.
        Process.Start("chmod", "+x """ & sViewer & """").WaitForExit()
        ' The environment variable points the three help menus at the script instead of a real
        ' viewer.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", sViewer)
        Try
            Run(Sub()
                    Main.mnuHelpContents.PerformClick()
                    Main.mnuHelpIndex.PerformClick()
                    Main.mnuHelpSearch.PerformClick()
                    ' The viewer runs as a separate process and writes its log on its own time, so
                    ' this polls up to 50 times at 100 ms, about 5 seconds, and stops once three
                    ' lines are there.
                    For i As Integer = 1 To 50
                        If File.Exists(sLog) AndAlso File.ReadAllLines(sLog).Length = 3 Then Exit For
                        Threading.Thread.Sleep(100)
                    Next
                End Sub)
        Finally
            ' The variable is cleared in Finally so a failing click cannot leave the fake viewer
            ' set for later tests.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        End Try
        Dim sHanded() As String = File.ReadAllLines(sLog)
        Assert.Equal(3, sHanded.Length)
        ' Contents, Index and Search must each hand over the same help file, and that file must
        ' exist.
        For Each sFile As String In sHanded
            Assert.Equal("MapEditor.chm", Path.GetFileName(sFile))
            Assert.True(File.Exists(sFile), sFile)
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyInformation()
        Run(Sub()
                ' The dialog checks are registered before the menu click that opens About, and OK
                ' then closes the dialog.
                Answer(Of frmAbout)(Sub(d)
                                        Assert.Equal("About MAP Editor", d.Text)
                                        Assert.Equal("MAP Editor", d.LabelProductName.Text)
                                        Assert.Equal("Version 1.0.0.0", d.LabelVersion.Text)
                                        Assert.Equal("All Rights Reserved.", d.LabelCopyright.Text)
                                        Assert.Equal("Galtatra", d.LabelCompanyName.Text)
                                        Assert.StartsWith("Editor for hex maps", d.TextBoxDescription.Text)
                                        d.OKButton.PerformClick()
                                    End Sub)
                Main.AboutToolStripMenuItem.PerformClick()
            End Sub)
    End Sub

End Class
