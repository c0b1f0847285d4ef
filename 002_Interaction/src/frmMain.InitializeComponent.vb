Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.MainMenu = New System.Windows.Forms.MainMenu()
        Me.MenuFile = New System.Windows.Forms.MenuItem()
        Me.MenuFileNew = New System.Windows.Forms.MenuItem()
        Me.MenuFileOpen = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuFileSave = New System.Windows.Forms.MenuItem()
        Me.MenuFileExportGraph = New System.Windows.Forms.MenuItem()
        Me.MenuFilePrintStatisticalOutput = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuFileExit = New System.Windows.Forms.MenuItem()
        Me.MenuEdit = New System.Windows.Forms.MenuItem()
        Me.MenuEditCut = New System.Windows.Forms.MenuItem()
        Me.MenuEditCopy = New System.Windows.Forms.MenuItem()
        Me.MenuEditPaste = New System.Windows.Forms.MenuItem()
        Me.MenuEditDelete = New System.Windows.Forms.MenuItem()
        Me.MenuView = New System.Windows.Forms.MenuItem()
        Me.MenuViewInteractionGraph = New System.Windows.Forms.MenuItem()
        Me.MenuViewStatisticalOutput = New System.Windows.Forms.MenuItem()
        Me.MenuHelp = New System.Windows.Forms.MenuItem()
        Me.MenuHelpOnlineHelp = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuHelpRegisterNow = New System.Windows.Forms.MenuItem()
        Me.MenuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.ToolBar = New System.Windows.Forms.ToolBar()
        Me.ToolBarFileNew = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarFileOpen = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarFileSave = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarFileExportGraph = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarFilePrintStatisticalOutput = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarS1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarEditCut = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarEditCopy = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarEditPaste = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarEditDelete = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarS2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarOnlineHelp = New System.Windows.Forms.ToolBarButton()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListTree = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListInteractionLines = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListFonts = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PanelGraph = New System.Windows.Forms.Panel()
        Me.Graph = New System.Windows.Forms.PictureBox()
        Me.Tree = New System.Windows.Forms.TreeView()
        Me.PanelScale = New System.Windows.Forms.Panel()
        Me.txtScaleNumberOfDecimals = New System.Windows.Forms.TextBox()
        Me.txtScaleIncrement = New System.Windows.Forms.TextBox()
        Me.txtScaleMin = New System.Windows.Forms.TextBox()
        Me.txtScaleMax = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnCancelScale = New System.Windows.Forms.Button()
        Me.btnApplyScale = New System.Windows.Forms.Button()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.PanelLegendItemText = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboLegendItemText = New System.Windows.Forms.ComboBox()
        Me.txtLegendItemText = New System.Windows.Forms.TextBox()
        Me.btnCancelLegendItemText = New System.Windows.Forms.Button()
        Me.btnApplyLegendItemText = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PanelInteractionLineStyle = New System.Windows.Forms.Panel()
        Me.cboILWidth = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblILStyle4 = New System.Windows.Forms.Label()
        Me.lblILStyle3 = New System.Windows.Forms.Label()
        Me.lblILStyle2 = New System.Windows.Forms.Label()
        Me.lblILStyle1 = New System.Windows.Forms.Label()
        Me.lblILStyle0 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboILStyle = New System.Windows.Forms.ComboBox()
        Me.btnCancelILStyle = New System.Windows.Forms.Button()
        Me.lblILStyleCurrent = New System.Windows.Forms.Label()
        Me.lblILStyleCurrentText = New System.Windows.Forms.Label()
        Me.btnApplyILStyle = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PanelAntialiasing = New System.Windows.Forms.Panel()
        Me.chkAntialias = New System.Windows.Forms.CheckBox()
        Me.btnCancelAntialiasing = New System.Windows.Forms.Button()
        Me.btnApplyAntialiasing = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelSize = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancelSize = New System.Windows.Forms.Button()
        Me.btnApplySize = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PanelBorder = New System.Windows.Forms.Panel()
        Me.chkBorder = New System.Windows.Forms.CheckBox()
        Me.btnCancelBorder = New System.Windows.Forms.Button()
        Me.btnApplyBorder = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PanelColor = New System.Windows.Forms.Panel()
        Me.btnColorCancel = New System.Windows.Forms.Button()
        Me.lblColorCurrent = New System.Windows.Forms.Label()
        Me.lblColor15 = New System.Windows.Forms.Label()
        Me.lblColor14 = New System.Windows.Forms.Label()
        Me.lblColor13 = New System.Windows.Forms.Label()
        Me.lblColor12 = New System.Windows.Forms.Label()
        Me.lblColor11 = New System.Windows.Forms.Label()
        Me.lblColor10 = New System.Windows.Forms.Label()
        Me.lblColor9 = New System.Windows.Forms.Label()
        Me.lblColor8 = New System.Windows.Forms.Label()
        Me.lblColor7 = New System.Windows.Forms.Label()
        Me.lblColor6 = New System.Windows.Forms.Label()
        Me.lblColor5 = New System.Windows.Forms.Label()
        Me.lblColor4 = New System.Windows.Forms.Label()
        Me.lblColor3 = New System.Windows.Forms.Label()
        Me.lblColor2 = New System.Windows.Forms.Label()
        Me.lblColor1 = New System.Windows.Forms.Label()
        Me.lblColor0 = New System.Windows.Forms.Label()
        Me.lblColorText = New System.Windows.Forms.Label()
        Me.btnApplyColor = New System.Windows.Forms.Button()
        Me.lblTitleColor = New System.Windows.Forms.Label()
        Me.PanelEmpty = New System.Windows.Forms.Panel()
        Me.PanelText = New System.Windows.Forms.Panel()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.btnCancelText = New System.Windows.Forms.Button()
        Me.btnApplyText = New System.Windows.Forms.Button()
        Me.lblText = New System.Windows.Forms.Label()
        Me.PanelVisibility = New System.Windows.Forms.Panel()
        Me.chkVisibility = New System.Windows.Forms.CheckBox()
        Me.btnCancelVisibility = New System.Windows.Forms.Button()
        Me.btnApplyVisibility = New System.Windows.Forms.Button()
        Me.lblVisibility = New System.Windows.Forms.Label()
        Me.PanelFont = New System.Windows.Forms.Panel()
        Me.chkFontItalic = New System.Windows.Forms.CheckBox()
        Me.chkFontBold = New System.Windows.Forms.CheckBox()
        Me.cboFontSize = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboFont = New System.Windows.Forms.ComboBox()
        Me.btnCancelFont = New System.Windows.Forms.Button()
        Me.btnApplyFont = New System.Windows.Forms.Button()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.PanelInteractionLineColor = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboILColor = New System.Windows.Forms.ComboBox()
        Me.btnCancelILColor = New System.Windows.Forms.Button()
        Me.lblILColorCurrent = New System.Windows.Forms.Label()
        Me.lblILColor15 = New System.Windows.Forms.Label()
        Me.lblILColor14 = New System.Windows.Forms.Label()
        Me.lblILColor13 = New System.Windows.Forms.Label()
        Me.lblILColor12 = New System.Windows.Forms.Label()
        Me.lblILColor11 = New System.Windows.Forms.Label()
        Me.lblILColor10 = New System.Windows.Forms.Label()
        Me.lblILColor9 = New System.Windows.Forms.Label()
        Me.lblILColor8 = New System.Windows.Forms.Label()
        Me.lblILColor7 = New System.Windows.Forms.Label()
        Me.lblILColor6 = New System.Windows.Forms.Label()
        Me.lblILColor5 = New System.Windows.Forms.Label()
        Me.lblILColor4 = New System.Windows.Forms.Label()
        Me.lblILColor3 = New System.Windows.Forms.Label()
        Me.lblILColor2 = New System.Windows.Forms.Label()
        Me.lblILColor1 = New System.Windows.Forms.Label()
        Me.lblILColor0 = New System.Windows.Forms.Label()
        Me.lblColorCurrentText = New System.Windows.Forms.Label()
        Me.btnApplyILColor = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtStatisticalOutput = New System.Windows.Forms.TextBox()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelGraph.SuspendLayout()
        Me.PanelScale.SuspendLayout()
        Me.PanelLegendItemText.SuspendLayout()
        Me.PanelInteractionLineStyle.SuspendLayout()
        Me.PanelAntialiasing.SuspendLayout()
        Me.PanelSize.SuspendLayout()
        Me.PanelBorder.SuspendLayout()
        Me.PanelColor.SuspendLayout()
        Me.PanelText.SuspendLayout()
        Me.PanelVisibility.SuspendLayout()
        Me.PanelFont.SuspendLayout()
        Me.PanelInteractionLineColor.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFile, Me.MenuEdit, Me.MenuView, Me.MenuHelp})
        '
        'MenuFile
        '
        Me.MenuFile.Index = 0
        Me.MenuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFileNew, Me.MenuFileOpen, Me.MenuItem1, Me.MenuFileSave, Me.MenuFileExportGraph, Me.MenuFilePrintStatisticalOutput, Me.MenuItem4, Me.MenuFileExit})
        Me.MenuFile.Text = "&File"
        '
        'MenuFileNew
        '
        Me.MenuFileNew.Index = 0
        Me.MenuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.MenuFileNew.Text = "&New Interaction Graph"
        '
        'MenuFileOpen
        '
        Me.MenuFileOpen.Index = 1
        Me.MenuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.MenuFileOpen.Text = "&Open Existing Interaction Graph"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'MenuFileSave
        '
        Me.MenuFileSave.Enabled = False
        Me.MenuFileSave.Index = 3
        Me.MenuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuFileSave.Text = "&Save Graph Canvas"
        '
        'MenuFileExportGraph
        '
        Me.MenuFileExportGraph.Enabled = False
        Me.MenuFileExportGraph.Index = 4
        Me.MenuFileExportGraph.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.MenuFileExportGraph.Text = "&Export Graph"
        '
        'MenuFilePrintStatisticalOutput
        '
        Me.MenuFilePrintStatisticalOutput.Enabled = False
        Me.MenuFilePrintStatisticalOutput.Index = 5
        Me.MenuFilePrintStatisticalOutput.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.MenuFilePrintStatisticalOutput.Text = "&Print Statistical Output"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "-"
        '
        'MenuFileExit
        '
        Me.MenuFileExit.Index = 7
        Me.MenuFileExit.Text = "E&xit"
        '
        'MenuEdit
        '
        Me.MenuEdit.Index = 1
        Me.MenuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditCut, Me.MenuEditCopy, Me.MenuEditPaste, Me.MenuEditDelete})
        Me.MenuEdit.Text = "&Edit"
        '
        'MenuEditCut
        '
        Me.MenuEditCut.Index = 0
        Me.MenuEditCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.MenuEditCut.Text = "Cu&t"
        '
        'MenuEditCopy
        '
        Me.MenuEditCopy.Index = 1
        Me.MenuEditCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.MenuEditCopy.Text = "&Copy"
        '
        'MenuEditPaste
        '
        Me.MenuEditPaste.Index = 2
        Me.MenuEditPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.MenuEditPaste.Text = "&Paste"
        '
        'MenuEditDelete
        '
        Me.MenuEditDelete.Index = 3
        Me.MenuEditDelete.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.MenuEditDelete.Text = "&Delete"
        '
        'MenuView
        '
        Me.MenuView.Index = 2
        Me.MenuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuViewInteractionGraph, Me.MenuViewStatisticalOutput})
        Me.MenuView.Text = "&View"
        '
        'MenuViewInteractionGraph
        '
        Me.MenuViewInteractionGraph.Index = 0
        Me.MenuViewInteractionGraph.Text = "Interaction &Graph"
        '
        'MenuViewStatisticalOutput
        '
        Me.MenuViewStatisticalOutput.Index = 1
        Me.MenuViewStatisticalOutput.Text = "Statistical O&utput"
        '
        'MenuHelp
        '
        Me.MenuHelp.Index = 3
        Me.MenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHelpOnlineHelp, Me.MenuItem2, Me.MenuHelpRegisterNow, Me.MenuHelpAbout})
        Me.MenuHelp.Text = "&Help"
        '
        'MenuHelpOnlineHelp
        '
        Me.MenuHelpOnlineHelp.Index = 0
        Me.MenuHelpOnlineHelp.Text = "&Online Help"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MenuHelpRegisterNow
        '
        Me.MenuHelpRegisterNow.Index = 2
        Me.MenuHelpRegisterNow.Text = "&Register Now!"
        Me.MenuHelpRegisterNow.Visible = False
        '
        'MenuHelpAbout
        '
        Me.MenuHelpAbout.Index = 3
        Me.MenuHelpAbout.Text = "&About"
        '
        'ToolBar
        '
        Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarFileNew, Me.ToolBarFileOpen, Me.ToolBarFileSave, Me.ToolBarFileExportGraph, Me.ToolBarFilePrintStatisticalOutput, Me.ToolBarS1, Me.ToolBarEditCut, Me.ToolBarEditCopy, Me.ToolBarEditPaste, Me.ToolBarEditDelete, Me.ToolBarS2, Me.ToolBarOnlineHelp})
        Me.ToolBar.DropDownArrows = True
        Me.ToolBar.ImageList = Me.ImageList
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.ShowToolTips = True
        Me.ToolBar.Size = New System.Drawing.Size(717, 28)
        Me.ToolBar.TabIndex = 1
        '
        'ToolBarFileNew
        '
        Me.ToolBarFileNew.ImageIndex = 0
        Me.ToolBarFileNew.ToolTipText = "New Interaction Graph"
        '
        'ToolBarFileOpen
        '
        Me.ToolBarFileOpen.ImageIndex = 1
        Me.ToolBarFileOpen.ToolTipText = "Open Existing Interaction Graph"
        '
        'ToolBarFileSave
        '
        Me.ToolBarFileSave.Enabled = False
        Me.ToolBarFileSave.ImageIndex = 2
        Me.ToolBarFileSave.ToolTipText = "Save Graph Canvas"
        '
        'ToolBarFileExportGraph
        '
        Me.ToolBarFileExportGraph.Enabled = False
        Me.ToolBarFileExportGraph.ImageIndex = 3
        Me.ToolBarFileExportGraph.ToolTipText = "Export Graph"
        '
        'ToolBarFilePrintStatisticalOutput
        '
        Me.ToolBarFilePrintStatisticalOutput.ImageIndex = 4
        Me.ToolBarFilePrintStatisticalOutput.ToolTipText = "Print Statistical Output"
        '
        'ToolBarS1
        '
        Me.ToolBarS1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarEditCut
        '
        Me.ToolBarEditCut.ImageIndex = 5
        Me.ToolBarEditCut.ToolTipText = "Cut"
        '
        'ToolBarEditCopy
        '
        Me.ToolBarEditCopy.ImageIndex = 6
        Me.ToolBarEditCopy.ToolTipText = "Copy"
        '
        'ToolBarEditPaste
        '
        Me.ToolBarEditPaste.ImageIndex = 7
        Me.ToolBarEditPaste.ToolTipText = "Paste"
        '
        'ToolBarEditDelete
        '
        Me.ToolBarEditDelete.ImageIndex = 8
        Me.ToolBarEditDelete.ToolTipText = "Delete"
        '
        'ToolBarS2
        '
        Me.ToolBarS2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarOnlineHelp
        '
        Me.ToolBarOnlineHelp.ImageIndex = 9
        Me.ToolBarOnlineHelp.ToolTipText = "Online Help"
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Silver
        '
        'ImageListTree
        '
        Me.ImageListTree.ImageSize = New System.Drawing.Size(12, 12)
        Me.ImageListTree.ImageStream = CType(resources.GetObject("ImageListTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListInteractionLines
        '
        Me.ImageListInteractionLines.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListInteractionLines.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListFonts
        '
        Me.ImageListFonts.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListFonts.TransparentColor = System.Drawing.Color.Transparent
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "igc"
        '
        'TabControl
        '
        Me.TabControl.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl.Location = New System.Drawing.Point(0, 28)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(696, 496)
        Me.TabControl.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelGraph)
        Me.TabPage1.Controls.Add(Me.Tree)
        Me.TabPage1.Controls.Add(Me.PanelScale)
        Me.TabPage1.Controls.Add(Me.PanelLegendItemText)
        Me.TabPage1.Controls.Add(Me.PanelInteractionLineStyle)
        Me.TabPage1.Controls.Add(Me.PanelAntialiasing)
        Me.TabPage1.Controls.Add(Me.PanelSize)
        Me.TabPage1.Controls.Add(Me.PanelBorder)
        Me.TabPage1.Controls.Add(Me.PanelColor)
        Me.TabPage1.Controls.Add(Me.PanelEmpty)
        Me.TabPage1.Controls.Add(Me.PanelText)
        Me.TabPage1.Controls.Add(Me.PanelVisibility)
        Me.TabPage1.Controls.Add(Me.PanelFont)
        Me.TabPage1.Controls.Add(Me.PanelInteractionLineColor)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(688, 469)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Interaction Graph"
        '
        'PanelGraph
        '
        Me.PanelGraph.AutoScroll = True
        Me.PanelGraph.BackColor = System.Drawing.SystemColors.Control
        Me.PanelGraph.Controls.Add(Me.Graph)
        Me.PanelGraph.Location = New System.Drawing.Point(156, 0)
        Me.PanelGraph.Name = "PanelGraph"
        Me.PanelGraph.Size = New System.Drawing.Size(536, 404)
        Me.PanelGraph.TabIndex = 18
        '
        'Graph
        '
        Me.Graph.BackColor = System.Drawing.Color.White
        Me.Graph.Location = New System.Drawing.Point(0, 0)
        Me.Graph.Name = "Graph"
        Me.Graph.Size = New System.Drawing.Size(528, 400)
        Me.Graph.TabIndex = 4
        Me.Graph.TabStop = False
        '
        'Tree
        '
        Me.Tree.BackColor = System.Drawing.Color.White
        Me.Tree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tree.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tree.ImageList = Me.ImageListTree
        Me.Tree.Location = New System.Drawing.Point(0, 0)
        Me.Tree.Name = "Tree"
        Me.Tree.Size = New System.Drawing.Size(160, 236)
        Me.Tree.TabIndex = 17
        '
        'PanelScale
        '
        Me.PanelScale.BackColor = System.Drawing.Color.White
        Me.PanelScale.Controls.Add(Me.txtScaleNumberOfDecimals)
        Me.PanelScale.Controls.Add(Me.txtScaleIncrement)
        Me.PanelScale.Controls.Add(Me.txtScaleMin)
        Me.PanelScale.Controls.Add(Me.txtScaleMax)
        Me.PanelScale.Controls.Add(Me.Label15)
        Me.PanelScale.Controls.Add(Me.Label12)
        Me.PanelScale.Controls.Add(Me.Label11)
        Me.PanelScale.Controls.Add(Me.Label10)
        Me.PanelScale.Controls.Add(Me.btnCancelScale)
        Me.PanelScale.Controls.Add(Me.btnApplyScale)
        Me.PanelScale.Controls.Add(Me.lblScale)
        Me.PanelScale.Location = New System.Drawing.Point(0, 188)
        Me.PanelScale.Name = "PanelScale"
        Me.PanelScale.Size = New System.Drawing.Size(160, 160)
        Me.PanelScale.TabIndex = 30
        '
        'txtScaleNumberOfDecimals
        '
        Me.txtScaleNumberOfDecimals.BackColor = System.Drawing.Color.White
        Me.txtScaleNumberOfDecimals.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtScaleNumberOfDecimals.ForeColor = System.Drawing.Color.Black
        Me.txtScaleNumberOfDecimals.Location = New System.Drawing.Point(104, 101)
        Me.txtScaleNumberOfDecimals.MaxLength = 2
        Me.txtScaleNumberOfDecimals.Name = "txtScaleNumberOfDecimals"
        Me.txtScaleNumberOfDecimals.Size = New System.Drawing.Size(48, 21)
        Me.txtScaleNumberOfDecimals.TabIndex = 35
        Me.txtScaleNumberOfDecimals.Text = ""
        '
        'txtScaleIncrement
        '
        Me.txtScaleIncrement.BackColor = System.Drawing.Color.White
        Me.txtScaleIncrement.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtScaleIncrement.ForeColor = System.Drawing.Color.Black
        Me.txtScaleIncrement.Location = New System.Drawing.Point(104, 77)
        Me.txtScaleIncrement.MaxLength = 12
        Me.txtScaleIncrement.Name = "txtScaleIncrement"
        Me.txtScaleIncrement.Size = New System.Drawing.Size(48, 21)
        Me.txtScaleIncrement.TabIndex = 34
        Me.txtScaleIncrement.Text = ""
        '
        'txtScaleMin
        '
        Me.txtScaleMin.BackColor = System.Drawing.Color.White
        Me.txtScaleMin.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtScaleMin.ForeColor = System.Drawing.Color.Black
        Me.txtScaleMin.Location = New System.Drawing.Point(104, 53)
        Me.txtScaleMin.MaxLength = 12
        Me.txtScaleMin.Name = "txtScaleMin"
        Me.txtScaleMin.Size = New System.Drawing.Size(48, 21)
        Me.txtScaleMin.TabIndex = 33
        Me.txtScaleMin.Text = ""
        '
        'txtScaleMax
        '
        Me.txtScaleMax.BackColor = System.Drawing.Color.White
        Me.txtScaleMax.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtScaleMax.ForeColor = System.Drawing.Color.Black
        Me.txtScaleMax.Location = New System.Drawing.Point(104, 29)
        Me.txtScaleMax.MaxLength = 12
        Me.txtScaleMax.Name = "txtScaleMax"
        Me.txtScaleMax.Size = New System.Drawing.Size(48, 21)
        Me.txtScaleMax.TabIndex = 32
        Me.txtScaleMax.Text = ""
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(8, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 16)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "# of Decimals:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(8, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Scale Increment:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(8, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Scale Minimum:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(8, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Scale Maximum:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCancelScale
        '
        Me.btnCancelScale.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelScale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelScale.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelScale.Name = "btnCancelScale"
        Me.btnCancelScale.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelScale.TabIndex = 21
        Me.btnCancelScale.Text = "Cancel"
        '
        'btnApplyScale
        '
        Me.btnApplyScale.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyScale.Enabled = False
        Me.btnApplyScale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyScale.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyScale.Name = "btnApplyScale"
        Me.btnApplyScale.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyScale.TabIndex = 1
        Me.btnApplyScale.Text = "Apply"
        '
        'lblScale
        '
        Me.lblScale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScale.ForeColor = System.Drawing.Color.Gray
        Me.lblScale.Location = New System.Drawing.Point(8, 8)
        Me.lblScale.Name = "lblScale"
        Me.lblScale.Size = New System.Drawing.Size(144, 16)
        Me.lblScale.TabIndex = 0
        Me.lblScale.Text = "X-Axis Scale"
        '
        'PanelLegendItemText
        '
        Me.PanelLegendItemText.BackColor = System.Drawing.Color.White
        Me.PanelLegendItemText.Controls.Add(Me.Label9)
        Me.PanelLegendItemText.Controls.Add(Me.cboLegendItemText)
        Me.PanelLegendItemText.Controls.Add(Me.txtLegendItemText)
        Me.PanelLegendItemText.Controls.Add(Me.btnCancelLegendItemText)
        Me.PanelLegendItemText.Controls.Add(Me.btnApplyLegendItemText)
        Me.PanelLegendItemText.Controls.Add(Me.Label8)
        Me.PanelLegendItemText.Location = New System.Drawing.Point(-4, 188)
        Me.PanelLegendItemText.Name = "PanelLegendItemText"
        Me.PanelLegendItemText.Size = New System.Drawing.Size(160, 160)
        Me.PanelLegendItemText.TabIndex = 29
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(0, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Item:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboLegendItemText
        '
        Me.cboLegendItemText.BackColor = System.Drawing.Color.White
        Me.cboLegendItemText.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboLegendItemText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLegendItemText.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cboLegendItemText.ForeColor = System.Drawing.Color.Black
        Me.cboLegendItemText.Location = New System.Drawing.Point(34, 26)
        Me.cboLegendItemText.MaxDropDownItems = 10
        Me.cboLegendItemText.Name = "cboLegendItemText"
        Me.cboLegendItemText.Size = New System.Drawing.Size(120, 22)
        Me.cboLegendItemText.TabIndex = 26
        '
        'txtLegendItemText
        '
        Me.txtLegendItemText.AutoSize = False
        Me.txtLegendItemText.BackColor = System.Drawing.Color.White
        Me.txtLegendItemText.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtLegendItemText.ForeColor = System.Drawing.Color.Black
        Me.txtLegendItemText.Location = New System.Drawing.Point(8, 56)
        Me.txtLegendItemText.MaxLength = 500
        Me.txtLegendItemText.Multiline = True
        Me.txtLegendItemText.Name = "txtLegendItemText"
        Me.txtLegendItemText.Size = New System.Drawing.Size(144, 64)
        Me.txtLegendItemText.TabIndex = 25
        Me.txtLegendItemText.Text = ""
        '
        'btnCancelLegendItemText
        '
        Me.btnCancelLegendItemText.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelLegendItemText.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancelLegendItemText.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelLegendItemText.Name = "btnCancelLegendItemText"
        Me.btnCancelLegendItemText.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelLegendItemText.TabIndex = 21
        Me.btnCancelLegendItemText.Text = "Cancel"
        '
        'btnApplyLegendItemText
        '
        Me.btnApplyLegendItemText.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyLegendItemText.Enabled = False
        Me.btnApplyLegendItemText.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplyLegendItemText.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyLegendItemText.Name = "btnApplyLegendItemText"
        Me.btnApplyLegendItemText.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyLegendItemText.TabIndex = 1
        Me.btnApplyLegendItemText.Text = "Apply"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Legend Item Text"
        '
        'PanelInteractionLineStyle
        '
        Me.PanelInteractionLineStyle.BackColor = System.Drawing.Color.White
        Me.PanelInteractionLineStyle.Controls.Add(Me.cboILWidth)
        Me.PanelInteractionLineStyle.Controls.Add(Me.Label13)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle4)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle3)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle2)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle1)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyle0)
        Me.PanelInteractionLineStyle.Controls.Add(Me.Label6)
        Me.PanelInteractionLineStyle.Controls.Add(Me.cboILStyle)
        Me.PanelInteractionLineStyle.Controls.Add(Me.btnCancelILStyle)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyleCurrent)
        Me.PanelInteractionLineStyle.Controls.Add(Me.lblILStyleCurrentText)
        Me.PanelInteractionLineStyle.Controls.Add(Me.btnApplyILStyle)
        Me.PanelInteractionLineStyle.Controls.Add(Me.Label27)
        Me.PanelInteractionLineStyle.Location = New System.Drawing.Point(-4, 188)
        Me.PanelInteractionLineStyle.Name = "PanelInteractionLineStyle"
        Me.PanelInteractionLineStyle.Size = New System.Drawing.Size(160, 160)
        Me.PanelInteractionLineStyle.TabIndex = 25
        '
        'cboILWidth
        '
        Me.cboILWidth.BackColor = System.Drawing.Color.White
        Me.cboILWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboILWidth.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cboILWidth.ForeColor = System.Drawing.Color.Black
        Me.cboILWidth.Location = New System.Drawing.Point(112, 104)
        Me.cboILWidth.MaxDropDownItems = 10
        Me.cboILWidth.Name = "cboILWidth"
        Me.cboILWidth.Size = New System.Drawing.Size(42, 21)
        Me.cboILWidth.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(47, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 16)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Line Width:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILStyle4
        '
        Me.lblILStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILStyle4.ForeColor = System.Drawing.Color.Gray
        Me.lblILStyle4.Location = New System.Drawing.Point(72, 93)
        Me.lblILStyle4.Name = "lblILStyle4"
        Me.lblILStyle4.Size = New System.Drawing.Size(80, 10)
        Me.lblILStyle4.TabIndex = 28
        Me.lblILStyle4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILStyle3
        '
        Me.lblILStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILStyle3.ForeColor = System.Drawing.Color.Gray
        Me.lblILStyle3.Location = New System.Drawing.Point(72, 83)
        Me.lblILStyle3.Name = "lblILStyle3"
        Me.lblILStyle3.Size = New System.Drawing.Size(80, 10)
        Me.lblILStyle3.TabIndex = 27
        Me.lblILStyle3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILStyle2
        '
        Me.lblILStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILStyle2.ForeColor = System.Drawing.Color.Gray
        Me.lblILStyle2.Location = New System.Drawing.Point(72, 73)
        Me.lblILStyle2.Name = "lblILStyle2"
        Me.lblILStyle2.Size = New System.Drawing.Size(80, 10)
        Me.lblILStyle2.TabIndex = 26
        Me.lblILStyle2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILStyle1
        '
        Me.lblILStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILStyle1.ForeColor = System.Drawing.Color.Gray
        Me.lblILStyle1.Location = New System.Drawing.Point(72, 63)
        Me.lblILStyle1.Name = "lblILStyle1"
        Me.lblILStyle1.Size = New System.Drawing.Size(80, 10)
        Me.lblILStyle1.TabIndex = 25
        Me.lblILStyle1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILStyle0
        '
        Me.lblILStyle0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILStyle0.ForeColor = System.Drawing.Color.Gray
        Me.lblILStyle0.Location = New System.Drawing.Point(72, 53)
        Me.lblILStyle0.Name = "lblILStyle0"
        Me.lblILStyle0.Size = New System.Drawing.Size(80, 10)
        Me.lblILStyle0.TabIndex = 24
        Me.lblILStyle0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(0, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Line:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboILStyle
        '
        Me.cboILStyle.BackColor = System.Drawing.Color.White
        Me.cboILStyle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboILStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboILStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cboILStyle.ForeColor = System.Drawing.Color.Black
        Me.cboILStyle.Location = New System.Drawing.Point(34, 26)
        Me.cboILStyle.MaxDropDownItems = 10
        Me.cboILStyle.Name = "cboILStyle"
        Me.cboILStyle.Size = New System.Drawing.Size(120, 22)
        Me.cboILStyle.TabIndex = 22
        '
        'btnCancelILStyle
        '
        Me.btnCancelILStyle.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelILStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancelILStyle.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelILStyle.Name = "btnCancelILStyle"
        Me.btnCancelILStyle.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelILStyle.TabIndex = 21
        Me.btnCancelILStyle.Text = "Cancel"
        '
        'lblILStyleCurrent
        '
        Me.lblILStyleCurrent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILStyleCurrent.ForeColor = System.Drawing.Color.Gray
        Me.lblILStyleCurrent.Location = New System.Drawing.Point(6, 74)
        Me.lblILStyleCurrent.Name = "lblILStyleCurrent"
        Me.lblILStyleCurrent.Size = New System.Drawing.Size(48, 10)
        Me.lblILStyleCurrent.TabIndex = 20
        Me.lblILStyleCurrent.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILStyleCurrentText
        '
        Me.lblILStyleCurrentText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILStyleCurrentText.ForeColor = System.Drawing.Color.Gray
        Me.lblILStyleCurrentText.Location = New System.Drawing.Point(3, 58)
        Me.lblILStyleCurrentText.Name = "lblILStyleCurrentText"
        Me.lblILStyleCurrentText.Size = New System.Drawing.Size(56, 16)
        Me.lblILStyleCurrentText.TabIndex = 3
        Me.lblILStyleCurrentText.Text = "Current"
        Me.lblILStyleCurrentText.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnApplyILStyle
        '
        Me.btnApplyILStyle.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyILStyle.Enabled = False
        Me.btnApplyILStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplyILStyle.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyILStyle.Name = "btnApplyILStyle"
        Me.btnApplyILStyle.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyILStyle.TabIndex = 1
        Me.btnApplyILStyle.Text = "Apply"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Gray
        Me.Label27.Location = New System.Drawing.Point(8, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(144, 16)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Interaction Line Style"
        '
        'PanelAntialiasing
        '
        Me.PanelAntialiasing.BackColor = System.Drawing.Color.White
        Me.PanelAntialiasing.Controls.Add(Me.chkAntialias)
        Me.PanelAntialiasing.Controls.Add(Me.btnCancelAntialiasing)
        Me.PanelAntialiasing.Controls.Add(Me.btnApplyAntialiasing)
        Me.PanelAntialiasing.Controls.Add(Me.Label4)
        Me.PanelAntialiasing.Location = New System.Drawing.Point(-4, 188)
        Me.PanelAntialiasing.Name = "PanelAntialiasing"
        Me.PanelAntialiasing.Size = New System.Drawing.Size(160, 160)
        Me.PanelAntialiasing.TabIndex = 23
        '
        'chkAntialias
        '
        Me.chkAntialias.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkAntialias.ForeColor = System.Drawing.Color.Gray
        Me.chkAntialias.Location = New System.Drawing.Point(8, 48)
        Me.chkAntialias.Name = "chkAntialias"
        Me.chkAntialias.Size = New System.Drawing.Size(144, 32)
        Me.chkAntialias.TabIndex = 22
        Me.chkAntialias.Text = "Antialias the interaction lines"
        Me.chkAntialias.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'btnCancelAntialiasing
        '
        Me.btnCancelAntialiasing.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelAntialiasing.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancelAntialiasing.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelAntialiasing.Name = "btnCancelAntialiasing"
        Me.btnCancelAntialiasing.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelAntialiasing.TabIndex = 21
        Me.btnCancelAntialiasing.Text = "Cancel"
        '
        'btnApplyAntialiasing
        '
        Me.btnApplyAntialiasing.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyAntialiasing.Enabled = False
        Me.btnApplyAntialiasing.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplyAntialiasing.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyAntialiasing.Name = "btnApplyAntialiasing"
        Me.btnApplyAntialiasing.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyAntialiasing.TabIndex = 1
        Me.btnApplyAntialiasing.Text = "Apply"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Antialiasing"
        '
        'PanelSize
        '
        Me.PanelSize.BackColor = System.Drawing.Color.White
        Me.PanelSize.Controls.Add(Me.Label3)
        Me.PanelSize.Controls.Add(Me.txtHeight)
        Me.PanelSize.Controls.Add(Me.txtWidth)
        Me.PanelSize.Controls.Add(Me.Label2)
        Me.PanelSize.Controls.Add(Me.btnCancelSize)
        Me.PanelSize.Controls.Add(Me.btnApplySize)
        Me.PanelSize.Controls.Add(Me.Label1)
        Me.PanelSize.Controls.Add(Me.TextBox1)
        Me.PanelSize.Controls.Add(Me.TextBox2)
        Me.PanelSize.Location = New System.Drawing.Point(-4, 188)
        Me.PanelSize.Name = "PanelSize"
        Me.PanelSize.Size = New System.Drawing.Size(160, 160)
        Me.PanelSize.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(32, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Height:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtHeight
        '
        Me.txtHeight.BackColor = System.Drawing.Color.White
        Me.txtHeight.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtHeight.ForeColor = System.Drawing.Color.Black
        Me.txtHeight.Location = New System.Drawing.Point(84, 72)
        Me.txtHeight.MaxLength = 4
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(32, 21)
        Me.txtHeight.TabIndex = 24
        Me.txtHeight.Text = "0000"
        '
        'txtWidth
        '
        Me.txtWidth.BackColor = System.Drawing.Color.White
        Me.txtWidth.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtWidth.ForeColor = System.Drawing.Color.Black
        Me.txtWidth.Location = New System.Drawing.Point(84, 48)
        Me.txtWidth.MaxLength = 4
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(32, 21)
        Me.txtWidth.TabIndex = 23
        Me.txtWidth.Text = "0000"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(32, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Width:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCancelSize
        '
        Me.btnCancelSize.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelSize.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancelSize.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelSize.Name = "btnCancelSize"
        Me.btnCancelSize.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelSize.TabIndex = 21
        Me.btnCancelSize.Text = "Cancel"
        '
        'btnApplySize
        '
        Me.btnApplySize.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplySize.Enabled = False
        Me.btnApplySize.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplySize.Location = New System.Drawing.Point(84, 128)
        Me.btnApplySize.Name = "btnApplySize"
        Me.btnApplySize.Size = New System.Drawing.Size(68, 24)
        Me.btnApplySize.TabIndex = 1
        Me.btnApplySize.Text = "Apply"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Graph Size"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(88, 72)
        Me.TextBox1.MaxLength = 4
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(32, 21)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Text = "0000"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(88, 48)
        Me.TextBox2.MaxLength = 4
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(32, 21)
        Me.TextBox2.TabIndex = 23
        Me.TextBox2.Text = "0000"
        '
        'PanelBorder
        '
        Me.PanelBorder.BackColor = System.Drawing.Color.White
        Me.PanelBorder.Controls.Add(Me.chkBorder)
        Me.PanelBorder.Controls.Add(Me.btnCancelBorder)
        Me.PanelBorder.Controls.Add(Me.btnApplyBorder)
        Me.PanelBorder.Controls.Add(Me.Label19)
        Me.PanelBorder.Location = New System.Drawing.Point(-4, 188)
        Me.PanelBorder.Name = "PanelBorder"
        Me.PanelBorder.Size = New System.Drawing.Size(160, 160)
        Me.PanelBorder.TabIndex = 21
        '
        'chkBorder
        '
        Me.chkBorder.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkBorder.ForeColor = System.Drawing.Color.Gray
        Me.chkBorder.Location = New System.Drawing.Point(8, 48)
        Me.chkBorder.Name = "chkBorder"
        Me.chkBorder.Size = New System.Drawing.Size(144, 32)
        Me.chkBorder.TabIndex = 22
        Me.chkBorder.Text = "Draw a border around the interaction graph"
        Me.chkBorder.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'btnCancelBorder
        '
        Me.btnCancelBorder.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelBorder.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancelBorder.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelBorder.Name = "btnCancelBorder"
        Me.btnCancelBorder.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelBorder.TabIndex = 21
        Me.btnCancelBorder.Text = "Cancel"
        '
        'btnApplyBorder
        '
        Me.btnApplyBorder.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyBorder.Enabled = False
        Me.btnApplyBorder.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplyBorder.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyBorder.Name = "btnApplyBorder"
        Me.btnApplyBorder.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyBorder.TabIndex = 1
        Me.btnApplyBorder.Text = "Apply"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(8, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 16)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Border"
        '
        'PanelColor
        '
        Me.PanelColor.BackColor = System.Drawing.Color.White
        Me.PanelColor.Controls.Add(Me.btnColorCancel)
        Me.PanelColor.Controls.Add(Me.lblColorCurrent)
        Me.PanelColor.Controls.Add(Me.lblColor15)
        Me.PanelColor.Controls.Add(Me.lblColor14)
        Me.PanelColor.Controls.Add(Me.lblColor13)
        Me.PanelColor.Controls.Add(Me.lblColor12)
        Me.PanelColor.Controls.Add(Me.lblColor11)
        Me.PanelColor.Controls.Add(Me.lblColor10)
        Me.PanelColor.Controls.Add(Me.lblColor9)
        Me.PanelColor.Controls.Add(Me.lblColor8)
        Me.PanelColor.Controls.Add(Me.lblColor7)
        Me.PanelColor.Controls.Add(Me.lblColor6)
        Me.PanelColor.Controls.Add(Me.lblColor5)
        Me.PanelColor.Controls.Add(Me.lblColor4)
        Me.PanelColor.Controls.Add(Me.lblColor3)
        Me.PanelColor.Controls.Add(Me.lblColor2)
        Me.PanelColor.Controls.Add(Me.lblColor1)
        Me.PanelColor.Controls.Add(Me.lblColor0)
        Me.PanelColor.Controls.Add(Me.lblColorText)
        Me.PanelColor.Controls.Add(Me.btnApplyColor)
        Me.PanelColor.Controls.Add(Me.lblTitleColor)
        Me.PanelColor.Location = New System.Drawing.Point(-4, 188)
        Me.PanelColor.Name = "PanelColor"
        Me.PanelColor.Size = New System.Drawing.Size(160, 160)
        Me.PanelColor.TabIndex = 20
        '
        'btnColorCancel
        '
        Me.btnColorCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnColorCancel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnColorCancel.Location = New System.Drawing.Point(8, 128)
        Me.btnColorCancel.Name = "btnColorCancel"
        Me.btnColorCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnColorCancel.TabIndex = 21
        Me.btnColorCancel.Text = "Cancel"
        '
        'lblColorCurrent
        '
        Me.lblColorCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorCurrent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorCurrent.ForeColor = System.Drawing.Color.Gray
        Me.lblColorCurrent.Location = New System.Drawing.Point(18, 64)
        Me.lblColorCurrent.Name = "lblColorCurrent"
        Me.lblColorCurrent.Size = New System.Drawing.Size(24, 24)
        Me.lblColorCurrent.TabIndex = 20
        Me.lblColorCurrent.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor15
        '
        Me.lblColor15.BackColor = System.Drawing.Color.Navy
        Me.lblColor15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor15.ForeColor = System.Drawing.Color.Gray
        Me.lblColor15.Location = New System.Drawing.Point(134, 94)
        Me.lblColor15.Name = "lblColor15"
        Me.lblColor15.Size = New System.Drawing.Size(18, 18)
        Me.lblColor15.TabIndex = 19
        Me.lblColor15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor14
        '
        Me.lblColor14.BackColor = System.Drawing.Color.Blue
        Me.lblColor14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor14.ForeColor = System.Drawing.Color.Gray
        Me.lblColor14.Location = New System.Drawing.Point(134, 76)
        Me.lblColor14.Name = "lblColor14"
        Me.lblColor14.Size = New System.Drawing.Size(18, 18)
        Me.lblColor14.TabIndex = 18
        Me.lblColor14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor13
        '
        Me.lblColor13.BackColor = System.Drawing.Color.Teal
        Me.lblColor13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor13.ForeColor = System.Drawing.Color.Gray
        Me.lblColor13.Location = New System.Drawing.Point(134, 58)
        Me.lblColor13.Name = "lblColor13"
        Me.lblColor13.Size = New System.Drawing.Size(18, 18)
        Me.lblColor13.TabIndex = 17
        Me.lblColor13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor12
        '
        Me.lblColor12.BackColor = System.Drawing.Color.Aqua
        Me.lblColor12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor12.ForeColor = System.Drawing.Color.Gray
        Me.lblColor12.Location = New System.Drawing.Point(134, 40)
        Me.lblColor12.Name = "lblColor12"
        Me.lblColor12.Size = New System.Drawing.Size(18, 18)
        Me.lblColor12.TabIndex = 16
        Me.lblColor12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor11
        '
        Me.lblColor11.BackColor = System.Drawing.Color.Green
        Me.lblColor11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor11.ForeColor = System.Drawing.Color.Gray
        Me.lblColor11.Location = New System.Drawing.Point(116, 94)
        Me.lblColor11.Name = "lblColor11"
        Me.lblColor11.Size = New System.Drawing.Size(18, 18)
        Me.lblColor11.TabIndex = 15
        Me.lblColor11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor10
        '
        Me.lblColor10.BackColor = System.Drawing.Color.Lime
        Me.lblColor10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor10.ForeColor = System.Drawing.Color.Gray
        Me.lblColor10.Location = New System.Drawing.Point(116, 76)
        Me.lblColor10.Name = "lblColor10"
        Me.lblColor10.Size = New System.Drawing.Size(18, 18)
        Me.lblColor10.TabIndex = 14
        Me.lblColor10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor9
        '
        Me.lblColor9.BackColor = System.Drawing.Color.Olive
        Me.lblColor9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor9.ForeColor = System.Drawing.Color.Gray
        Me.lblColor9.Location = New System.Drawing.Point(116, 58)
        Me.lblColor9.Name = "lblColor9"
        Me.lblColor9.Size = New System.Drawing.Size(18, 18)
        Me.lblColor9.TabIndex = 13
        Me.lblColor9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor8
        '
        Me.lblColor8.BackColor = System.Drawing.Color.Yellow
        Me.lblColor8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor8.ForeColor = System.Drawing.Color.Gray
        Me.lblColor8.Location = New System.Drawing.Point(116, 40)
        Me.lblColor8.Name = "lblColor8"
        Me.lblColor8.Size = New System.Drawing.Size(18, 18)
        Me.lblColor8.TabIndex = 12
        Me.lblColor8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor7
        '
        Me.lblColor7.BackColor = System.Drawing.Color.Maroon
        Me.lblColor7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor7.ForeColor = System.Drawing.Color.Gray
        Me.lblColor7.Location = New System.Drawing.Point(98, 94)
        Me.lblColor7.Name = "lblColor7"
        Me.lblColor7.Size = New System.Drawing.Size(18, 18)
        Me.lblColor7.TabIndex = 11
        Me.lblColor7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor6
        '
        Me.lblColor6.BackColor = System.Drawing.Color.Red
        Me.lblColor6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor6.ForeColor = System.Drawing.Color.Gray
        Me.lblColor6.Location = New System.Drawing.Point(98, 76)
        Me.lblColor6.Name = "lblColor6"
        Me.lblColor6.Size = New System.Drawing.Size(18, 18)
        Me.lblColor6.TabIndex = 10
        Me.lblColor6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor5
        '
        Me.lblColor5.BackColor = System.Drawing.Color.Purple
        Me.lblColor5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor5.ForeColor = System.Drawing.Color.Gray
        Me.lblColor5.Location = New System.Drawing.Point(98, 58)
        Me.lblColor5.Name = "lblColor5"
        Me.lblColor5.Size = New System.Drawing.Size(18, 18)
        Me.lblColor5.TabIndex = 9
        Me.lblColor5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor4
        '
        Me.lblColor4.BackColor = System.Drawing.Color.Fuchsia
        Me.lblColor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor4.ForeColor = System.Drawing.Color.Gray
        Me.lblColor4.Location = New System.Drawing.Point(98, 40)
        Me.lblColor4.Name = "lblColor4"
        Me.lblColor4.Size = New System.Drawing.Size(18, 18)
        Me.lblColor4.TabIndex = 8
        Me.lblColor4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor3
        '
        Me.lblColor3.BackColor = System.Drawing.Color.Black
        Me.lblColor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor3.ForeColor = System.Drawing.Color.Gray
        Me.lblColor3.Location = New System.Drawing.Point(80, 94)
        Me.lblColor3.Name = "lblColor3"
        Me.lblColor3.Size = New System.Drawing.Size(18, 18)
        Me.lblColor3.TabIndex = 7
        Me.lblColor3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor2
        '
        Me.lblColor2.BackColor = System.Drawing.Color.DarkGray
        Me.lblColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor2.ForeColor = System.Drawing.Color.Gray
        Me.lblColor2.Location = New System.Drawing.Point(80, 76)
        Me.lblColor2.Name = "lblColor2"
        Me.lblColor2.Size = New System.Drawing.Size(18, 18)
        Me.lblColor2.TabIndex = 6
        Me.lblColor2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor1
        '
        Me.lblColor1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor1.ForeColor = System.Drawing.Color.Gray
        Me.lblColor1.Location = New System.Drawing.Point(80, 58)
        Me.lblColor1.Name = "lblColor1"
        Me.lblColor1.Size = New System.Drawing.Size(18, 18)
        Me.lblColor1.TabIndex = 5
        Me.lblColor1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor0
        '
        Me.lblColor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor0.ForeColor = System.Drawing.Color.Gray
        Me.lblColor0.Location = New System.Drawing.Point(80, 40)
        Me.lblColor0.Name = "lblColor0"
        Me.lblColor0.Size = New System.Drawing.Size(18, 18)
        Me.lblColor0.TabIndex = 4
        Me.lblColor0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColorText
        '
        Me.lblColorText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorText.ForeColor = System.Drawing.Color.Gray
        Me.lblColorText.Location = New System.Drawing.Point(3, 48)
        Me.lblColorText.Name = "lblColorText"
        Me.lblColorText.Size = New System.Drawing.Size(56, 16)
        Me.lblColorText.TabIndex = 3
        Me.lblColorText.Text = "Current"
        Me.lblColorText.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnApplyColor
        '
        Me.btnApplyColor.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyColor.Enabled = False
        Me.btnApplyColor.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplyColor.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyColor.Name = "btnApplyColor"
        Me.btnApplyColor.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyColor.TabIndex = 1
        Me.btnApplyColor.Text = "Apply"
        '
        'lblTitleColor
        '
        Me.lblTitleColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleColor.ForeColor = System.Drawing.Color.Gray
        Me.lblTitleColor.Location = New System.Drawing.Point(8, 8)
        Me.lblTitleColor.Name = "lblTitleColor"
        Me.lblTitleColor.Size = New System.Drawing.Size(144, 16)
        Me.lblTitleColor.TabIndex = 0
        Me.lblTitleColor.Text = "Background Color"
        '
        'PanelEmpty
        '
        Me.PanelEmpty.BackColor = System.Drawing.Color.White
        Me.PanelEmpty.Location = New System.Drawing.Point(-4, 188)
        Me.PanelEmpty.Name = "PanelEmpty"
        Me.PanelEmpty.Size = New System.Drawing.Size(160, 160)
        Me.PanelEmpty.TabIndex = 19
        '
        'PanelText
        '
        Me.PanelText.BackColor = System.Drawing.Color.White
        Me.PanelText.Controls.Add(Me.txtText)
        Me.PanelText.Controls.Add(Me.btnCancelText)
        Me.PanelText.Controls.Add(Me.btnApplyText)
        Me.PanelText.Controls.Add(Me.lblText)
        Me.PanelText.Location = New System.Drawing.Point(-4, 188)
        Me.PanelText.Name = "PanelText"
        Me.PanelText.Size = New System.Drawing.Size(160, 160)
        Me.PanelText.TabIndex = 28
        '
        'txtText
        '
        Me.txtText.AutoSize = False
        Me.txtText.BackColor = System.Drawing.Color.White
        Me.txtText.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtText.ForeColor = System.Drawing.Color.Black
        Me.txtText.Location = New System.Drawing.Point(8, 32)
        Me.txtText.MaxLength = 500
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(144, 64)
        Me.txtText.TabIndex = 25
        Me.txtText.Text = ""
        '
        'btnCancelText
        '
        Me.btnCancelText.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelText.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancelText.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelText.Name = "btnCancelText"
        Me.btnCancelText.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelText.TabIndex = 21
        Me.btnCancelText.Text = "Cancel"
        '
        'btnApplyText
        '
        Me.btnApplyText.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyText.Enabled = False
        Me.btnApplyText.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplyText.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyText.Name = "btnApplyText"
        Me.btnApplyText.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyText.TabIndex = 1
        Me.btnApplyText.Text = "Apply"
        '
        'lblText
        '
        Me.lblText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.ForeColor = System.Drawing.Color.Gray
        Me.lblText.Location = New System.Drawing.Point(8, 8)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(144, 16)
        Me.lblText.TabIndex = 0
        Me.lblText.Text = "Legend Title Text"
        '
        'PanelVisibility
        '
        Me.PanelVisibility.BackColor = System.Drawing.Color.White
        Me.PanelVisibility.Controls.Add(Me.chkVisibility)
        Me.PanelVisibility.Controls.Add(Me.btnCancelVisibility)
        Me.PanelVisibility.Controls.Add(Me.btnApplyVisibility)
        Me.PanelVisibility.Controls.Add(Me.lblVisibility)
        Me.PanelVisibility.Location = New System.Drawing.Point(-4, 188)
        Me.PanelVisibility.Name = "PanelVisibility"
        Me.PanelVisibility.Size = New System.Drawing.Size(160, 160)
        Me.PanelVisibility.TabIndex = 27
        '
        'chkVisibility
        '
        Me.chkVisibility.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkVisibility.ForeColor = System.Drawing.Color.Gray
        Me.chkVisibility.Location = New System.Drawing.Point(8, 48)
        Me.chkVisibility.Name = "chkVisibility"
        Me.chkVisibility.Size = New System.Drawing.Size(144, 32)
        Me.chkVisibility.TabIndex = 22
        Me.chkVisibility.Text = "Show the legend"
        '
        'btnCancelVisibility
        '
        Me.btnCancelVisibility.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelVisibility.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancelVisibility.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelVisibility.Name = "btnCancelVisibility"
        Me.btnCancelVisibility.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelVisibility.TabIndex = 21
        Me.btnCancelVisibility.Text = "Cancel"
        '
        'btnApplyVisibility
        '
        Me.btnApplyVisibility.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyVisibility.Enabled = False
        Me.btnApplyVisibility.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplyVisibility.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyVisibility.Name = "btnApplyVisibility"
        Me.btnApplyVisibility.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyVisibility.TabIndex = 1
        Me.btnApplyVisibility.Text = "Apply"
        '
        'lblVisibility
        '
        Me.lblVisibility.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisibility.ForeColor = System.Drawing.Color.Gray
        Me.lblVisibility.Location = New System.Drawing.Point(8, 8)
        Me.lblVisibility.Name = "lblVisibility"
        Me.lblVisibility.Size = New System.Drawing.Size(144, 16)
        Me.lblVisibility.TabIndex = 0
        Me.lblVisibility.Text = "X-Axis Caption Visibility"
        '
        'PanelFont
        '
        Me.PanelFont.BackColor = System.Drawing.Color.White
        Me.PanelFont.Controls.Add(Me.chkFontItalic)
        Me.PanelFont.Controls.Add(Me.chkFontBold)
        Me.PanelFont.Controls.Add(Me.cboFontSize)
        Me.PanelFont.Controls.Add(Me.Label7)
        Me.PanelFont.Controls.Add(Me.Label14)
        Me.PanelFont.Controls.Add(Me.cboFont)
        Me.PanelFont.Controls.Add(Me.btnCancelFont)
        Me.PanelFont.Controls.Add(Me.btnApplyFont)
        Me.PanelFont.Controls.Add(Me.lblFont)
        Me.PanelFont.Location = New System.Drawing.Point(-4, 188)
        Me.PanelFont.Name = "PanelFont"
        Me.PanelFont.Size = New System.Drawing.Size(160, 160)
        Me.PanelFont.TabIndex = 26
        '
        'chkFontItalic
        '
        Me.chkFontItalic.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkFontItalic.ForeColor = System.Drawing.Color.Gray
        Me.chkFontItalic.Location = New System.Drawing.Point(96, 85)
        Me.chkFontItalic.Name = "chkFontItalic"
        Me.chkFontItalic.Size = New System.Drawing.Size(48, 16)
        Me.chkFontItalic.TabIndex = 34
        Me.chkFontItalic.Text = "Italic"
        '
        'chkFontBold
        '
        Me.chkFontBold.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkFontBold.ForeColor = System.Drawing.Color.Gray
        Me.chkFontBold.Location = New System.Drawing.Point(40, 85)
        Me.chkFontBold.Name = "chkFontBold"
        Me.chkFontBold.Size = New System.Drawing.Size(48, 16)
        Me.chkFontBold.TabIndex = 33
        Me.chkFontBold.Text = "Bold"
        '
        'cboFontSize
        '
        Me.cboFontSize.BackColor = System.Drawing.Color.White
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontSize.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cboFontSize.ForeColor = System.Drawing.Color.Black
        Me.cboFontSize.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72", "96"})
        Me.cboFontSize.Location = New System.Drawing.Point(40, 56)
        Me.cboFontSize.MaxDropDownItems = 18
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(42, 21)
        Me.cboFontSize.TabIndex = 32
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(7, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Size:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(7, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Font:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboFont
        '
        Me.cboFont.BackColor = System.Drawing.Color.White
        Me.cboFont.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont.ForeColor = System.Drawing.Color.Black
        Me.cboFont.Location = New System.Drawing.Point(40, 26)
        Me.cboFont.MaxDropDownItems = 10
        Me.cboFont.Name = "cboFont"
        Me.cboFont.Size = New System.Drawing.Size(112, 23)
        Me.cboFont.TabIndex = 22
        '
        'btnCancelFont
        '
        Me.btnCancelFont.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelFont.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnCancelFont.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelFont.Name = "btnCancelFont"
        Me.btnCancelFont.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelFont.TabIndex = 21
        Me.btnCancelFont.Text = "Cancel"
        '
        'btnApplyFont
        '
        Me.btnApplyFont.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyFont.Enabled = False
        Me.btnApplyFont.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnApplyFont.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyFont.Name = "btnApplyFont"
        Me.btnApplyFont.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyFont.TabIndex = 1
        Me.btnApplyFont.Text = "Apply"
        '
        'lblFont
        '
        Me.lblFont.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFont.ForeColor = System.Drawing.Color.Gray
        Me.lblFont.Location = New System.Drawing.Point(8, 8)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(144, 16)
        Me.lblFont.TabIndex = 0
        Me.lblFont.Text = "Item Font"
        '
        'PanelInteractionLineColor
        '
        Me.PanelInteractionLineColor.BackColor = System.Drawing.Color.White
        Me.PanelInteractionLineColor.Controls.Add(Me.Label5)
        Me.PanelInteractionLineColor.Controls.Add(Me.cboILColor)
        Me.PanelInteractionLineColor.Controls.Add(Me.btnCancelILColor)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColorCurrent)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor15)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor14)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor13)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor12)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor11)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor10)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor9)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor8)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor7)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor6)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor5)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor4)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor3)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor2)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor1)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblILColor0)
        Me.PanelInteractionLineColor.Controls.Add(Me.lblColorCurrentText)
        Me.PanelInteractionLineColor.Controls.Add(Me.btnApplyILColor)
        Me.PanelInteractionLineColor.Controls.Add(Me.Label24)
        Me.PanelInteractionLineColor.Location = New System.Drawing.Point(-4, 188)
        Me.PanelInteractionLineColor.Name = "PanelInteractionLineColor"
        Me.PanelInteractionLineColor.Size = New System.Drawing.Size(160, 160)
        Me.PanelInteractionLineColor.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(0, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Line:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboILColor
        '
        Me.cboILColor.BackColor = System.Drawing.Color.White
        Me.cboILColor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboILColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboILColor.ForeColor = System.Drawing.Color.Black
        Me.cboILColor.Location = New System.Drawing.Point(34, 26)
        Me.cboILColor.MaxDropDownItems = 10
        Me.cboILColor.Name = "cboILColor"
        Me.cboILColor.Size = New System.Drawing.Size(120, 23)
        Me.cboILColor.TabIndex = 22
        '
        'btnCancelILColor
        '
        Me.btnCancelILColor.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelILColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelILColor.Location = New System.Drawing.Point(8, 128)
        Me.btnCancelILColor.Name = "btnCancelILColor"
        Me.btnCancelILColor.Size = New System.Drawing.Size(68, 24)
        Me.btnCancelILColor.TabIndex = 21
        Me.btnCancelILColor.Text = "Cancel"
        '
        'lblILColorCurrent
        '
        Me.lblILColorCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColorCurrent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColorCurrent.ForeColor = System.Drawing.Color.Gray
        Me.lblILColorCurrent.Location = New System.Drawing.Point(18, 74)
        Me.lblILColorCurrent.Name = "lblILColorCurrent"
        Me.lblILColorCurrent.Size = New System.Drawing.Size(24, 24)
        Me.lblILColorCurrent.TabIndex = 20
        Me.lblILColorCurrent.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor15
        '
        Me.lblILColor15.BackColor = System.Drawing.Color.Navy
        Me.lblILColor15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor15.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor15.Location = New System.Drawing.Point(134, 104)
        Me.lblILColor15.Name = "lblILColor15"
        Me.lblILColor15.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor15.TabIndex = 19
        Me.lblILColor15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor14
        '
        Me.lblILColor14.BackColor = System.Drawing.Color.Blue
        Me.lblILColor14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor14.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor14.Location = New System.Drawing.Point(134, 86)
        Me.lblILColor14.Name = "lblILColor14"
        Me.lblILColor14.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor14.TabIndex = 18
        Me.lblILColor14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor13
        '
        Me.lblILColor13.BackColor = System.Drawing.Color.Teal
        Me.lblILColor13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor13.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor13.Location = New System.Drawing.Point(134, 68)
        Me.lblILColor13.Name = "lblILColor13"
        Me.lblILColor13.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor13.TabIndex = 17
        Me.lblILColor13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor12
        '
        Me.lblILColor12.BackColor = System.Drawing.Color.Aqua
        Me.lblILColor12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor12.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor12.Location = New System.Drawing.Point(134, 50)
        Me.lblILColor12.Name = "lblILColor12"
        Me.lblILColor12.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor12.TabIndex = 16
        Me.lblILColor12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor11
        '
        Me.lblILColor11.BackColor = System.Drawing.Color.Green
        Me.lblILColor11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor11.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor11.Location = New System.Drawing.Point(116, 104)
        Me.lblILColor11.Name = "lblILColor11"
        Me.lblILColor11.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor11.TabIndex = 15
        Me.lblILColor11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor10
        '
        Me.lblILColor10.BackColor = System.Drawing.Color.Lime
        Me.lblILColor10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor10.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor10.Location = New System.Drawing.Point(116, 86)
        Me.lblILColor10.Name = "lblILColor10"
        Me.lblILColor10.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor10.TabIndex = 14
        Me.lblILColor10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor9
        '
        Me.lblILColor9.BackColor = System.Drawing.Color.Olive
        Me.lblILColor9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor9.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor9.Location = New System.Drawing.Point(116, 68)
        Me.lblILColor9.Name = "lblILColor9"
        Me.lblILColor9.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor9.TabIndex = 13
        Me.lblILColor9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor8
        '
        Me.lblILColor8.BackColor = System.Drawing.Color.Yellow
        Me.lblILColor8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor8.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor8.Location = New System.Drawing.Point(116, 50)
        Me.lblILColor8.Name = "lblILColor8"
        Me.lblILColor8.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor8.TabIndex = 12
        Me.lblILColor8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor7
        '
        Me.lblILColor7.BackColor = System.Drawing.Color.Maroon
        Me.lblILColor7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor7.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor7.Location = New System.Drawing.Point(98, 104)
        Me.lblILColor7.Name = "lblILColor7"
        Me.lblILColor7.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor7.TabIndex = 11
        Me.lblILColor7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor6
        '
        Me.lblILColor6.BackColor = System.Drawing.Color.Red
        Me.lblILColor6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor6.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor6.Location = New System.Drawing.Point(98, 86)
        Me.lblILColor6.Name = "lblILColor6"
        Me.lblILColor6.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor6.TabIndex = 10
        Me.lblILColor6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor5
        '
        Me.lblILColor5.BackColor = System.Drawing.Color.Purple
        Me.lblILColor5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor5.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor5.Location = New System.Drawing.Point(98, 68)
        Me.lblILColor5.Name = "lblILColor5"
        Me.lblILColor5.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor5.TabIndex = 9
        Me.lblILColor5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor4
        '
        Me.lblILColor4.BackColor = System.Drawing.Color.Fuchsia
        Me.lblILColor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor4.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor4.Location = New System.Drawing.Point(98, 50)
        Me.lblILColor4.Name = "lblILColor4"
        Me.lblILColor4.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor4.TabIndex = 8
        Me.lblILColor4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor3
        '
        Me.lblILColor3.BackColor = System.Drawing.Color.Black
        Me.lblILColor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor3.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor3.Location = New System.Drawing.Point(80, 104)
        Me.lblILColor3.Name = "lblILColor3"
        Me.lblILColor3.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor3.TabIndex = 7
        Me.lblILColor3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor2
        '
        Me.lblILColor2.BackColor = System.Drawing.Color.DarkGray
        Me.lblILColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor2.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor2.Location = New System.Drawing.Point(80, 86)
        Me.lblILColor2.Name = "lblILColor2"
        Me.lblILColor2.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor2.TabIndex = 6
        Me.lblILColor2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor1
        '
        Me.lblILColor1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblILColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor1.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor1.Location = New System.Drawing.Point(80, 68)
        Me.lblILColor1.Name = "lblILColor1"
        Me.lblILColor1.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor1.TabIndex = 5
        Me.lblILColor1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblILColor0
        '
        Me.lblILColor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblILColor0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILColor0.ForeColor = System.Drawing.Color.Gray
        Me.lblILColor0.Location = New System.Drawing.Point(80, 50)
        Me.lblILColor0.Name = "lblILColor0"
        Me.lblILColor0.Size = New System.Drawing.Size(18, 18)
        Me.lblILColor0.TabIndex = 4
        Me.lblILColor0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColorCurrentText
        '
        Me.lblColorCurrentText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorCurrentText.ForeColor = System.Drawing.Color.Gray
        Me.lblColorCurrentText.Location = New System.Drawing.Point(3, 58)
        Me.lblColorCurrentText.Name = "lblColorCurrentText"
        Me.lblColorCurrentText.Size = New System.Drawing.Size(56, 16)
        Me.lblColorCurrentText.TabIndex = 3
        Me.lblColorCurrentText.Text = "Current"
        Me.lblColorCurrentText.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnApplyILColor
        '
        Me.btnApplyILColor.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyILColor.Enabled = False
        Me.btnApplyILColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyILColor.Location = New System.Drawing.Point(84, 128)
        Me.btnApplyILColor.Name = "btnApplyILColor"
        Me.btnApplyILColor.Size = New System.Drawing.Size(68, 24)
        Me.btnApplyILColor.TabIndex = 1
        Me.btnApplyILColor.Text = "Apply"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(8, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(144, 16)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Interaction Line Color"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtStatisticalOutput)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(688, 469)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Statistical Output"
        '
        'txtStatisticalOutput
        '
        Me.txtStatisticalOutput.BackColor = System.Drawing.Color.White
        Me.txtStatisticalOutput.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatisticalOutput.ForeColor = System.Drawing.Color.Black
        Me.txtStatisticalOutput.Location = New System.Drawing.Point(0, 0)
        Me.txtStatisticalOutput.MaxLength = 65000
        Me.txtStatisticalOutput.Multiline = True
        Me.txtStatisticalOutput.Name = "txtStatisticalOutput"
        Me.txtStatisticalOutput.ReadOnly = True
        Me.txtStatisticalOutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtStatisticalOutput.Size = New System.Drawing.Size(176, 128)
        Me.txtStatisticalOutput.TabIndex = 0
        Me.txtStatisticalOutput.Text = ""
        Me.txtStatisticalOutput.WordWrap = False
        '
        'PrintDialog
        '
        Me.PrintDialog.Document = Me.PrintDocument
        '
        'PrintDocument
        '
        Me.PrintDocument.DocumentName = "Interaction! Statistical Output"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(717, 466)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolBar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Interaction!"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelGraph.ResumeLayout(False)
        Me.PanelScale.ResumeLayout(False)
        Me.PanelLegendItemText.ResumeLayout(False)
        Me.PanelInteractionLineStyle.ResumeLayout(False)
        Me.PanelAntialiasing.ResumeLayout(False)
        Me.PanelSize.ResumeLayout(False)
        Me.PanelBorder.ResumeLayout(False)
        Me.PanelColor.ResumeLayout(False)
        Me.PanelText.ResumeLayout(False)
        Me.PanelVisibility.ResumeLayout(False)
        Me.PanelFont.ResumeLayout(False)
        Me.PanelInteractionLineColor.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
