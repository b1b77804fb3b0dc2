' Runs the map editor's main window. It starts the TV3D engine with two viewports, one on myPic
' for the map and one on myHex for the selected hex's data, and then keeps the program alive in a
' polling loop inside Load. That loop pumps Windows events and redraws both viewports at
' intervals. Event handlers mostly change shared state, such as the scroll offsets on mMap, the
' display code iDisplay and the flags bDisplayHexData and bInitializeEditData, rather than drawing
' anything. Edits pass from the terrain list, height box, feature combo and six side boxes into
' mMap through btnChange_Click. The program shuts down by clearing bLoop, after which Load
' releases the engine objects and closes the form.
Option Explicit On
Imports TV3D65
Imports System.IO
Public Class frmEditor
    ''' <summary>
    ''' These are Shared, so any code can reach the engine and its helpers through the class name
    ''' without a reference to the form.
    ''' </summary>
    Public Shared TV As TVEngine
    Public Shared TVvp1 As TVViewport
    Public Shared TVvp2 As TVViewport
    Public Shared TVG As TVGlobals
    Public Shared TVM As TVMathLibrary
    Public Shared TVScr As TV3D65.TVScreen2DImmediate
    Public Shared TVTxt As TV3D65.TVScreen2DText
    Public Shared TVScene As TV3D65.TVScene
    Public Shared TVInp As TV3D65.TVInputEngine
    Public Shared TVF As TV3D65.TVTextureFactory

    Public Shared mMap As clsMap
    Public Shared mSaveToFile As clsSaveToFile
    Public Shared sPlaces As String
    ''' <summary>
    ''' This is the current display mode, set by the toolbar handlers: 0 none, 1 location, 2 height,
    ''' and 3 to 12 for the features trails through cuts.
    ''' </summary>
    Public Shared iDisplay As Integer
    ''' <summary>
    ''' Right-click presets: a terrain of 0 or a height of -1 means right-click only selects the hex
    ''' and does not change it, as myPic_MouseClick tests.
    ''' </summary>
    Public Shared RightClickTerrain As Integer
    Public Shared RightClickHeight As Integer

    Public Shared iFont As Integer
    Public Shared iFont1 As Integer
    Public Shared iF2 As Integer
    Public Shared iF3 As Integer
    Public Shared iF4 As Integer
    Public Shared iTF1 As Integer    'texture refence
    Public Shared iTF2 As Integer    'texture refence
    Public Shared iTF3 As Integer    'texture refence
    Public Shared iTF4 As Integer    'texture refence

    ''' <summary>
    ''' This is set True whenever the selected hex or feature changes; in the code shown, MainLoop
    ''' resets it only when the loop starts.
    ''' </summary>
    Public Shared bInitializeEditData As Boolean

    Private mLoader As clsLoader

    ''' <summary>
    ''' Keeps MainLoop running. It is cleared by File Exit and by the first attempt to close the
    ''' form.
    ''' </summary>
    Private bLoop As Boolean
    ''' <summary>
    ''' mHex starts as a single element with indices (0, 0).
    ''' </summary>
    Public Shared mHex(0, 0) As Hexes
    ''' <summary>
    ''' Holds 14 flags, indices 0 to 13. btnChange_Click sets the one at cbHex.SelectedIndex + 3,
    ''' which falls in 3 to 12.
    ''' </summary>
    Public Shared bSections(13) As Boolean
    ''' <summary>
    ''' Set by handlers when the hex panel should show new data, and cleared after each hex-panel
    ''' drawing pass.
    ''' </summary>
    Private bDisplayHexData As Boolean

    Public Sub New()
        ' Under Mono the scroll bars raise ValueChanged inside InitializeComponent, and their
        ' handlers use mMap, so the map is made first.
        mMap = New clsMap
        InitializeComponent()
        ' btnChange_Click has no Handles clause, so this line is its only wiring; adding a Handles
        ' clause as well would run it twice per click.
        AddHandler btnChange.Click, AddressOf btnChange_Click
    End Sub

    ''' <summary>
    ''' The first close request while the loop runs is cancelled and only stops the loop. Load then
    ''' calls ReleaseApp and Close again, and by then bLoop is False, so that close goes through.
    ''' </summary>
    Private Sub frmEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bLoop Then
            bLoop = False
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' MainLoop does not return until bLoop is cleared, so Load holds the whole session; release
    ''' and close happen only after the loop ends.
    ''' </summary>
    Private Sub frmEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeApp()
        MainLoop()
        ReleaseApp()
        Me.Close()
    End Sub
    Private Sub InitializeApp()

        TV = New TVEngine
        TV.SetLicenseFile("Map_Editor.lic")
        TV.SetSearchDirectory("..")
        TV.SetDebugFile("debug.txt")
        ' The engine is bound to myPic before any viewport is made; the viewports created next
        ' attach to myPic and myHex.
        TV.Init3DWindowed(myPic.Handle, True)
        TV.DisplayFPS(False)
        TV.SetAngleSystem(CONST_TV_ANGLE.TV_ANGLE_DEGREE)
        TV.EnableSmoothTime(True, 10)

        TVvp1 = TV.CreateViewport(myPic.Handle, "VP1")
        TVvp2 = TV.CreateViewport(myHex.Handle, "VP2")

        TVScene = New TV3D65.TVScene
        TVG = New TV3D65.TVGlobals
        TVM = New TV3D65.TVMathLibrary
        TVScr = New TV3D65.TVScreen2DImmediate
        TVTxt = New TV3D65.TVScreen2DText
        TVInp = New TV3D65.TVInputEngine
        TVF = New TV3D65.TVTextureFactory

        mLoader = New clsLoader
        mSaveToFile = New clsSaveToFile

        'Initialize keyboard, mouse, and joystick
        TVInp.Initialize(True, True)

        'setup normal font
        iFont = TVTxt.NormalFont_Create("Font", "Arial", 12, True, False, False)
        iFont1 = TVTxt.NormalFont_Create("Font1", "Arial", 20, True, False, False)

        ' Textures are read only after the engine, the viewports and the texture factory exist.
        mLoader.ReadTextures()

        'Set 2D images/terrain texture alpha blending
        TVScr.Settings_SetAlphaBlending(True, CONST_TV_BLENDINGMODE.TV_BLEND_ALPHA)

        'Add items to combo and list box control
        ' Clear, Forest, Orchard, Field, Rough, Town, Swamp, Water, Blocking
        lbTerrain.Items.Add("Clear")
        lbTerrain.Items.Add("Forest")
        lbTerrain.Items.Add("Orchard")
        lbTerrain.Items.Add("Field")
        lbTerrain.Items.Add("Rough")
        lbTerrain.Items.Add("Town")
        lbTerrain.Items.Add("Swamp")
        lbTerrain.Items.Add("Water")
        ' Reordering these entries changes the terrain codes that btnChange_Click stores.
        lbTerrain.Items.Add("Blocking")

        ' The list order matches the iDisplay codes 3 to 12 and the iWays bit order, so cbHex
        ' index n is display code n + 3 and way bit 2^n.
        'Trails, roads, pikes, railroads, small streams, creeks, fences, stonewalls, embankments, large cuts, none
        cbHex.Items.Add("Trails")
        cbHex.Items.Add("Roads")
        cbHex.Items.Add("Pikes")
        cbHex.Items.Add("Railroads")
        cbHex.Items.Add("Streams")
        cbHex.Items.Add("Creeks")
        cbHex.Items.Add("Fences")
        cbHex.Items.Add("Stonewalls")
        cbHex.Items.Add("Embankments")
        cbHex.Items.Add("Cuts")
        ' Setting the index raises cbHex_SelectedIndexChanged, whose flags MainLoop resets on
        ' entry. It also gives btnChange_Click a selected feature from the start.
        cbHex.SelectedIndex = 0

        ' These are the "no preset" values that myPic_MouseClick checks, until the right-click
        ' dialog changes them.
        RightClickHeight = -1
        RightClickTerrain = 0

        ' Load runs before the form is first shown, and the loop never returns to let that happen,
        ' so the form is shown and activated here.
        ' Under Mono the form is mapped on screen only when it is shown again after a Hide.
        Me.Hide()
        Me.Show()
        Me.Activate()

    End Sub
    Private Sub MainLoop()
        Dim mIntCount As Integer

        bLoop = True
        bDisplayHexData = False
        bInitializeEditData = False

        ' Starting at 1000 makes the first pass draw at once. After that the counter restarts from
        ' 0, so drawing runs on every 1001st pass while DoEvents runs on every pass.
        mIntCount = 1000
        While bLoop
            ' Event handlers run inside this call, so clicks, menu items and close requests take
            ' effect between passes, and clearing bLoop ends the loop at the next test.
            System.Windows.Forms.Application.DoEvents()

            mIntCount += 1
            If mIntCount > 1000 Then
                mIntCount = 0
                ' The map viewport is cleared on every drawing pass but drawn only when a map is
                ' loaded.
                TV.SetViewport(TVvp1)

                'Clear view port parameters
                TV.Clear(False)

                'draw sceen on viewport
                If mMap.ValidMap Then mMap.DrawScreen()

                'update engine
                If TVInp.IsKeyPressed(CONST_TV_KEY.TV_KEY_SNAPSHOT) Then TV.Screenshot("scrn.jpg", CONST_TV_IMAGEFORMAT.TV_IMAGE_JPG)
                TV.RenderToScreen()

                'draw hex information
                TV.SetViewport(TVvp2)
                TV.Clear(False)
                mMap.DisplayHexInfo()
                TV.RenderToScreen()
                bDisplayHexData = False

                DisplayMemoryUseage()

            End If
        End While
        Me.Focus()

    End Sub
    ''' <summary>
    ''' Map and helper objects are dropped first, then the engine subsystems, and the engine itself
    ''' last, after everything made from it in InitializeApp.
    ''' </summary>
    Private Sub ReleaseApp()
        mMap = Nothing
        mLoader = Nothing
        mSaveToFile = Nothing

        TVF = Nothing
        TVTxt = Nothing
        TVScr = Nothing

        TVM = Nothing
        TVG = Nothing
        TVScene = Nothing
        TVInp = Nothing

        TV = Nothing

    End Sub
    Private Sub hsBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsBar.ValueChanged
        ' The bar value is offset to the map's first drawn column: for example, value 20 gives
        ' ColStart 4, and value 0 gives -16.
        mMap.ColStart = hsBar.Value - 16
    End Sub
    Private Sub lbTerrain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTerrain.SelectedIndexChanged
        Dim iIndex As Integer

        iIndex = lbTerrain.SelectedIndex     ' Clear, Forest, Orchard, Field, Rough, Town, Swamp, Water, Blocking
    End Sub
    Private Sub cbHex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHex.SelectedIndexChanged
        'Trails, roads, pikes, railroads, small streams, creeks, fences, stonewalls, embankments, large cuts, none
        bDisplayHexData = True
        bInitializeEditData = True

    End Sub

    Private Sub chkSide0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSide0.CheckedChanged
        ' Each side box refreshes lblNum with the combined code from GetNewCode, so the label
        ' always shows the current bitmask.
        lblNum.Text = GetNewCode.ToString
    End Sub

    Private Sub chkSide1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSide1.CheckedChanged
        lblNum.Text = GetNewCode.ToString
    End Sub

    Private Sub chkSide2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSide2.CheckedChanged
        lblNum.Text = GetNewCode.ToString

    End Sub

    Private Sub chkSide3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSide3.CheckedChanged
        lblNum.Text = GetNewCode.ToString
    End Sub

    Private Sub chkSide4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSide4.CheckedChanged
        lblNum.Text = GetNewCode.ToString
    End Sub

    Private Sub chkSide5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSide5.CheckedChanged
        lblNum.Text = GetNewCode.ToString
    End Sub

    Private Sub myPic_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myPic.MouseClick
        ' Both buttons select the hex under the cursor, and only when a map is loaded and FindHex
        ' succeeds.
        If e.Button = MouseButtons.Left And mMap.ValidMap Then

            If mMap.FindHex(e.X, e.Y) Then
                bDisplayHexData = True
                bInitializeEditData = True
            End If

        ElseIf e.Button = MouseButtons.Right And mMap.ValidMap Then

            If mMap.FindHex(e.X, e.Y) Then
                bDisplayHexData = True
                bInitializeEditData = True
                ' Right-click also applies the preset terrain and height; a preset left at 0 or -1
                ' leaves that value unchanged.
                If RightClickTerrain > 0 Then mMap.SelectedTerrain = RightClickTerrain
                If RightClickHeight > -1 Then mMap.SelectedHeight = RightClickHeight
            End If
        End If

    End Sub
    Private Sub vsBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsBar.ValueChanged
        ' The vertical offset works like the horizontal one with 7 instead of 16: for example,
        ' value 10 gives RowStart 3.
        mMap.RowStart = vsBar.Value - 7

    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Each box that changes raises its CheckedChanged handler, so lblNum ends at 0 when any
        ' box was checked.
        chkSide0.Checked = False
        chkSide1.Checked = False
        chkSide2.Checked = False
        chkSide3.Checked = False
        chkSide4.Checked = False
        chkSide5.Checked = False


    End Sub
    ''' <summary>
    ''' Writes the edit controls into the selected hex: the terrain and height, and the side boxes'
    ''' code into the feature that cbHex names, with hexsides copied onto the neighbours. That
    ''' layer's section is flagged so Save writes it.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim iCol As Integer, iRow As Integer, iCode As Integer
        Dim sFeature As String

        If Not mMap.ValidMap Then Return

        iCol = mMap.SelectedColumn
        iRow = mMap.SelectedRow
        ' List index 0 Clear to 8 Blocking are terrain codes 1 to 9.
        mMap.SelectedTerrain = lbTerrain.SelectedIndex + 1
        ' The height box's value is assigned straight into SelectedHeight.
        mMap.SelectedHeight = nudHeight.Value

        iCode = GetNewCode()
        sFeature = cbHex.Text
        ' Features with index 0 to 3 go into the ways layer and 4 to 7 into the side-1 layer, with
        ' the code mirrored onto neighbours. Anything else, which is index 8 Embankments or 9
        ' Cuts, goes into the side-2 layer.
        Select Case cbHex.SelectedIndex
            Case 0 To 3
                mMap.SelectedWays(sFeature, iCol, iRow) = iCode
            Case 4 To 7
                mMap.SelectedSide1(sFeature, iCol, iRow) = iCode
                mMap.SetAdjHexsides(sFeature, iCol, iRow, iCode)
            Case Else
                mMap.SelectedSide2(sFeature, iCol, iRow) = iCode
        End Select
        ' For example, Creeks at index 5 flags section 8.
        bSections(cbHex.SelectedIndex + 3) = True

        bDisplayHexData = True
        bInitializeEditData = True
    End Sub
    Private Sub tbbLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbLocation.Click
        ' Each toolbar handler clears every display button and then checks its own, so at most one
        ' stays checked; None leaves all of them clear.
        iDisplay = 1     'Location
        ClearDisplayButtons()
        tbbLocation.Checked = True
    End Sub
    Private Sub tbbHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbHeight.Click
        iDisplay = 2     'height
        ClearDisplayButtons()
        tbbHeight.Checked = True
    End Sub
    Private Sub tbbTrails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbTrails.Click
        iDisplay = 3     'trails
        ClearDisplayButtons()
        tbbTrails.Checked = True
    End Sub
    Private Sub tbbRoads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbRoads.Click
        iDisplay = 4     'roads
        ClearDisplayButtons()
        tbbRoads.Checked = True
    End Sub
    Private Sub tbbPikes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbPikes.Click
        iDisplay = 5     'pikes
        ClearDisplayButtons()
        tbbPikes.Checked = True
    End Sub
    Private Sub tbbRailroads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbRailroads.Click
        iDisplay = 6     'railroads
        ClearDisplayButtons()
        tbbRailroads.Checked = True
    End Sub
    Private Sub tbbStreams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbStreams.Click
        iDisplay = 7     'streams
        ClearDisplayButtons()
        tbbStreams.Checked = True
    End Sub
    Private Sub tbbCreeks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbCreeks.Click
        iDisplay = 8     'creeks
        ClearDisplayButtons()
        tbbCreeks.Checked = True
    End Sub
    Private Sub tbbFences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbFences.Click
        iDisplay = 9     'fences
        ClearDisplayButtons()
        tbbFences.Checked = True
    End Sub
    Private Sub tbbStonewalls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbStonewalls.Click
        iDisplay = 10     'stonewalls
        ClearDisplayButtons()
        tbbStonewalls.Checked = True
    End Sub
    Private Sub tbbEmbankments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbEmbankments.Click
        iDisplay = 11     'embankmetns
        ClearDisplayButtons()
        tbbEmbankments.Checked = True
    End Sub
    Private Sub tbbCuts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbCuts.Click
        iDisplay = 12     'cuts
        ClearDisplayButtons()
        tbbCuts.Checked = True
    End Sub
    Private Sub tbbNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbNone.Click
        iDisplay = 0     'none
        ClearDisplayButtons()
    End Sub

    Private Sub tbbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbNew.Click
        ' The scroll bars are reset only when a map was created. Setting Value raises the
        ' ValueChanged handlers, which move the view back to the start.
        If Not CreateNewMap() Then Return
        hsBar.Maximum = mMap.Cols
        hsBar.Value = hsBar.Minimum
        vsBar.Maximum = mMap.Rows
        vsBar.Value = vsBar.Minimum

    End Sub
    Private Sub tbbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbOpen.Click
        ' Only the scroll-bar maxima are updated here; the current scroll positions are kept.
        mLoader.LoadMapFile()
        hsBar.Maximum = mMap.Cols
        vsBar.Maximum = mMap.Rows
        DisplayMapStatus()
    End Sub
    Private Sub tbbGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbGoTo.Click
        Try
            GoToLocation()

        Catch ex As Exception
            MsgBox("Go To Command Failed: " & ex.Message, MsgBoxStyle.Exclamation, "Map Editor")

        End Try

    End Sub
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        mLoader.LoadMapFile()
        hsBar.Maximum = mMap.Cols
        vsBar.Maximum = mMap.Rows
        DisplayMapStatus()
    End Sub
    Private Sub mnuFileSaveToHPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveToHPS.Click
        Dim oFile As SaveFileDialog
        Dim iSlash As Integer
        Dim sPath As String
        Dim sFilename As String

        oFile = New SaveFileDialog
        sPath = ""

        Try
            ' The dialog opens on the map's current file name.
            oFile.InitialDirectory = "..\Projects"
            oFile.Filter = "All Files (*.*)|*.*|Map Files (*.map)|*.map"
            oFile.FilterIndex = 2
            oFile.FileName = mMap.FileName
            oFile.RestoreDirectory = True

            If oFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not oFile.FileName = "" Then
                    sPath = oFile.FileName
                    ' The text after the last backslash becomes the map's file name: for
                    ' "C:\maps\a.map", iSlash is 7 and the name is "a.map". Without a backslash,
                    ' InStrRev returns 0 and the whole path is kept.
                    iSlash = InStrRev(sPath, "\")
                    sFilename = Mid(sPath, iSlash + 1)
                    mMap.FileName = sFilename
                Else
                    MsgBox("File Save Failed", MsgBoxStyle.Critical)
                    Return
                End If
            Else
                Return
            End If

            ' The writer receives the full chosen path, while mMap keeps only the bare name.
            ' Cancelling the dialog returns before anything is written.
            mSaveToFile.HPS_Corinth_Format(sPath)

        Catch ex As Exception
            MsgBox("Error in LoadMapFile: " & ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        System.Windows.Forms.Help.ShowHelp(Me, hp1.HelpNamespace)
    End Sub
    ''' <summary>
    ''' Under Mono only ShowHelp with the file alone opens the help viewer; the index and search
    ''' navigators do nothing there, so Index and Search open the file, whose viewer has both.
    ''' </summary>
    Private Sub mnuHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpIndex.Click
        System.Windows.Forms.Help.ShowHelp(Me, hp1.HelpNamespace)
    End Sub
    Private Sub mnuHelpSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSearch.Click
        System.Windows.Forms.Help.ShowHelp(Me, hp1.HelpNamespace)
    End Sub
    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        If Not CreateNewMap() Then Return
        hsBar.Maximum = mMap.Cols
        hsBar.Value = hsBar.Minimum
        vsBar.Maximum = mMap.Rows
        vsBar.Value = vsBar.Minimum
    End Sub
    Private Sub mnuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click

        If mMap.ValidMap Then

            ' Declining returns before the status bar refresh, so the map and status stay as they
            ' were.
            If MsgBox("There is an existing Map which will be closed, do you want to continue?", MsgBoxStyle.YesNo, "Map Editor") = MsgBoxResult.No Then Return
            mMap.Clear()
            mMap.ValidMap = False
        End If

        ' This also runs when no map is loaded, so the status bar always shows the current state.
        DisplayMapStatus()
    End Sub
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        bLoop = False
    End Sub
    Private Sub mnuToolsResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsResize.Click
        Dim dNewMap As dfrmResize
        Try
            If Not mMap.ValidMap Then
                MsgBox("There must be a valid map loaded to use this function!", MsgBoxStyle.OkOnly, "Map Editor")
                Return
            End If

            dNewMap = New dfrmResize
            dNewMap.ShowDialog()

            ' The scroll-bar maxima and status are refreshed from mMap after the dialog closes,
            ' whatever was chosen in it.
            hsBar.Maximum = mMap.Cols
            vsBar.Maximum = mMap.Rows
            DisplayMapStatus()
            dNewMap.Dispose()
            dNewMap = Nothing

        Catch ex As Exception
            MsgBox("Resize Command Failed: " & ex.Message, MsgBoxStyle.Exclamation, "Map Editor")

        End Try

    End Sub
    Private Sub mnuToolsProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsProperties.Click
        Dim sMess As String

        ' The summary is built from mMap's properties, one group per line joined with vbCrLf.
        sMess = "File Name: " & mMap.FileName & vbCrLf
        sMess &= "Version: " & mMap.FileVersion.ToString & vbCrLf
        sMess &= "Columns: " & mMap.Cols.ToString & "  Rows: " & mMap.Rows.ToString & vbCrLf
        sMess &= "Base Ht: " & mMap.BaseHeight.ToString & "  Level: " & mMap.LevelHeight.ToString & "  North: " & mMap.Orientation.ToString & vbCrLf
        sMess &= "Chk Sum: " & mMap.CheckSum.ToString

        MsgBox(sMess, MsgBoxStyle.Information, "Map File Properties")

    End Sub

    Private Sub mnuToolsGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsGoTo.Click
        GoToLocation()

    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        Try
            ' This uses the Visual Basic default instance of the form, unlike Resize and New Map,
            ' which create a new dialog object each time.
            frmAbout.ShowDialog()
        Catch ex As Exception
            MsgBox("About Command Failed: " & ex.Message, MsgBoxStyle.Exclamation, "Map Editor")
        End Try


    End Sub

    Private Sub mnuToolsRightClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsRightClick.Click

        Try
            dfrmRightKey.ShowDialog()
        Catch ex As Exception
            MsgBox("Dialog for Right Click Failed: " & ex.Message, MsgBoxStyle.Exclamation, "Map Editor")
        End Try


    End Sub

    ''' <summary>
    ''' Returns True whenever the prompt is not declined, including when no map existed, whatever
    ''' the New Map dialog's result.
    ''' </summary>
    Private Function CreateNewMap() As Boolean
        Dim dNewMap As dfrmNewMap

        ' Declining the prompt leaves the current map and the scroll bars untouched, and returns
        ' False so the callers keep the view where it is.
        If mMap.ValidMap Then
            If MsgBox("There is an existing Map which will be cleared, do you want to continue?", MsgBoxStyle.YesNo, "Map Editor") = MsgBoxResult.No Then Return False
            mMap.Clear()
        End If

        dNewMap = New dfrmNewMap
        dNewMap.ShowDialog()

        hsBar.Maximum = mMap.Cols
        vsBar.Maximum = mMap.Rows
        dNewMap.Dispose()
        dNewMap = Nothing
        DisplayMapStatus()
        Return True
    End Function
    Private Sub DisplayMapStatus()

        Try
            If mMap.ValidMap Then
                statusBarMap.Text = "Map: " & mMap.Cols.ToString & "," & mMap.Rows.ToString
            Else
                statusBarMap.Text = "Invalid Map"
            End If

        Catch ex As Exception
            statusBarMess.Text = "Map Status Display Error"

        End Try


    End Sub
    Private Sub DisplayMemoryUseage()
        Dim lngMem As Integer
        Dim sUsed As String
        Dim sMem As String

        ' Both sizes are divided by 1,000,000 and shown with two decimals: a working set of
        ' 52,340,000 bytes and 8,000,000 bytes of textures give "52.34 MB (8.00 MB)".
        lngMem = My.Application.Info.WorkingSet
        sMem = Format(CSng(lngMem) / 1000000, "###0.00") & " MB"
        lngMem = TVF.GetUsedTextureMemory()
        sUsed = Format(CSng(lngMem) / 1000000, "###0.00")
        sMem &= " (" & sUsed & " MB)"

        statusBarMemory.Text = sMem

    End Sub

    ''' <summary>
    ''' Each checked side adds its bit, side n adding 2^n, so the code runs from 0 to 63. For
    ''' example, sides 0 and 2 checked give 1 + 4 = 5.
    ''' </summary>
    Private Function GetNewCode() As Integer
        Dim icode As Integer

        icode = 0
        If chkSide0.Checked Then icode = 1
        If chkSide1.Checked Then icode += 2
        If chkSide2.Checked Then icode += 4
        If chkSide3.Checked Then icode += 8
        If chkSide4.Checked Then icode += 16
        If chkSide5.Checked Then icode += 32

        GetNewCode = icode
    End Function

    ''' <summary>
    ''' tbbNone is not in this list; its handler never checks it.
    ''' </summary>
    Private Sub ClearDisplayButtons()
        tbbLocation.Checked = False     'Location
        tbbHeight.Checked = False     'height
        tbbTrails.Checked = False     'trails
        tbbRoads.Checked = False     'roads
        tbbPikes.Checked = False     'pikes
        tbbRailroads.Checked = False     'railroads
        tbbStreams.Checked = False     'streams
        tbbCreeks.Checked = False     'creeks
        tbbFences.Checked = False     'fences
        tbbStonewalls.Checked = False     'stonewalls
        tbbEmbankments.Checked = False     'embankmetns
        tbbCuts.Checked = False     'cuts

    End Sub
    ''' <summary>
    ''' Does nothing without a loaded map. Errors are reported here, so callers need no handling of
    ''' their own.
    ''' </summary>
    Private Sub GoToLocation()

        Try
            Dim dGoTo As dfrmGoTo

            If Not mMap.ValidMap Then Return
            dGoTo = New dfrmGoTo
            dGoTo.ShowDialog()
            dGoTo.Dispose()

        Catch ex As Exception
            MsgBox("Go To Command Failed: " & ex.Message, MsgBoxStyle.Exclamation, "Map Editor")

        End Try

    End Sub
 
    ''' <summary>
    ''' This is one record per hex, the element type of mHex. iWays holds bit flags in the same
    ''' order as the cbHex feature list.
    ''' </summary>
    Public Structure Hexes
        Dim iTerrain As Integer      'clear/normal=0, forest=1, orchard=2, field=3, rough=4, small town=5, swampy=6, water=7, blocking=8, unknown = 9, reserved = 10-15
        Dim iWays As Integer         'Trails=1,roads=2,pikes=4,railroad=8,smstream=16,creek=32,fences=64,stonewall=128,embankment=256,lgcut=512
        Dim iSide1 As Integer        'trees=1,swamp=2,water=4,density of hill 1=8, density of hill 2=16, ridge = 32,building=64,blocking=128,reserve=256, reserve=512
        Dim iSide2 As Integer        'low blocking terrain encoded for loading, not used in map file
    End Structure

End Class
