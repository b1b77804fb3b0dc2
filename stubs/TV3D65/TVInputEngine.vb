' Stand-in for the TV3D65 engine, which can't be had here: the keyboard state is read from the key
' messages of the program's own windows.
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Enum CONST_TV_KEY
    TV_KEY_SNAPSHOT = Keys.PrintScreen
End Enum

Public Class TVInputEngine
    Implements IMessageFilter

    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_KEYUP As Integer = &H101
    Private Const WM_SYSKEYDOWN As Integer = &H104
    Private Const WM_SYSKEYUP As Integer = &H105
    Private mKeysDown As New HashSet(Of Integer)

    ''' <summary>
    ''' Starts watching the key messages of this thread's windows.
    ''' </summary>
    Public Function Initialize(Optional ByVal bKeyboard As Boolean = True, Optional ByVal bMouse As Boolean = True) As Boolean
        If bKeyboard Then Application.AddMessageFilter(Me)
        Return True
    End Function

    ''' <summary>
    ''' True while the key is held down in one of the program's windows.
    ''' </summary>
    Public Function IsKeyPressed(ByVal eKey As CONST_TV_KEY) As Boolean
        Return mKeysDown.Contains(eKey)
    End Function

    Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Select Case m.Msg
            Case WM_KEYDOWN, WM_SYSKEYDOWN
                mKeysDown.Add(m.WParam.ToInt32())
            Case WM_KEYUP, WM_SYSKEYUP
                mKeysDown.Remove(m.WParam.ToInt32())
        End Select
        Return False
    End Function
End Class
