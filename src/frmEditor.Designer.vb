<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditor))
        Me.myPic = New System.Windows.Forms.PictureBox()
        Me.mnuBar = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveToHPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsResize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsGoTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsRightClick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolBar = New System.Windows.Forms.ToolStrip()
        Me.tbbNew = New System.Windows.Forms.ToolStripButton()
        Me.tbbOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbbGoTo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbbLocation = New System.Windows.Forms.ToolStripButton()
        Me.tbbHeight = New System.Windows.Forms.ToolStripButton()
        Me.tbbTrails = New System.Windows.Forms.ToolStripButton()
        Me.tbbRoads = New System.Windows.Forms.ToolStripButton()
        Me.tbbPikes = New System.Windows.Forms.ToolStripButton()
        Me.tbbRailroads = New System.Windows.Forms.ToolStripButton()
        Me.tbbStreams = New System.Windows.Forms.ToolStripButton()
        Me.tbbCreeks = New System.Windows.Forms.ToolStripButton()
        Me.tbbFences = New System.Windows.Forms.ToolStripButton()
        Me.tbbStonewalls = New System.Windows.Forms.ToolStripButton()
        Me.tbbEmbankments = New System.Windows.Forms.ToolStripButton()
        Me.tbbCuts = New System.Windows.Forms.ToolStripButton()
        Me.tbbNone = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.statusBar = New System.Windows.Forms.StatusStrip()
        Me.statusBarMap = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusBarMemory = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusBarMess = New System.Windows.Forms.ToolStripStatusLabel()
        Me.panelLeft = New System.Windows.Forms.Panel()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.cbHex = New System.Windows.Forms.ComboBox()
        Me.lblNum = New System.Windows.Forms.Label()
        Me.chkSide5 = New System.Windows.Forms.CheckBox()
        Me.chkSide4 = New System.Windows.Forms.CheckBox()
        Me.chkSide3 = New System.Windows.Forms.CheckBox()
        Me.chkSide2 = New System.Windows.Forms.CheckBox()
        Me.chkSide1 = New System.Windows.Forms.CheckBox()
        Me.chkSide0 = New System.Windows.Forms.CheckBox()
        Me.picHex = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbTerrain = New System.Windows.Forms.ListBox()
        Me.lblHexInfo = New System.Windows.Forms.Label()
        Me.myHex = New System.Windows.Forms.PictureBox()
        Me.hsBar = New System.Windows.Forms.HScrollBar()
        Me.vsBar = New System.Windows.Forms.VScrollBar()
        Me.hp1 = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.myPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuBar.SuspendLayout()
        Me.toolBar.SuspendLayout()
        Me.statusBar.SuspendLayout()
        Me.panelLeft.SuspendLayout()
        CType(Me.picHex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myHex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'myPic
        '
        Me.myPic.BackColor = System.Drawing.Color.Gray
        Me.myPic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.myPic.Location = New System.Drawing.Point(151, 50)
        Me.myPic.Name = "myPic"
        Me.myPic.Size = New System.Drawing.Size(828, 510)
        Me.myPic.TabIndex = 0
        Me.myPic.TabStop = False
        '
        'mnuBar
        '
        Me.mnuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.ToolsToolStripMenuItem, Me.mnuHelp})
        Me.mnuBar.Location = New System.Drawing.Point(0, 0)
        Me.mnuBar.Name = "mnuBar"
        Me.mnuBar.Size = New System.Drawing.Size(1001, 24)
        Me.mnuBar.TabIndex = 1
        Me.mnuBar.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileClose, Me.mnuFileSaveToHPS, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Size = New System.Drawing.Size(111, 22)
        Me.mnuFileNew.Text = "&New"
        Me.mnuFileNew.ToolTipText = "Creates a new map file (will ask for default parameters)."
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(111, 22)
        Me.mnuFileOpen.Text = "&Open"
        Me.mnuFileOpen.ToolTipText = "Will open a dialog screen to select an existing map file."
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(111, 22)
        Me.mnuFileClose.Text = "&Close"
        Me.mnuFileClose.ToolTipText = "Closes current map file without saving."
        '
        'mnuFileSaveToHPS
        '
        Me.mnuFileSaveToHPS.Name = "mnuFileSaveToHPS"
        Me.mnuFileSaveToHPS.Size = New System.Drawing.Size(111, 22)
        Me.mnuFileSaveToHPS.Text = "&Save"
        Me.mnuFileSaveToHPS.ToolTipText = "Opens a dialog screen for saving the current map file to a working folder."
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(111, 22)
        Me.mnuFileExit.Text = "E&xit"
        Me.mnuFileExit.ToolTipText = "Exits applicaton without save."
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsResize, Me.mnuToolsProperties, Me.mnuToolsGoTo, Me.mnuToolsRightClick})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'mnuToolsResize
        '
        Me.mnuToolsResize.Name = "mnuToolsResize"
        Me.mnuToolsResize.Size = New System.Drawing.Size(146, 22)
        Me.mnuToolsResize.Text = "&Resize"
        Me.mnuToolsResize.ToolTipText = "Opens a dialog screen for entering parameters to resize the currently edited map" & _
            "."
        '
        'mnuToolsProperties
        '
        Me.mnuToolsProperties.Name = "mnuToolsProperties"
        Me.mnuToolsProperties.Size = New System.Drawing.Size(146, 22)
        Me.mnuToolsProperties.Text = "Properties"
        Me.mnuToolsProperties.ToolTipText = "Displays the base properties of the current map file."
        '
        'mnuToolsGoTo
        '
        Me.mnuToolsGoTo.Name = "mnuToolsGoTo"
        Me.mnuToolsGoTo.Size = New System.Drawing.Size(146, 22)
        Me.mnuToolsGoTo.Text = "Go To ..."
        Me.mnuToolsGoTo.ToolTipText = "Allows you to jump to a particular hex based on column and row numbers."
        '
        'mnuToolsRightClick
        '
        Me.mnuToolsRightClick.Name = "mnuToolsRightClick"
        Me.mnuToolsRightClick.Size = New System.Drawing.Size(146, 22)
        Me.mnuToolsRightClick.Text = "Right Click..."
        Me.mnuToolsRightClick.ToolTipText = "Opens a dialog for selecting the Terrain type and height for right click editing" & _
            "."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me.AboutToolStripMenuItem})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(152, 22)
        Me.mnuHelpContents.Text = "&Contents..."
        Me.mnuHelpContents.ToolTipText = "Opens the Help system on content."
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Size = New System.Drawing.Size(152, 22)
        Me.mnuHelpIndex.Text = "&Index..."
        Me.mnuHelpIndex.ToolTipText = "Opens help system on Index."
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Size = New System.Drawing.Size(152, 22)
        Me.mnuHelpSearch.Text = "&Search..."
        Me.mnuHelpSearch.ToolTipText = "Opens the help system on the Search tab."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        Me.AboutToolStripMenuItem.ToolTipText = "About this application."
        '
        'toolBar
        '
        Me.toolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbbNew, Me.tbbOpen, Me.ToolStripSeparator3, Me.tbbGoTo, Me.ToolStripSeparator1, Me.tbbLocation, Me.tbbHeight, Me.tbbTrails, Me.tbbRoads, Me.tbbPikes, Me.tbbRailroads, Me.tbbStreams, Me.tbbCreeks, Me.tbbFences, Me.tbbStonewalls, Me.tbbEmbankments, Me.tbbCuts, Me.tbbNone, Me.ToolStripSeparator2})
        Me.toolBar.Location = New System.Drawing.Point(0, 24)
        Me.toolBar.Name = "toolBar"
        Me.toolBar.Size = New System.Drawing.Size(1001, 25)
        Me.toolBar.TabIndex = 2
        Me.toolBar.Text = "ToolStrip1"
        '
        'tbbNew
        '
        Me.tbbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbNew.Image = CType(resources.GetObject("tbbNew.Image"), System.Drawing.Image)
        Me.tbbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbNew.Name = "tbbNew"
        Me.tbbNew.Size = New System.Drawing.Size(32, 22)
        Me.tbbNew.Text = "New"
        Me.tbbNew.ToolTipText = "Creates New Map"
        '
        'tbbOpen
        '
        Me.tbbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbOpen.Image = CType(resources.GetObject("tbbOpen.Image"), System.Drawing.Image)
        Me.tbbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbOpen.Name = "tbbOpen"
        Me.tbbOpen.Size = New System.Drawing.Size(37, 22)
        Me.tbbOpen.Text = "Open"
        Me.tbbOpen.ToolTipText = "Open existing file."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tbbGoTo
        '
        Me.tbbGoTo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbGoTo.Image = CType(resources.GetObject("tbbGoTo.Image"), System.Drawing.Image)
        Me.tbbGoTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbGoTo.Name = "tbbGoTo"
        Me.tbbGoTo.Size = New System.Drawing.Size(39, 22)
        Me.tbbGoTo.Text = "Go To"
        Me.tbbGoTo.ToolTipText = "Go To Hex Position..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbbLocation
        '
        Me.tbbLocation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbLocation.Image = CType(resources.GetObject("tbbLocation.Image"), System.Drawing.Image)
        Me.tbbLocation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbLocation.Name = "tbbLocation"
        Me.tbbLocation.Size = New System.Drawing.Size(27, 22)
        Me.tbbLocation.Text = "Loc"
        Me.tbbLocation.ToolTipText = "Display Location(col,row)"
        '
        'tbbHeight
        '
        Me.tbbHeight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbHeight.Image = CType(resources.GetObject("tbbHeight.Image"), System.Drawing.Image)
        Me.tbbHeight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbHeight.Name = "tbbHeight"
        Me.tbbHeight.Size = New System.Drawing.Size(23, 22)
        Me.tbbHeight.Text = "Ht"
        Me.tbbHeight.ToolTipText = "Display Height (Ft,#)"
        '
        'tbbTrails
        '
        Me.tbbTrails.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbTrails.Image = CType(resources.GetObject("tbbTrails.Image"), System.Drawing.Image)
        Me.tbbTrails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbTrails.Name = "tbbTrails"
        Me.tbbTrails.Size = New System.Drawing.Size(36, 22)
        Me.tbbTrails.Text = "Trails"
        Me.tbbTrails.ToolTipText = "DisplayTrails"
        '
        'tbbRoads
        '
        Me.tbbRoads.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbRoads.Image = CType(resources.GetObject("tbbRoads.Image"), System.Drawing.Image)
        Me.tbbRoads.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbRoads.Name = "tbbRoads"
        Me.tbbRoads.Size = New System.Drawing.Size(41, 22)
        Me.tbbRoads.Text = "Roads"
        Me.tbbRoads.ToolTipText = "Display Roads"
        '
        'tbbPikes
        '
        Me.tbbPikes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbPikes.Image = CType(resources.GetObject("tbbPikes.Image"), System.Drawing.Image)
        Me.tbbPikes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbPikes.Name = "tbbPikes"
        Me.tbbPikes.Size = New System.Drawing.Size(35, 22)
        Me.tbbPikes.Text = "Pikes"
        Me.tbbPikes.ToolTipText = "Display Pikes"
        '
        'tbbRailroads
        '
        Me.tbbRailroads.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbRailroads.Image = CType(resources.GetObject("tbbRailroads.Image"), System.Drawing.Image)
        Me.tbbRailroads.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbRailroads.Name = "tbbRailroads"
        Me.tbbRailroads.Size = New System.Drawing.Size(25, 22)
        Me.tbbRailroads.Text = "RR"
        Me.tbbRailroads.ToolTipText = "Display Railroads"
        '
        'tbbStreams
        '
        Me.tbbStreams.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbStreams.Image = CType(resources.GetObject("tbbStreams.Image"), System.Drawing.Image)
        Me.tbbStreams.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbStreams.Name = "tbbStreams"
        Me.tbbStreams.Size = New System.Drawing.Size(38, 22)
        Me.tbbStreams.Text = "Strms"
        Me.tbbStreams.ToolTipText = "Display Strms"
        '
        'tbbCreeks
        '
        Me.tbbCreeks.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbCreeks.Image = CType(resources.GetObject("tbbCreeks.Image"), System.Drawing.Image)
        Me.tbbCreeks.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbCreeks.Name = "tbbCreeks"
        Me.tbbCreeks.Size = New System.Drawing.Size(44, 22)
        Me.tbbCreeks.Text = "Creeks"
        Me.tbbCreeks.ToolTipText = "Display Creeks"
        '
        'tbbFences
        '
        Me.tbbFences.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbFences.Image = CType(resources.GetObject("tbbFences.Image"), System.Drawing.Image)
        Me.tbbFences.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbFences.Name = "tbbFences"
        Me.tbbFences.Size = New System.Drawing.Size(45, 22)
        Me.tbbFences.Text = "Fences"
        Me.tbbFences.ToolTipText = "Display Fences"
        '
        'tbbStonewalls
        '
        Me.tbbStonewalls.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbStonewalls.Image = CType(resources.GetObject("tbbStonewalls.Image"), System.Drawing.Image)
        Me.tbbStonewalls.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbStonewalls.Name = "tbbStonewalls"
        Me.tbbStonewalls.Size = New System.Drawing.Size(36, 22)
        Me.tbbStonewalls.Text = "Walls"
        Me.tbbStonewalls.ToolTipText = "Display Stonewalls"
        '
        'tbbEmbankments
        '
        Me.tbbEmbankments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbEmbankments.Image = CType(resources.GetObject("tbbEmbankments.Image"), System.Drawing.Image)
        Me.tbbEmbankments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbEmbankments.Name = "tbbEmbankments"
        Me.tbbEmbankments.Size = New System.Drawing.Size(48, 22)
        Me.tbbEmbankments.Text = "Embank"
        Me.tbbEmbankments.ToolTipText = "Display Embankments"
        '
        'tbbCuts
        '
        Me.tbbCuts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbCuts.Image = CType(resources.GetObject("tbbCuts.Image"), System.Drawing.Image)
        Me.tbbCuts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbCuts.Name = "tbbCuts"
        Me.tbbCuts.Size = New System.Drawing.Size(33, 22)
        Me.tbbCuts.Text = "Cuts"
        Me.tbbCuts.ToolTipText = "Display Cuts"
        '
        'tbbNone
        '
        Me.tbbNone.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbNone.Image = CType(resources.GetObject("tbbNone.Image"), System.Drawing.Image)
        Me.tbbNone.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbNone.Name = "tbbNone"
        Me.tbbNone.Size = New System.Drawing.Size(36, 22)
        Me.tbbNone.Text = "None"
        Me.tbbNone.ToolTipText = "Nothing displayed"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'statusBar
        '
        Me.statusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusBarMap, Me.statusBarMemory, Me.statusBarMess})
        Me.statusBar.Location = New System.Drawing.Point(0, 583)
        Me.statusBar.Name = "statusBar"
        Me.statusBar.Size = New System.Drawing.Size(1001, 22)
        Me.statusBar.TabIndex = 3
        Me.statusBar.Text = "StatusStrip1"
        '
        'statusBarMap
        '
        Me.statusBarMap.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.statusBarMap.Name = "statusBarMap"
        Me.statusBarMap.Size = New System.Drawing.Size(27, 17)
        Me.statusBarMap.Text = "Map"
        '
        'statusBarMemory
        '
        Me.statusBarMemory.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.statusBarMemory.Name = "statusBarMemory"
        Me.statusBarMemory.Size = New System.Drawing.Size(49, 17)
        Me.statusBarMemory.Text = "Memory"
        '
        'statusBarMess
        '
        Me.statusBarMess.Name = "statusBarMess"
        Me.statusBarMess.Size = New System.Drawing.Size(54, 17)
        Me.statusBarMess.Text = "Messages"
        '
        'panelLeft
        '
        Me.panelLeft.BackColor = System.Drawing.Color.Cyan
        Me.panelLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelLeft.Controls.Add(Me.btnChange)
        Me.panelLeft.Controls.Add(Me.btnClear)
        Me.panelLeft.Controls.Add(Me.cbHex)
        Me.panelLeft.Controls.Add(Me.lblNum)
        Me.panelLeft.Controls.Add(Me.chkSide5)
        Me.panelLeft.Controls.Add(Me.chkSide4)
        Me.panelLeft.Controls.Add(Me.chkSide3)
        Me.panelLeft.Controls.Add(Me.chkSide2)
        Me.panelLeft.Controls.Add(Me.chkSide1)
        Me.panelLeft.Controls.Add(Me.chkSide0)
        Me.panelLeft.Controls.Add(Me.picHex)
        Me.panelLeft.Controls.Add(Me.Label2)
        Me.panelLeft.Controls.Add(Me.nudHeight)
        Me.panelLeft.Controls.Add(Me.Label1)
        Me.panelLeft.Controls.Add(Me.lbTerrain)
        Me.panelLeft.Controls.Add(Me.lblHexInfo)
        Me.panelLeft.Controls.Add(Me.myHex)
        Me.panelLeft.Location = New System.Drawing.Point(0, 48)
        Me.panelLeft.Name = "panelLeft"
        Me.panelLeft.Size = New System.Drawing.Size(150, 532)
        Me.panelLeft.TabIndex = 4
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(84, 502)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(60, 23)
        Me.btnChange.TabIndex = 16
        Me.btnChange.Text = "Change"
        Me.ToolTip1.SetToolTip(Me.btnChange, "Commits all the above edit changes.")
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.hp1.SetHelpNavigator(Me.btnClear, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.btnClear.Location = New System.Drawing.Point(3, 502)
        Me.btnClear.Name = "btnClear"
        Me.hp1.SetShowHelp(Me.btnClear, True)
        Me.btnClear.Size = New System.Drawing.Size(62, 23)
        Me.btnClear.TabIndex = 15
        Me.btnClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Clears all the hexside check boxes.")
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'cbHex
        '
        Me.cbHex.FormattingEnabled = True
        Me.cbHex.Location = New System.Drawing.Point(2, 348)
        Me.cbHex.Name = "cbHex"
        Me.cbHex.Size = New System.Drawing.Size(138, 21)
        Me.cbHex.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cbHex, "Select hexside terrain to display below from list.")
        '
        'lblNum
        '
        Me.lblNum.AutoSize = True
        Me.lblNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNum.Location = New System.Drawing.Point(58, 423)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(19, 20)
        Me.lblNum.TabIndex = 13
        Me.lblNum.Text = "#"
        '
        'chkSide5
        '
        Me.chkSide5.AutoSize = True
        Me.chkSide5.BackColor = System.Drawing.Color.Transparent
        Me.chkSide5.Location = New System.Drawing.Point(1, 393)
        Me.chkSide5.Name = "chkSide5"
        Me.chkSide5.Size = New System.Drawing.Size(38, 17)
        Me.chkSide5.TabIndex = 12
        Me.chkSide5.Text = "32"
        Me.chkSide5.UseVisualStyleBackColor = False
        '
        'chkSide4
        '
        Me.chkSide4.AutoSize = True
        Me.chkSide4.BackColor = System.Drawing.Color.Transparent
        Me.chkSide4.Location = New System.Drawing.Point(1, 460)
        Me.chkSide4.Name = "chkSide4"
        Me.chkSide4.Size = New System.Drawing.Size(38, 17)
        Me.chkSide4.TabIndex = 11
        Me.chkSide4.Text = "16"
        Me.chkSide4.UseVisualStyleBackColor = False
        '
        'chkSide3
        '
        Me.chkSide3.AutoSize = True
        Me.chkSide3.Location = New System.Drawing.Point(64, 479)
        Me.chkSide3.Name = "chkSide3"
        Me.chkSide3.Size = New System.Drawing.Size(32, 17)
        Me.chkSide3.TabIndex = 10
        Me.chkSide3.Text = "8"
        Me.chkSide3.UseVisualStyleBackColor = True
        '
        'chkSide2
        '
        Me.chkSide2.AutoSize = True
        Me.chkSide2.Location = New System.Drawing.Point(111, 460)
        Me.chkSide2.Name = "chkSide2"
        Me.chkSide2.Size = New System.Drawing.Size(32, 17)
        Me.chkSide2.TabIndex = 9
        Me.chkSide2.Text = "4"
        Me.chkSide2.UseVisualStyleBackColor = True
        '
        'chkSide1
        '
        Me.chkSide1.AutoSize = True
        Me.chkSide1.Location = New System.Drawing.Point(111, 393)
        Me.chkSide1.Name = "chkSide1"
        Me.chkSide1.Size = New System.Drawing.Size(32, 17)
        Me.chkSide1.TabIndex = 8
        Me.chkSide1.Text = "2"
        Me.chkSide1.UseVisualStyleBackColor = True
        '
        'chkSide0
        '
        Me.chkSide0.AutoSize = True
        Me.chkSide0.Location = New System.Drawing.Point(66, 375)
        Me.chkSide0.Name = "chkSide0"
        Me.chkSide0.Size = New System.Drawing.Size(32, 17)
        Me.chkSide0.TabIndex = 7
        Me.chkSide0.Text = "1"
        Me.chkSide0.UseVisualStyleBackColor = True
        '
        'picHex
        '
        Me.picHex.Image = CType(resources.GetObject("picHex.Image"), System.Drawing.Image)
        Me.picHex.Location = New System.Drawing.Point(23, 393)
        Me.picHex.Name = "picHex"
        Me.picHex.Size = New System.Drawing.Size(100, 84)
        Me.picHex.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHex.TabIndex = 6
        Me.picHex.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picHex, "Select hexsides that above terrain type will be on or pass through.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 325)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Set Height:"
        '
        'nudHeight
        '
        Me.nudHeight.Location = New System.Drawing.Point(92, 318)
        Me.nudHeight.Maximum = New Decimal(New Integer() {37, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(48, 20)
        Me.nudHeight.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.nudHeight, "Enter value between 0 and 23.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-2, 171)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Set Terrain:"
        '
        'lbTerrain
        '
        Me.lbTerrain.FormattingEnabled = True
        Me.lbTerrain.Location = New System.Drawing.Point(2, 187)
        Me.lbTerrain.Name = "lbTerrain"
        Me.lbTerrain.Size = New System.Drawing.Size(141, 121)
        Me.lbTerrain.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.lbTerrain, "Select Terrain Type from list by clicking on one.")
        '
        'lblHexInfo
        '
        Me.lblHexInfo.BackColor = System.Drawing.Color.White
        Me.lblHexInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHexInfo.Location = New System.Drawing.Point(-2, 0)
        Me.lblHexInfo.Name = "lblHexInfo"
        Me.lblHexInfo.Size = New System.Drawing.Size(146, 45)
        Me.lblHexInfo.TabIndex = 1
        Me.lblHexInfo.Text = "Hex Info"
        '
        'myHex
        '
        Me.myHex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.myHex.Location = New System.Drawing.Point(-2, 48)
        Me.myHex.Name = "myHex"
        Me.myHex.Size = New System.Drawing.Size(150, 120)
        Me.myHex.TabIndex = 0
        Me.myHex.TabStop = False
        '
        'hsBar
        '
        Me.hp1.SetHelpNavigator(Me.hsBar, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.hsBar.Location = New System.Drawing.Point(153, 563)
        Me.hsBar.Minimum = 16
        Me.hsBar.Name = "hsBar"
        Me.hp1.SetShowHelp(Me.hsBar, True)
        Me.hsBar.Size = New System.Drawing.Size(826, 17)
        Me.hsBar.TabIndex = 5
        Me.hsBar.Value = 16
        '
        'vsBar
        '
        Me.vsBar.Location = New System.Drawing.Point(982, 50)
        Me.vsBar.Minimum = 7
        Me.vsBar.Name = "vsBar"
        Me.vsBar.Size = New System.Drawing.Size(19, 533)
        Me.vsBar.TabIndex = 6
        Me.vsBar.Value = 7
        '
        'hp1
        '
        Me.hp1.HelpNamespace = "..\..\Help\MapEditor.chm"
        '
        'frmEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1001, 605)
        Me.Controls.Add(Me.vsBar)
        Me.Controls.Add(Me.hsBar)
        Me.Controls.Add(Me.panelLeft)
        Me.Controls.Add(Me.statusBar)
        Me.Controls.Add(Me.toolBar)
        Me.Controls.Add(Me.myPic)
        Me.Controls.Add(Me.mnuBar)
        Me.MainMenuStrip = Me.mnuBar
        Me.Name = "frmEditor"
        Me.Text = "MAP Editor"
        CType(Me.myPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuBar.ResumeLayout(False)
        Me.mnuBar.PerformLayout()
        Me.toolBar.ResumeLayout(False)
        Me.toolBar.PerformLayout()
        Me.statusBar.ResumeLayout(False)
        Me.statusBar.PerformLayout()
        Me.panelLeft.ResumeLayout(False)
        Me.panelLeft.PerformLayout()
        CType(Me.picHex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myHex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents myPic As System.Windows.Forms.PictureBox
    Friend WithEvents mnuBar As System.Windows.Forms.MenuStrip
    Friend WithEvents toolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents statusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents panelLeft As System.Windows.Forms.Panel
    Friend WithEvents hsBar As System.Windows.Forms.HScrollBar
    Friend WithEvents vsBar As System.Windows.Forms.VScrollBar
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statusBarMess As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents myHex As System.Windows.Forms.PictureBox
    Friend WithEvents lblHexInfo As System.Windows.Forms.Label
    Friend WithEvents mnuFileSaveToHPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbTerrain As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents picHex As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSide0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSide1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSide5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSide4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSide3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSide2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNum As System.Windows.Forms.Label
    Friend WithEvents cbHex As System.Windows.Forms.ComboBox
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hp1 As System.Windows.Forms.HelpProvider
    Friend WithEvents mnuHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbbLocation As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbHeight As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbTrails As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbRoads As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbPikes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbRailroads As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbStreams As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbCreeks As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbFences As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbStonewalls As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbEmbankments As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbCuts As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbbNone As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsResize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsGoTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbbGoTo As System.Windows.Forms.ToolStripButton
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statusBarMap As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusBarMemory As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuToolsRightClick As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
