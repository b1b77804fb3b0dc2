' Stand-in for the TV3D65 engine, which can't be had here: textures are bitmaps loaded with
' System.Drawing.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO

Public Class TVTextureFactory
    Friend Shared Textures As New List(Of Bitmap)
    Friend Shared Names As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' Loads sFile under sName and returns its index; a name loaded again keeps its index. A
    ''' colour key other than 0 makes that colour transparent. A file that cannot be loaded is
    ''' listed in the debug file and gives -1.
    ''' </summary>
    Public Function LoadTexture(ByVal sFile As String, Optional ByVal sName As String = "", _
                                Optional ByVal iWidth As Integer = -1, Optional ByVal iHeight As Integer = -1, _
                                Optional ByVal iColorKey As Integer = 0, Optional ByVal bMipmaps As Boolean = True) As Integer
        Dim oTexture As Bitmap
        Try
            Using oFile As New Bitmap(sFile.Replace("\"c, Path.DirectorySeparatorChar))
                oTexture = New Bitmap(oFile)
            End Using
        Catch ex As Exception
            If TVEngine.DebugFile <> "" Then
                File.AppendAllText(TVEngine.DebugFile, "LoadTexture failed: " & sFile & ": " & ex.Message & Environment.NewLine)
            End If
            Return -1
        End Try
        If iColorKey <> 0 Then oTexture.MakeTransparent(Color.FromArgb(255, Color.FromArgb(iColorKey)))

        If Names.ContainsKey(sName) Then
            Textures(Names(sName)) = oTexture
        Else
            Textures.Add(oTexture)
            Names(sName) = Textures.Count - 1
        End If
        Return Names(sName)
    End Function

    ''' <summary>
    ''' The bytes of pixel data of all loaded textures.
    ''' </summary>
    Public Function GetUsedTextureMemory() As Integer
        Dim iBytes As Integer = 0
        For Each oTexture As Bitmap In Textures
            iBytes += oTexture.Width * oTexture.Height * Image.GetPixelFormatSize(oTexture.PixelFormat) \ 8
        Next
        Return iBytes
    End Function
End Class
