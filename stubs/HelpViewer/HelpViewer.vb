' Stand-in hand-off to the help viewer. Under Mono, Help.ShowHelp starts the program named by
' MONO_HELP_VIEWER with the help file's path as the editor wrote it, relative to the editor's
' working directory; the CHM viewer xchm opens only a full path, so the path is made full here.
Module HelpViewer

    Sub Main(ByVal args() As String)
        Process.Start("xchm", """" & System.IO.Path.GetFullPath(args(0)) & """")
    End Sub

End Module
