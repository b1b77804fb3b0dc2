' Stand-in for the TV3D65 engine, which can't be had here. It draws the editor's 2D calls into a
' bitmap for each viewport with System.Drawing and shows it in the viewport's control.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Public Enum CONST_TV_ANGLE
    TV_ANGLE_RADIAN = 0
    TV_ANGLE_DEGREE = 1
End Enum

Public Enum CONST_TV_IMAGEFORMAT
    TV_IMAGE_BMP = 0
    TV_IMAGE_JPG = 1
    TV_IMAGE_PNG = 2
End Enum

''' <summary>
''' Engine set-up, the viewports and the frame: Clear, RenderToScreen and Screenshot work on the
''' viewport that SetViewport made current.
''' </summary>
Public Class TVEngine
    Friend Shared CurrentViewport As TVViewport
    Friend Shared DebugFile As String
    Private mLicenseFile As String
    Private mSearchDirectory As String

    ''' <summary>
    ''' Only records the name; no licence is checked here.
    ''' </summary>
    Public Sub SetLicenseFile(ByVal sFile As String)
        mLicenseFile = sFile
    End Sub

    Public Sub SetSearchDirectory(ByVal sPath As String)
        mSearchDirectory = sPath
    End Sub

    ''' <summary>
    ''' Textures that cannot be loaded are listed in this file.
    ''' </summary>
    Public Sub SetDebugFile(ByVal sFile As String)
        DebugFile = sFile
    End Sub

    ''' <summary>
    ''' The window's control becomes the current viewport until one is created and set.
    ''' </summary>
    Public Function Init3DWindowed(ByVal hWnd As IntPtr, Optional ByVal bVSync As Boolean = True) As Boolean
        CurrentViewport = New TVViewport(hWnd)
        Return True
    End Function

    ''' <summary>
    ''' Frame rate, angle units and smoothed timing concern the 3D scene, which the 2D drawing
    ''' here does not use.
    ''' </summary>
    Public Sub DisplayFPS(ByVal bDisplay As Boolean)
    End Sub

    Public Sub SetAngleSystem(ByVal eAngle As CONST_TV_ANGLE)
    End Sub

    Public Sub EnableSmoothTime(ByVal bEnable As Boolean, Optional ByVal fSmoothing As Single = 10)
    End Sub

    Public Function CreateViewport(ByVal hWnd As IntPtr, Optional ByVal sName As String = "") As TVViewport
        Return New TVViewport(hWnd)
    End Function

    Public Sub SetViewport(ByVal oViewport As TVViewport)
        CurrentViewport = oViewport
    End Sub

    ''' <summary>
    ''' Clears the current viewport's back buffer to black; with bOnlyZBuffer there is no colour
    ''' to clear.
    ''' </summary>
    Public Sub Clear(Optional ByVal bOnlyZBuffer As Boolean = False)
        If Not bOnlyZBuffer Then CurrentViewport.Canvas.Clear(Color.Black)
    End Sub

    Public Sub RenderToScreen()
        CurrentViewport.Present()
    End Sub

    ''' <summary>
    ''' Writes the current viewport's back buffer to sFile in the format asked.
    ''' </summary>
    Public Function Screenshot(ByVal sFile As String, Optional ByVal eFormat As CONST_TV_IMAGEFORMAT = CONST_TV_IMAGEFORMAT.TV_IMAGE_BMP) As Boolean
        Dim oFormat As ImageFormat = ImageFormat.Bmp
        If eFormat = CONST_TV_IMAGEFORMAT.TV_IMAGE_JPG Then oFormat = ImageFormat.Jpeg
        If eFormat = CONST_TV_IMAGEFORMAT.TV_IMAGE_PNG Then oFormat = ImageFormat.Png
        CurrentViewport.Buffer.Save(sFile, oFormat)
        Return True
    End Function
End Class

''' <summary>
''' A back buffer the size of the control it is bound to.
''' </summary>
Public Class TVViewport
    Friend Buffer As Bitmap
    Friend Canvas As Graphics
    Private mControl As Control

    Friend Sub New(ByVal hWnd As IntPtr)
        mControl = Control.FromHandle(hWnd)
        Buffer = New Bitmap(Math.Max(1, mControl.ClientSize.Width), Math.Max(1, mControl.ClientSize.Height))
        Canvas = Graphics.FromImage(Buffer)
    End Sub

    Friend Sub Present()
        Using g As Graphics = mControl.CreateGraphics()
            g.DrawImageUnscaled(Buffer, 0, 0)
        End Using
    End Sub
End Class

''' <summary>
''' The 3D scene; the editor only creates it.
''' </summary>
Public Class TVScene
End Class

Public Structure TV_3DVECTOR
    Public x As Single
    Public y As Single
    Public z As Single
End Structure

Public Class TVMathLibrary
    Public Function VSubtract(ByVal v1 As TV_3DVECTOR, ByVal v2 As TV_3DVECTOR) As TV_3DVECTOR
        Dim v As TV_3DVECTOR
        v.x = v1.x - v2.x
        v.y = v1.y - v2.y
        v.z = v1.z - v2.z
        Return v
    End Function

    Public Function VLength(ByVal v As TV_3DVECTOR) As Single
        Return CSng(Math.Sqrt(v.x * v.x + v.y * v.y + v.z * v.z))
    End Function
End Class

Public Class TVGlobals
    ''' <summary>
    ''' The index of the texture loaded under sName, or -1 when there is none.
    ''' </summary>
    Public Function GetTex(ByVal sName As String) As Integer
        If TVTextureFactory.Names.ContainsKey(sName) Then Return TVTextureFactory.Names(sName)
        Return -1
    End Function

    ''' <summary>
    ''' Packs colour parts from 0 to 1 into an ARGB integer, so white is -1.
    ''' </summary>
    Public Function RGBA(ByVal r As Single, ByVal g As Single, ByVal b As Single, ByVal a As Single) As Integer
        Return Color.FromArgb(CInt(a * 255), CInt(r * 255), CInt(g * 255), CInt(b * 255)).ToArgb()
    End Function
End Class
