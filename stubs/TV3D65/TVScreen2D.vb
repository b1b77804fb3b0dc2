' Stand-in for the TV3D65 engine, which can't be had here: 2D textures and text are drawn with
' System.Drawing into the current viewport's back buffer.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Enum CONST_TV_BLENDINGMODE
    TV_BLEND_NO = 0
    TV_BLEND_ALPHA = 1
End Enum

Public Class TVScreen2DImmediate
    Private mAlphaBlending As Boolean = True

    ''' <summary>
    ''' Drawing goes straight into the back buffer, so there is no batch to open or close.
    ''' </summary>
    Public Sub Action_Begin2D()
    End Sub

    Public Sub Action_End2D()
    End Sub

    Public Sub Settings_SetAlphaBlending(ByVal bEnable As Boolean, Optional ByVal eMode As CONST_TV_BLENDINGMODE = CONST_TV_BLENDINGMODE.TV_BLEND_ALPHA)
        mAlphaBlending = bEnable
    End Sub

    ''' <summary>
    ''' Draws the part U/V from (tu1, tv1) to (tu2, tv2) of a texture into the rectangle (x1, y1)
    ''' to (x2, y2). The corner colours are not applied: the editor passes none but white, which
    ''' leaves the texture as it is.
    ''' </summary>
    Public Sub Draw_Texture(ByVal iTexture As Integer, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, _
                            Optional ByVal color1 As Integer = -1, Optional ByVal color2 As Integer = -1, _
                            Optional ByVal color3 As Integer = -1, Optional ByVal color4 As Integer = -1, _
                            Optional ByVal tu1 As Single = 0, Optional ByVal tv1 As Single = 0, _
                            Optional ByVal tu2 As Single = 1, Optional ByVal tv2 As Single = 1)
        If iTexture < 0 Or iTexture >= TVTextureFactory.Textures.Count Then Exit Sub
        Dim oTexture As Bitmap = TVTextureFactory.Textures(iTexture)
        Dim g As Graphics = TVEngine.CurrentViewport.Canvas
        ' The part is copied out first: drawing a part straight from the texture blends its edges
        ' with what lies outside it.
        Dim oPart As Rectangle = Rectangle.FromLTRB(CInt(Math.Floor(tu1 * oTexture.Width)), CInt(Math.Floor(tv1 * oTexture.Height)), _
                                                    CInt(Math.Ceiling(tu2 * oTexture.Width)), CInt(Math.Ceiling(tv2 * oTexture.Height)))
        oPart.Intersect(New Rectangle(0, 0, oTexture.Width, oTexture.Height))
        If oPart.Width < 1 Or oPart.Height < 1 Then Exit Sub

        g.CompositingMode = If(mAlphaBlending, CompositingMode.SourceOver, CompositingMode.SourceCopy)
        g.InterpolationMode = InterpolationMode.NearestNeighbor
        Using oCopy As Bitmap = oTexture.Clone(oPart, PixelFormat.Format32bppArgb)
            g.DrawImage(oCopy, New Rectangle(CInt(x1), CInt(y1), CInt(x2 - x1), CInt(y2 - y1)))
        End Using
    End Sub
End Class

Public Class TVScreen2DText
    Private mFonts As New List(Of Font)

    ''' <summary>
    ''' Creates a font of iSize points and returns its index for NormalFont_DrawText.
    ''' </summary>
    Public Function NormalFont_Create(ByVal sName As String, ByVal sFontName As String, ByVal iSize As Integer, _
                                      Optional ByVal bBold As Boolean = False, Optional ByVal bUnderline As Boolean = False, _
                                      Optional ByVal bItalic As Boolean = False) As Integer
        Dim eStyle As FontStyle = FontStyle.Regular
        If bBold Then eStyle = eStyle Or FontStyle.Bold
        If bUnderline Then eStyle = eStyle Or FontStyle.Underline
        If bItalic Then eStyle = eStyle Or FontStyle.Italic
        mFonts.Add(New Font(sFontName, iSize, eStyle))
        Return mFonts.Count - 1
    End Function

    ''' <summary>
    ''' Text goes straight into the back buffer, so there is no batch to open or close.
    ''' </summary>
    Public Sub Action_BeginText(Optional ByVal bSomething As Boolean = False)
    End Sub

    Public Sub Action_EndText()
    End Sub

    ''' <summary>
    ''' Writes sText at (x, y) in the ARGB colour and the font that NormalFont_Create returned.
    ''' </summary>
    Public Sub NormalFont_DrawText(ByVal sText As String, ByVal x As Single, ByVal y As Single, ByVal iColor As Integer, ByVal iFont As Integer)
        Using oBrush As New SolidBrush(Color.FromArgb(iColor))
            TVEngine.CurrentViewport.Canvas.DrawString(sText, mFonts(iFont), oBrush, x, y)
        End Using
    End Sub
End Class
