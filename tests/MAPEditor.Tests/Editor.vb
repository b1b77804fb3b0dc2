Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' Starts the editor as the program does and drives it as a user would. Each step runs on a tick
''' of a timer inside the editor's render loop, so frames are drawn between steps. The dialogs and
''' message boxes that a step opens are answered, in the order they come, by the answers armed
''' before it.
''' </summary>
Module Editor
    Public Messages As New List(Of String)
    Private mAnswers As New Queue(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    Private mFailure As Exception

    ''' <summary>
    ''' The main window: the default instance of frmEditor, which the program shows.
    ''' </summary>
    Public ReadOnly Property Main() As frmEditor
        Get
            Return MAP_Editor.My.MyProject.Forms.frmEditor
        End Get
    End Property

    ''' <summary>
    ''' Starts the program through its entry point, runs the steps one tick apart once the main
    ''' window is up, then leaves through File > Exit. Returns when the program's entry point does.
    ''' </summary>
    Public Sub Run(ByVal ParamArray steps() As Action)
        Dim iStep As Integer = 0
        Dim oSteps As New Timer With {.Interval = 100}
        Dim oAnswers As New Timer With {.Interval = 50}
        Dim oWatchdog As New Timer With {.Interval = 30000}

        Messages.Clear()
        mAnswers.Clear()
        mFailure = Nothing
        AddHandler oSteps.Tick, Sub()
                                    oSteps.Stop()
                                    If iStep < steps.Length Then Attempt(steps(iStep))
                                    iStep += 1
                                    If iStep > steps.Length Or mFailure IsNot Nothing Then
                                        oWatchdog.Stop()
                                        Main.mnuFileExit.PerformClick()
                                    Else
                                        oSteps.Start()
                                    End If
                                End Sub
        AddHandler oAnswers.Tick, AddressOf AnswerNext
        ' The watchdog keeps ticking, so a dialog that a later line of the step opens is closed too.
        AddHandler oWatchdog.Tick, Sub()
                                       If mFailure Is Nothing Then mFailure = New TimeoutException("The editor did not finish the steps.")
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f IsNot Main Then f.Close()
                                       Next
                                       Main.mnuFileExit.PerformClick()
                                   End Sub
        oSteps.Start()
        oAnswers.Start()
        oWatchdog.Start()
        GetType(frmEditor).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        oSteps.Dispose()
        oAnswers.Dispose()
        oWatchdog.Dispose()
        If mFailure IsNot Nothing Then ExceptionDispatchInfo.Capture(mFailure).Throw()
    End Sub

    ''' <summary>
    ''' Arms an answer for the next form of type T: act fills it in and presses its buttons.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        mAnswers.Enqueue(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))( _
            Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T))))
    End Sub

    ''' <summary>
    ''' Arms an answer for the next message box: its text goes into Messages and the button named
    ''' is pressed.
    ''' </summary>
    Public Sub AnswerMessage(ByVal sButton As String)
        mAnswers.Enqueue(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))( _
            Function(f) f.GetType().Name = "MessageBoxForm", _
            Sub(f)
                Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Press(f, sButton)
            End Sub))
    End Sub

    ''' <summary>
    ''' Arms an answer for the next file dialog: the file name is typed in and the button named is
    ''' pressed.
    ''' </summary>
    Public Sub AnswerFile(ByVal sFile As String, ByVal sButton As String)
        mAnswers.Enqueue(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))( _
            Function(f) f.GetType().Name = "DialogForm", _
            Sub(f)
                f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = sFile
                Press(f, sButton)
            End Sub))
    End Sub

    ''' <summary>
    ''' File > New with good entries: iCols by iRows, base height 100, level height 10, north 0
    ''' and Clear as the default terrain.
    ''' </summary>
    Public Sub NewMap(ByVal iCols As Integer, ByVal iRows As Integer)
        Answer(Of dfrmNewMap)(Sub(d)
                                  d.txtColumns.Text = iCols.ToString()
                                  d.txtRows.Text = iRows.ToString()
                                  d.txtBaseHeight.Text = "100"
                                  d.txtLevelHeight.Text = "10"
                                  d.rbClear.Checked = True
                                  d.OK_Button.PerformClick()
                              End Sub)
        Main.mnuFileNew.PerformClick()
    End Sub

    ''' <summary>
    ''' A path for sName in a new folder of its own.
    ''' </summary>
    Public Function TempFile(ByVal sName As String) As String
        Dim sDir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(sDir)
        Return IO.Path.Combine(sDir, sName)
    End Function

    ''' <summary>
    ''' A left or right click at (x, y) in the map view.
    ''' </summary>
    Public Sub ClickMap(ByVal x As Integer, ByVal y As Integer, Optional ByVal eButton As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke( _
            Main.myPic, New Object() {New MouseEventArgs(eButton, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' A click on the centre of map hex (iCol, iRow), which must lie in the view.
    ''' </summary>
    Public Sub ClickHex(ByVal iCol As Integer, ByVal iRow As Integer, Optional ByVal eButton As MouseButtons = MouseButtons.Left)
        Dim iC As Integer = iCol - frmEditor.mMap.ColStart
        ClickMap(CInt(24.5 * iC + 18), (iRow - frmEditor.mMap.RowStart) * 30 + If(iC Mod 2 = 0, 15, 0) + 15, eButton)
    End Sub

    ''' <summary>
    ''' The picture last drawn in a view (frmEditor.TVvp1, the map, or TVvp2, the selected hex).
    ''' </summary>
    Public Function Picture(ByVal oView As TV3D65.TVViewport) As Bitmap
        Dim sFile As String = IO.Path.GetTempFileName()
        frmEditor.TV.SetViewport(oView)
        frmEditor.TV.Screenshot(sFile, TV3D65.CONST_TV_IMAGEFORMAT.TV_IMAGE_BMP)
        Using oFile As New Bitmap(sFile)
            Return New Bitmap(oFile)
        End Using
    End Function

    Private Sub Press(ByVal f As Form, ByVal sText As String)
        f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = sText).PerformClick()
    End Sub

    Private Sub AnswerNext(ByVal sender As Object, ByVal e As EventArgs)
        If mAnswers.Count = 0 Then Exit Sub
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso mAnswers.Peek().Item1(f) Then
                Attempt(Sub() mAnswers.Dequeue().Item2.Invoke(f))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The first failure is kept and ends the run; a dialog left open by it is closed.
    ''' </summary>
    Private Sub Attempt(ByVal act As Action)
        Try
            act()
        Catch ex As Exception
            If mFailure Is Nothing Then mFailure = ex
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f IsNot Main Then f.Close()
            Next
        End Try
    End Sub
End Module
