Namespace My

    ''' <summary>
    ''' The application framework starts the program with the default instance of frmEditor as its
    ''' main form; clsLoader, clsMap and dfrmGoTo reach that window as frmEditor.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MAP_Editor.frmEditor
        End Sub

        ''' <summary>
        ''' Info.WorkingSet reads 0 under Mono, so Info hands out an AssemblyInfo whose WorkingSet
        ''' is the working set of this process.
        ''' </summary>
        Public Shadows ReadOnly Property Info() As ProcessAssemblyInfo
            Get
                Return New ProcessAssemblyInfo(GetType(MyApplication).Assembly)
            End Get
        End Property

    End Class

    Friend Class ProcessAssemblyInfo
        Inherits Global.Microsoft.VisualBasic.ApplicationServices.AssemblyInfo

        Public Sub New(ByVal currentAssembly As Global.System.Reflection.Assembly)
            MyBase.New(currentAssembly)
        End Sub

        Public Shadows ReadOnly Property WorkingSet() As Long
            Get
                Return Global.System.Diagnostics.Process.GetCurrentProcess().WorkingSet64
            End Get
        End Property

    End Class

End Namespace
