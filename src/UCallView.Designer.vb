<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCallView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCallView))
        Me.PanelLeft = New DevComponents.DotNetBar.PanelEx()
        Me.PanelDocumentBase = New DevComponents.DotNetBar.PanelEx()
        Me.PictureBoxCallView = New System.Windows.Forms.PictureBox()
        Me.ItemPanelNavigation = New DevComponents.DotNetBar.ItemPanel()
        Me.ButtonNavigateFirst = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonNavigatePrevious = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelNavigatePosition = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonNavigateNext = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonNavigateLast = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelPropertyGrid = New DevComponents.DotNetBar.PanelEx()
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.DockSite4 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.PanelDockContainer1 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.ItemPanelOptions = New DevComponents.DotNetBar.ItemPanel()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItemCollapseAll = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemExpandAll = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.CheckBoxItemSaveOptions = New DevComponents.DotNetBar.CheckBoxItem()
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockSite8 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite6 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite7 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite()
        Me.MySuperTooltip1 = New ZallaLor.SchoolhouseBingo3.MySuperTooltip()
        Me.ButtonItemSaveOptions = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemLoadOptions = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelLeft.SuspendLayout()
        Me.PanelDocumentBase.SuspendLayout()
        CType(Me.PictureBoxCallView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockSite2.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Bar1.SuspendLayout()
        Me.PanelDockContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLeft
        '
        Me.PanelLeft.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelLeft.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelLeft.Controls.Add(Me.PanelDocumentBase)
        Me.PanelLeft.Controls.Add(Me.ItemPanelNavigation)
        Me.PanelLeft.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.PanelLeft.Size = New System.Drawing.Size(758, 1038)
        Me.PanelLeft.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelLeft.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelLeft.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelLeft.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelLeft.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelLeft.Style.GradientAngle = 90
        Me.PanelLeft.TabIndex = 5
        Me.PanelLeft.Text = "PanelEx1"
        '
        'PanelDocumentBase
        '
        Me.PanelDocumentBase.AutoScroll = True
        Me.PanelDocumentBase.AutoScrollMargin = New System.Drawing.Size(10, 10)
        Me.PanelDocumentBase.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelDocumentBase.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDocumentBase.Controls.Add(Me.PictureBoxCallView)
        Me.PanelDocumentBase.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelDocumentBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDocumentBase.Location = New System.Drawing.Point(0, 44)
        Me.PanelDocumentBase.Name = "PanelDocumentBase"
        Me.PanelDocumentBase.Size = New System.Drawing.Size(757, 993)
        Me.PanelDocumentBase.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDocumentBase.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDocumentBase.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDocumentBase.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelDocumentBase.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.None
        Me.PanelDocumentBase.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelDocumentBase.Style.GradientAngle = 90
        Me.PanelDocumentBase.TabIndex = 1
        '
        'PictureBoxCallView
        '
        Me.PictureBoxCallView.BackColor = System.Drawing.Color.White
        Me.PictureBoxCallView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxCallView.Location = New System.Drawing.Point(9, 9)
        Me.PictureBoxCallView.Name = "PictureBoxCallView"
        Me.PictureBoxCallView.Size = New System.Drawing.Size(694, 888)
        Me.PictureBoxCallView.TabIndex = 0
        Me.PictureBoxCallView.TabStop = False
        '
        'ItemPanelNavigation
        '
        '
        '
        '
        Me.ItemPanelNavigation.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.ItemPanelNavigation.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.ItemPanelNavigation.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelNavigation.BackgroundStyle.BorderBottomColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanelNavigation.BackgroundStyle.BorderLeftColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.ItemPanelNavigation.BackgroundStyle.BorderRightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.ItemPanelNavigation.BackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.ItemPanelNavigation.BackgroundStyle.BorderTopWidth = -1
        Me.ItemPanelNavigation.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanelNavigation.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelNavigation.ContainerControlProcessDialogKey = True
        Me.ItemPanelNavigation.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanelNavigation.DragDropSupport = True
        Me.ItemPanelNavigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonNavigateFirst, Me.ButtonNavigatePrevious, Me.LabelNavigatePosition, Me.ButtonNavigateNext, Me.ButtonNavigateLast})
        Me.ItemPanelNavigation.ItemSpacing = 2
        Me.ItemPanelNavigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanelNavigation.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanelNavigation.Name = "ItemPanelNavigation"
        Me.ItemPanelNavigation.Size = New System.Drawing.Size(757, 44)
        Me.ItemPanelNavigation.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanelNavigation.TabIndex = 3
        Me.ItemPanelNavigation.TabStop = False
        '
        'ButtonNavigateFirst
        '
        Me.ButtonNavigateFirst.Image = My.Resources.DB_First
        Me.ButtonNavigateFirst.Name = "ButtonNavigateFirst"
        '
        'ButtonNavigatePrevious
        '
        Me.ButtonNavigatePrevious.Image = My.Resources.DB_Previous
        Me.ButtonNavigatePrevious.Name = "ButtonNavigatePrevious"
        '
        'LabelNavigatePosition
        '
        Me.LabelNavigatePosition.Name = "LabelNavigatePosition"
        Me.LabelNavigatePosition.Text = "1 of 1"
        '
        'ButtonNavigateNext
        '
        Me.ButtonNavigateNext.Image = My.Resources.DB_Next
        Me.ButtonNavigateNext.Name = "ButtonNavigateNext"
        '
        'ButtonNavigateLast
        '
        Me.ButtonNavigateLast.Image = My.Resources.DB_Last
        Me.ButtonNavigateLast.Name = "ButtonNavigateLast"
        '
        'PanelPropertyGrid
        '
        Me.PanelPropertyGrid.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelPropertyGrid.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelPropertyGrid.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPropertyGrid.Location = New System.Drawing.Point(0, 26)
        Me.PanelPropertyGrid.Name = "PanelPropertyGrid"
        Me.PanelPropertyGrid.Size = New System.Drawing.Size(283, 986)
        Me.PanelPropertyGrid.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelPropertyGrid.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelPropertyGrid.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelPropertyGrid.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelPropertyGrid.Style.GradientAngle = 90
        Me.PanelPropertyGrid.TabIndex = 1
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.DotNetBarManager1.BottomDockSite = Me.DockSite4
        Me.DotNetBarManager1.EnableFullSizeDock = False
        Me.DotNetBarManager1.LeftDockSite = Me.DockSite1
        Me.DotNetBarManager1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.DotNetBarManager1.ParentForm = Nothing
        Me.DotNetBarManager1.ParentUserControl = Me
        Me.DotNetBarManager1.RightDockSite = Me.DockSite2
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DotNetBarManager1.ToolbarBottomDockSite = Me.DockSite8
        Me.DotNetBarManager1.ToolbarLeftDockSite = Me.DockSite5
        Me.DotNetBarManager1.ToolbarRightDockSite = Me.DockSite6
        Me.DotNetBarManager1.ToolbarTopDockSite = Me.DockSite7
        Me.DotNetBarManager1.TopDockSite = Me.DockSite3
        '
        'DockSite4
        '
        Me.DockSite4.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite4.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite4.Location = New System.Drawing.Point(0, 1038)
        Me.DockSite4.Name = "DockSite4"
        Me.DockSite4.Size = New System.Drawing.Size(1050, 0)
        Me.DockSite4.TabIndex = 10
        Me.DockSite4.TabStop = False
        '
        'DockSite1
        '
        Me.DockSite1.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite1.Location = New System.Drawing.Point(0, 0)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(0, 1038)
        Me.DockSite1.TabIndex = 7
        Me.DockSite1.TabStop = False
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Controls.Add(Me.Bar1)
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.Bar1, 289, 1038)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.DockSite2.Location = New System.Drawing.Point(758, 0)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(292, 1038)
        Me.DockSite2.TabIndex = 8
        Me.DockSite2.TabStop = False
        '
        'Bar1
        '
        Me.Bar1.AccessibleDescription = "DotNetBar Bar (Bar1)"
        Me.Bar1.AccessibleName = "DotNetBar Bar"
        Me.Bar1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Bar1.AutoSyncBarCaption = True
        Me.Bar1.CanCustomize = False
        Me.Bar1.CanDockBottom = False
        Me.Bar1.CanDockLeft = False
        Me.Bar1.CanDockRight = False
        Me.Bar1.CanDockTab = False
        Me.Bar1.CanDockTop = False
        Me.Bar1.CanReorderTabs = False
        Me.Bar1.CanUndock = False
        Me.Bar1.CloseSingleTab = True
        Me.Bar1.Controls.Add(Me.PanelDockContainer1)
        Me.Bar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem1})
        Me.Bar1.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.Bar1.Location = New System.Drawing.Point(3, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(289, 1038)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 0
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Call Sheet Options"
        '
        'PanelDockContainer1
        '
        Me.PanelDockContainer1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer1.Controls.Add(Me.PanelPropertyGrid)
        Me.PanelDockContainer1.Controls.Add(Me.ItemPanelOptions)
        Me.PanelDockContainer1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelDockContainer1.Location = New System.Drawing.Point(3, 23)
        Me.PanelDockContainer1.Name = "PanelDockContainer1"
        Me.PanelDockContainer1.Size = New System.Drawing.Size(283, 1012)
        Me.PanelDockContainer1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.PanelDockContainer1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer1.Style.GradientAngle = 90
        Me.PanelDockContainer1.TabIndex = 0
        '
        'ItemPanelOptions
        '
        '
        '
        '
        Me.ItemPanelOptions.BackgroundStyle.BorderBottomWidth = -1
        Me.ItemPanelOptions.BackgroundStyle.BorderLeftWidth = -1
        Me.ItemPanelOptions.BackgroundStyle.BorderRightWidth = -1
        Me.ItemPanelOptions.BackgroundStyle.BorderTopWidth = -1
        Me.ItemPanelOptions.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanelOptions.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelOptions.ContainerControlProcessDialogKey = True
        Me.ItemPanelOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanelOptions.DragDropSupport = True
        Me.ItemPanelOptions.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2, Me.ItemContainer1})
        Me.ItemPanelOptions.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanelOptions.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanelOptions.Name = "ItemPanelOptions"
        Me.ItemPanelOptions.Size = New System.Drawing.Size(283, 26)
        Me.ItemPanelOptions.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanelOptions.TabIndex = 34
        Me.ItemPanelOptions.Text = "ItemPanel1"
        '
        'ItemContainer2
        '
        '
        '
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemCollapseAll, Me.ButtonItemExpandAll})
        '
        '
        '
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonItemCollapseAll
        '
        Me.ButtonItemCollapseAll.Image = My.Resources.Collapse_All
        Me.ButtonItemCollapseAll.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItemCollapseAll.Name = "ButtonItemCollapseAll"
        Me.MySuperTooltip1.SetSuperTooltip(Me.ButtonItemCollapseAll, New DevComponents.DotNetBar.SuperTooltipInfo("Collapse All", "<a href=""Header"">Click here </a>for more help.", "Collapse all the options.", Nothing, CType(resources.GetObject("ButtonItemCollapseAll.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        '
        'ButtonItemExpandAll
        '
        Me.ButtonItemExpandAll.Image = My.Resources.Expand_All
        Me.ButtonItemExpandAll.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItemExpandAll.Name = "ButtonItemExpandAll"
        Me.MySuperTooltip1.SetSuperTooltip(Me.ButtonItemExpandAll, New DevComponents.DotNetBar.SuperTooltipInfo("Expand All", "<a href=""Header"">Click here </a>for more help.", "Expand all the options.", Nothing, CType(resources.GetObject("ButtonItemExpandAll.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        '
        'ItemContainer1
        '
        '
        '
        '
        Me.ItemContainer1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemContainer1.BackgroundStyle.BorderLeftColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemContainer1.BackgroundStyle.BorderLeftWidth = 1
        '
        '
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.BackgroundStyle.MarginLeft = 8
        Me.ItemContainer1.BackgroundStyle.PaddingLeft = 8
        Me.ItemContainer1.ItemSpacing = 4
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemSaveOptions, Me.ButtonItemLoadOptions, Me.CheckBoxItemSaveOptions})
        '
        '
        '
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'CheckBoxItemSaveOptions
        '
        Me.CheckBoxItemSaveOptions.Checked = True
        Me.CheckBoxItemSaveOptions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxItemSaveOptions.Name = "CheckBoxItemSaveOptions"
        Me.MySuperTooltip1.SetSuperTooltip(Me.CheckBoxItemSaveOptions, New DevComponents.DotNetBar.SuperTooltipInfo("Save Options on Close", "<a href=""Header"">Click here </a>for more help.", "If checked, the current option settings are automatically saved when the test is " & _
                "closed.", Nothing, CType(resources.GetObject("CheckBoxItemSaveOptions.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        Me.CheckBoxItemSaveOptions.Text = "Save options on close"
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Control = Me.PanelDockContainer1
        Me.DockContainerItem1.Name = "DockContainerItem1"
        Me.DockContainerItem1.Text = "Call Sheet Options"
        '
        'DockSite8
        '
        Me.DockSite8.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite8.Location = New System.Drawing.Point(0, 1038)
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.Size = New System.Drawing.Size(1050, 0)
        Me.DockSite8.TabIndex = 14
        Me.DockSite8.TabStop = False
        '
        'DockSite5
        '
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite5.Location = New System.Drawing.Point(0, 0)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(0, 1038)
        Me.DockSite5.TabIndex = 11
        Me.DockSite5.TabStop = False
        '
        'DockSite6
        '
        Me.DockSite6.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite6.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite6.Location = New System.Drawing.Point(1050, 0)
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.Size = New System.Drawing.Size(0, 1038)
        Me.DockSite6.TabIndex = 12
        Me.DockSite6.TabStop = False
        '
        'DockSite7
        '
        Me.DockSite7.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite7.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite7.Location = New System.Drawing.Point(0, 0)
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.Size = New System.Drawing.Size(1050, 0)
        Me.DockSite7.TabIndex = 13
        Me.DockSite7.TabStop = False
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite3.Location = New System.Drawing.Point(0, 0)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(1050, 0)
        Me.DockSite3.TabIndex = 9
        Me.DockSite3.TabStop = False
        '
        'MySuperTooltip1
        '
        Me.MySuperTooltip1.CheckTooltipPosition = False
        Me.MySuperTooltip1.DefaultTooltipSettings = New DevComponents.DotNetBar.SuperTooltipInfo("", "<a href=""Header"">Click here </a>for more help.", "", Nothing, CType(resources.GetObject("MySuperTooltip1.DefaultTooltipSettings"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.System)
        Me.MySuperTooltip1.DelayTooltipHideDuration = 500
        Me.MySuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.MySuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(250, 55)
        Me.MySuperTooltip1.PositionBelowControl = False
        '
        'ButtonItemSaveOptions
        '
        Me.ButtonItemSaveOptions.Image = My.Resources.SaveOptions
        Me.ButtonItemSaveOptions.Name = "ButtonItemSaveOptions"
        Me.MySuperTooltip1.SetSuperTooltip(Me.ButtonItemSaveOptions, New DevComponents.DotNetBar.SuperTooltipInfo("Save Options", "<a href=""Header"">Click here </a>for more help.", "Save the current option settings.", Nothing, CType(resources.GetObject("ButtonItemSaveOptions.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        Me.ButtonItemSaveOptions.Text = "Save Options"
        '
        'ButtonItemLoadOptions
        '
        Me.ButtonItemLoadOptions.Image = My.Resources.ApplyOptions
        Me.ButtonItemLoadOptions.Name = "ButtonItemLoadOptions"
        Me.MySuperTooltip1.SetSuperTooltip(Me.ButtonItemLoadOptions, New DevComponents.DotNetBar.SuperTooltipInfo("Load Options", "<a href=""Header"">Click here </a>for more help.", "Load the currently saved options.", Nothing, CType(resources.GetObject("ButtonItemLoadOptions.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
        Me.ButtonItemLoadOptions.Text = "Load Options"
        '
        'UCallView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.DockSite1)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.DockSite4)
        Me.Controls.Add(Me.DockSite5)
        Me.Controls.Add(Me.DockSite6)
        Me.Controls.Add(Me.DockSite7)
        Me.Controls.Add(Me.DockSite8)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "UCallView"
        Me.Size = New System.Drawing.Size(1050, 1038)
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelDocumentBase.ResumeLayout(False)
        CType(Me.PictureBoxCallView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockSite2.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Bar1.ResumeLayout(False)
        Me.PanelDockContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelLeft As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelDocumentBase As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PictureBoxCallView As System.Windows.Forms.PictureBox
    Friend WithEvents PanelPropertyGrid As DevComponents.DotNetBar.PanelEx
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents DockSite4 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite1 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite2 As DevComponents.DotNetBar.DockSite
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents PanelDockContainer1 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem1 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockSite3 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite5 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite6 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite7 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite8 As DevComponents.DotNetBar.DockSite
    Friend WithEvents ItemPanelNavigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonNavigateFirst As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonNavigatePrevious As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelNavigatePosition As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonNavigateNext As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonNavigateLast As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemPanelOptions As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItemCollapseAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemExpandAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents CheckBoxItemSaveOptions As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents MySuperTooltip1 As ZallaLor.SchoolhouseBingo3.MySuperTooltip
    Friend WithEvents ButtonItemSaveOptions As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemLoadOptions As DevComponents.DotNetBar.ButtonItem

End Class
