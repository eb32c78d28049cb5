Partial Class UDataView
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        Dim DefaultDialogFormProvider1 As Keyoti.Thesaurus.Windows.DefaultDialogFormProvider
        Dim DefaultThesaurusControlProvider1 As Keyoti.Thesaurus.Windows.DefaultThesaurusControlProvider
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UDataView))
        DefaultDialogFormProvider1 = New Keyoti.Thesaurus.Windows.DefaultDialogFormProvider
        DefaultThesaurusControlProvider1 = New Keyoti.Thesaurus.Windows.DefaultThesaurusControlProvider
        Me.PanelPropertyGrid = New DevComponents.DotNetBar.PanelEx
        Me.PanelLeftPane = New DevComponents.DotNetBar.PanelEx
        Me.DataGridView1 = New DevComponents.DotNetBar.Controls.DataGridViewX
        Me.ColumnIndex = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
        Me.ColumnActive = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ColumnAnswer = New Keyoti.RapidSpell.Grid.AYTDataGridViewTextBoxColumn
        Me.ColumnPicture = New System.Windows.Forms.DataGridViewImageColumn
        Me.ColumnClue = New Keyoti.RapidSpell.Grid.AYTDataGridViewTextBoxColumn
        Me.ColumnAssignedColumn = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn
        Me.ColumnTag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItemTotalItems = New DevComponents.DotNetBar.LabelItem
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItemMinItems = New DevComponents.DotNetBar.LabelItem
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItemActiveItems = New DevComponents.DotNetBar.LabelItem
        Me.ContextMenuStripText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.DockSite4 = New DevComponents.DotNetBar.DockSite
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.PanelDockContainer1 = New DevComponents.DotNetBar.PanelDockContainer
        Me.ItemPanelOptions = New DevComponents.DotNetBar.ItemPanel
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItemCollapseAll = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItemExpandAll = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItemSaveOptions = New DevComponents.DotNetBar.ButtonItem
        Me.CheckBoxItemSaveOptions = New DevComponents.DotNetBar.CheckBoxItem
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem
        Me.DockSite8 = New DevComponents.DotNetBar.DockSite
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite
        Me.DockSite6 = New DevComponents.DotNetBar.DockSite
        Me.DockSite7 = New DevComponents.DotNetBar.DockSite
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite
        Me.DataGridViewSpellingManager1 = New Keyoti.RapidSpell.Grid.DataGridView_AYT_Manager
        Me.RapidSpellAsYouType1 = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.CommandCut = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandCopy = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandPaste = New DevComponents.DotNetBar.Command(Me.components)
        Me.Thesaurus1 = New Keyoti.Thesaurus.Windows.Thesaurus(Me.components)
        Me.CommandInsertRowAbove = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandInsertRowBelow = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandDeleteRow = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandSpelling = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandThesaurus = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandItemActivation = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandActivateAll = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandDeactivateAll = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandImportText = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandImportVocabList = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandQuickSymbols = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandCharacterMap = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandImport = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandGenerate = New DevComponents.DotNetBar.Command(Me.components)
        Me.CommandCopyAnswersToClues = New DevComponents.DotNetBar.Command(Me.components)
        Me.MySuperTooltip1 = New ZallaLor.SchoolhouseBingo3.MySuperTooltip
        Me.PanelLeftPane.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripText.SuspendLayout()
        Me.DockSite2.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Bar1.SuspendLayout()
        Me.PanelDockContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelPropertyGrid
        '
        Me.PanelPropertyGrid.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelPropertyGrid.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.PanelPropertyGrid.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPropertyGrid.Location = New System.Drawing.Point(0, 30)
        Me.PanelPropertyGrid.Name = "PanelPropertyGrid"
        Me.PanelPropertyGrid.Size = New System.Drawing.Size(283, 444)
        Me.PanelPropertyGrid.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelPropertyGrid.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelPropertyGrid.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelPropertyGrid.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelPropertyGrid.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelPropertyGrid.Style.GradientAngle = 90
        Me.PanelPropertyGrid.Style.LineAlignment = System.Drawing.StringAlignment.Near
        Me.PanelPropertyGrid.Style.MarginTop = 10
        Me.PanelPropertyGrid.TabIndex = 1
        '
        'PanelLeftPane
        '
        Me.PanelLeftPane.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelLeftPane.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.PanelLeftPane.Controls.Add(Me.DataGridView1)
        Me.PanelLeftPane.Controls.Add(Me.ItemPanel1)
        Me.PanelLeftPane.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelLeftPane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLeftPane.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeftPane.Name = "PanelLeftPane"
        Me.PanelLeftPane.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.PanelLeftPane.Size = New System.Drawing.Size(758, 500)
        Me.PanelLeftPane.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelLeftPane.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelLeftPane.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelLeftPane.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelLeftPane.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelLeftPane.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Right
        Me.PanelLeftPane.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelLeftPane.Style.GradientAngle = 90
        Me.PanelLeftPane.TabIndex = 5
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.ColumnHeadersHeight = 32
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnIndex, Me.ColumnActive, Me.ColumnAnswer, Me.ColumnPicture, Me.ColumnClue, Me.ColumnAssignedColumn, Me.ColumnTag})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.DataGridView1.Location = New System.Drawing.Point(0, 42)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.SelectAllSignVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(757, 457)
        Me.DataGridView1.TabIndex = 6
        '
        'ColumnIndex
        '
        Me.ColumnIndex.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnIndex.HeaderText = "Index"
        Me.ColumnIndex.Name = "ColumnIndex"
        Me.ColumnIndex.ReadOnly = True
        Me.ColumnIndex.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnIndex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColumnIndex.TextAlignment = System.Drawing.StringAlignment.Center
        Me.ColumnIndex.Width = 70
        Me.ColumnIndex.WordWrap = True
        '
        'ColumnActive
        '
        Me.ColumnActive.HeaderText = "Active"
        Me.ColumnActive.Name = "ColumnActive"
        Me.ColumnActive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnActive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColumnActive.Width = 80
        '
        'ColumnAnswer
        '
        Me.ColumnAnswer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnAnswer.HeaderText = "Answer"
        Me.ColumnAnswer.Name = "ColumnAnswer"
        Me.ColumnAnswer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ColumnPicture
        '
        Me.ColumnPicture.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = CType(resources.GetObject("DataGridViewCellStyle2.NullValue"), Object)
        Me.ColumnPicture.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColumnPicture.HeaderText = "Picture"
        Me.ColumnPicture.Image = My.Resources.Resources.Image16
        Me.ColumnPicture.Name = "ColumnPicture"
        Me.ColumnPicture.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnPicture.Width = 49
        '
        'ColumnClue
        '
        Me.ColumnClue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnClue.HeaderText = "Clue"
        Me.ColumnClue.Name = "ColumnClue"
        '
        'ColumnAssignedColumn
        '
        Me.ColumnAssignedColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnAssignedColumn.DisplayMember = "Text"
        Me.ColumnAssignedColumn.DropDownHeight = 106
        Me.ColumnAssignedColumn.DropDownWidth = 121
        Me.ColumnAssignedColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnAssignedColumn.HeaderText = "Column"
        Me.ColumnAssignedColumn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ColumnAssignedColumn.IntegralHeight = False
        Me.ColumnAssignedColumn.ItemHeight = 15
        Me.ColumnAssignedColumn.Name = "ColumnAssignedColumn"
        Me.ColumnAssignedColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnAssignedColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnAssignedColumn.Width = 90
        '
        'ColumnTag
        '
        Me.ColumnTag.HeaderText = "Tag"
        Me.ColumnTag.Name = "ColumnTag"
        Me.ColumnTag.Visible = False
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = -1
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = -1
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = -1
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.BackgroundStyle.PaddingLeft = 8
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.ItemContainer5, Me.ItemContainer4})
        Me.ItemPanel1.ItemSpacing = 25
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(757, 42)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel1.TabIndex = 34
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItemTotalItems})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'LabelItemTotalItems
        '
        Me.LabelItemTotalItems.Name = "LabelItemTotalItems"
        Me.MySuperTooltip1.SetSuperTooltip(Me.LabelItemTotalItems, New DevComponents.DotNetBar.SuperTooltipInfo("Total Data Items", "<a href=""Header"">Click here </a>for more help.", resources.GetString("LabelItemTotalItems.SuperTooltip"), Nothing, CType(resources.GetObject("LabelItemTotalItems.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.LabelItemTotalItems.Text = "Total Items:  0"
        '
        'ItemContainer5
        '
        Me.ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer5.BeginGroup = True
        Me.ItemContainer5.FixedSize = New System.Drawing.Size(0, 36)
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItemMinItems})
        Me.ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer5.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'LabelItemMinItems
        '
        Me.LabelItemMinItems.Name = "LabelItemMinItems"
        Me.MySuperTooltip1.SetSuperTooltip(Me.LabelItemMinItems, New DevComponents.DotNetBar.SuperTooltipInfo("Minimum Required Data Items", "<a href=""Header"">Click here </a>for more help.", resources.GetString("LabelItemMinItems.SuperTooltip"), Nothing, CType(resources.GetObject("LabelItemMinItems.SuperTooltip1"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.LabelItemMinItems.Text = "Minimum Active Items Required:  0"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.BeginGroup = True
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItemActiveItems})
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'LabelItemActiveItems
        '
        Me.LabelItemActiveItems.Name = "LabelItemActiveItems"
        Me.MySuperTooltip1.SetSuperTooltip(Me.LabelItemActiveItems, New DevComponents.DotNetBar.SuperTooltipInfo("Active Data Items", "<a href=""Header"">Click here </a>for more help.", "This value reflects the number of active data items. This value should always be equ" & _
                    "al to or greater than the Miniumum Required Data Items.", Nothing, CType(resources.GetObject("LabelItemActiveItems.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.LabelItemActiveItems.Text = "Active Items:  0"
        '
        'ContextMenuStripText
        '
        Me.ContextMenuStripText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator5})
        Me.ContextMenuStripText.Name = "ContextMenuStripText"
        Me.ContextMenuStripText.Size = New System.Drawing.Size(145, 104)
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Enabled = False
        Me.UndoToolStripMenuItem.Image = My.Resources.Resources.Undo16
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(141, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = My.Resources.Resources.Cut16
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = My.Resources.Resources.Copy16
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = My.Resources.Resources.Paste16
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(141, 6)
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.AllowUserBarCustomize = False
        Me.DotNetBarManager1.ApplyDocumentBarStyle = False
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
        Me.DotNetBarManager1.ShowCustomizeContextMenu = False
        Me.DotNetBarManager1.ShowFullMenusOnHover = False
        Me.DotNetBarManager1.ShowToolTips = False
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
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
        Me.DockSite4.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.DockSite4.Location = New System.Drawing.Point(0, 500)
        Me.DockSite4.Name = "DockSite4"
        Me.DockSite4.Size = New System.Drawing.Size(1050, 0)
        Me.DockSite4.TabIndex = 9
        Me.DockSite4.TabStop = False
        '
        'DockSite1
        '
        Me.DockSite1.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.DockSite1.Location = New System.Drawing.Point(0, 0)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(0, 500)
        Me.DockSite1.TabIndex = 6
        Me.DockSite1.TabStop = False
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Controls.Add(Me.Bar1)
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.Bar1, 289, 500)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.DockSite2.Location = New System.Drawing.Point(758, 0)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(292, 500)
        Me.DockSite2.TabIndex = 7
        Me.DockSite2.TabStop = False
        '
        'Bar1
        '
        Me.Bar1.AccessibleDescription = "DotNetBar Bar (Bar1)"
        Me.Bar1.AccessibleName = "DotNetBar Bar"
        Me.Bar1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.Bar1.AutoCreateCaptionMenu = False
        Me.Bar1.AutoSyncBarCaption = True
        Me.Bar1.CanCustomize = False
        Me.Bar1.CanDockBottom = False
        Me.Bar1.CanDockLeft = False
        Me.Bar1.CanDockRight = False
        Me.Bar1.CanDockTab = False
        Me.Bar1.CanDockTop = False
        Me.Bar1.CanReorderTabs = False
        Me.Bar1.CanUndock = False
        Me.Bar1.Controls.Add(Me.PanelDockContainer1)
        Me.Bar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem1})
        Me.Bar1.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.Bar1.Location = New System.Drawing.Point(3, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(289, 500)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.Bar1.TabIndex = 0
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Data Options"
        '
        'PanelDockContainer1
        '
        Me.PanelDockContainer1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.PanelDockContainer1.Controls.Add(Me.PanelPropertyGrid)
        Me.PanelDockContainer1.Controls.Add(Me.ItemPanelOptions)
        Me.PanelDockContainer1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelDockContainer1.Location = New System.Drawing.Point(3, 23)
        Me.PanelDockContainer1.Name = "PanelDockContainer1"
        Me.PanelDockContainer1.Size = New System.Drawing.Size(283, 474)
        Me.PanelDockContainer1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer1.Style.GradientAngle = 90
        Me.PanelDockContainer1.TabIndex = 0
        '
        'ItemPanelOptions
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
        Me.ItemPanelOptions.Size = New System.Drawing.Size(283, 30)
        Me.ItemPanelOptions.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanelOptions.TabIndex = 33
        Me.ItemPanelOptions.Text = "ItemPanel1"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemCollapseAll, Me.ButtonItemExpandAll})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonItemCollapseAll
        '
        Me.ButtonItemCollapseAll.Image = My.Resources.Resources.Collapse_All
        Me.ButtonItemCollapseAll.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItemCollapseAll.Name = "ButtonItemCollapseAll"
        Me.MySuperTooltip1.SetSuperTooltip(Me.ButtonItemCollapseAll, New DevComponents.DotNetBar.SuperTooltipInfo("Collapse All", "<a href=""Header"">Click here </a>for more help.", "Collapse all the options.", Nothing, CType(resources.GetObject("ButtonItemCollapseAll.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        '
        'ButtonItemExpandAll
        '
        Me.ButtonItemExpandAll.Image = My.Resources.Resources.Expand_All
        Me.ButtonItemExpandAll.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItemExpandAll.Name = "ButtonItemExpandAll"
        Me.MySuperTooltip1.SetSuperTooltip(Me.ButtonItemExpandAll, New DevComponents.DotNetBar.SuperTooltipInfo("Expand All", "<a href=""Header"">Click here </a>for more help.", "Expand all the options.", Nothing, CType(resources.GetObject("ButtonItemExpandAll.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemContainer1.BackgroundStyle.BorderLeftColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemContainer1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.BackgroundStyle.MarginLeft = 8
        Me.ItemContainer1.BackgroundStyle.PaddingLeft = 8
        Me.ItemContainer1.ItemSpacing = 4
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemSaveOptions, Me.CheckBoxItemSaveOptions})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonItemSaveOptions
        '
        Me.ButtonItemSaveOptions.Image = My.Resources.Resources.SaveOptions
        Me.ButtonItemSaveOptions.Name = "ButtonItemSaveOptions"
        Me.MySuperTooltip1.SetSuperTooltip(Me.ButtonItemSaveOptions, New DevComponents.DotNetBar.SuperTooltipInfo("Save Options", "<a href=""Header"">Click here </a>for more help.", "Save the current option settings.", Nothing, CType(resources.GetObject("ButtonItemSaveOptions.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.ButtonItemSaveOptions.Text = "Save Options"
        '
        'CheckBoxItemSaveOptions
        '
        Me.CheckBoxItemSaveOptions.Checked = True
        Me.CheckBoxItemSaveOptions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxItemSaveOptions.Name = "CheckBoxItemSaveOptions"
        Me.MySuperTooltip1.SetSuperTooltip(Me.CheckBoxItemSaveOptions, New DevComponents.DotNetBar.SuperTooltipInfo("Save Options on Close", "<a href=""Header"">Click here </a>for more help.", "If checked, the current option settings are automatically saved when the test is clo" & _
                    "sed.", Nothing, CType(resources.GetObject("CheckBoxItemSaveOptions.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.CheckBoxItemSaveOptions.Text = "Save options on close"
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Control = Me.PanelDockContainer1
        Me.DockContainerItem1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DockContainerItem1.Name = "DockContainerItem1"
        Me.DockContainerItem1.Text = "Data Options"
        '
        'DockSite8
        '
        Me.DockSite8.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite8.Location = New System.Drawing.Point(0, 500)
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.Size = New System.Drawing.Size(1050, 0)
        Me.DockSite8.TabIndex = 13
        Me.DockSite8.TabStop = False
        '
        'DockSite5
        '
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite5.Location = New System.Drawing.Point(0, 0)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(0, 500)
        Me.DockSite5.TabIndex = 10
        Me.DockSite5.TabStop = False
        '
        'DockSite6
        '
        Me.DockSite6.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite6.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite6.Location = New System.Drawing.Point(1050, 0)
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.Size = New System.Drawing.Size(0, 500)
        Me.DockSite6.TabIndex = 11
        Me.DockSite6.TabStop = False
        '
        'DockSite7
        '
        Me.DockSite7.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite7.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite7.Location = New System.Drawing.Point(0, 0)
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.Size = New System.Drawing.Size(1050, 0)
        Me.DockSite7.TabIndex = 12
        Me.DockSite7.TabStop = False
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.DockSite3.Location = New System.Drawing.Point(0, 0)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(1050, 0)
        Me.DockSite3.TabIndex = 8
        Me.DockSite3.TabStop = False
        '
        'DataGridViewSpellingManager1
        '
        Me.DataGridViewSpellingManager1.DataGridView = Me.DataGridView1
        Me.DataGridViewSpellingManager1.RapidSpellAsYouType = Me.RapidSpellAsYouType1
        '
        'RapidSpellAsYouType1
        '
        Me.RapidSpellAsYouType1.AddMenuText = "Add"
        Me.RapidSpellAsYouType1.AllowAnyCase = False
        Me.RapidSpellAsYouType1.AllowMixedCase = False
        Me.RapidSpellAsYouType1.AutoCorrectEnabled = True
        Me.RapidSpellAsYouType1.CheckAsYouType = True
        Me.RapidSpellAsYouType1.CheckCompoundWords = False
        Me.RapidSpellAsYouType1.CheckDisabledTextBoxes = False
        Me.RapidSpellAsYouType1.CheckReadOnlyTextBoxes = False
        Me.RapidSpellAsYouType1.ConsiderationRange = 500
        Me.RapidSpellAsYouType1.ContextMenuStripEnabled = True
        Me.RapidSpellAsYouType1.DictFilePath = Nothing
        Me.RapidSpellAsYouType1.FindCapitalizedSuggestions = False
        Me.RapidSpellAsYouType1.GUILanguage = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouType1.IgnoreAllMenuText = "Ignore All"
        Me.RapidSpellAsYouType1.IgnoreCapitalizedWords = False
        Me.RapidSpellAsYouType1.IgnoreIncorrectSentenceCapitalization = True
        Me.RapidSpellAsYouType1.IgnoreInEnglishLowerCaseI = False
        Me.RapidSpellAsYouType1.IgnoreMenuText = "Ignore"
        Me.RapidSpellAsYouType1.IgnoreURLsAndEmailAddresses = True
        Me.RapidSpellAsYouType1.IgnoreWordsWithDigits = True
        Me.RapidSpellAsYouType1.IgnoreXML = False
        Me.RapidSpellAsYouType1.IncludeUserDictionaryInSuggestions = False
        Me.RapidSpellAsYouType1.LanguageParser = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouType1.LookIntoHyphenatedText = True
        Me.RapidSpellAsYouType1.OptionsEnabled = False
        Me.RapidSpellAsYouType1.OptionsFileName = "RapidSpell_UserSettings.xml"
        Me.RapidSpellAsYouType1.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.Xml
        Me.RapidSpellAsYouType1.RemoveDuplicateWordText = "Remove duplicate word"
        Me.RapidSpellAsYouType1.SeparateHyphenWords = False
        Me.RapidSpellAsYouType1.ShowAddMenuOption = True
        Me.RapidSpellAsYouType1.ShowCutCopyPasteMenuOnTextBoxBase = True
        Me.RapidSpellAsYouType1.ShowSuggestionsContextMenu = True
        Me.RapidSpellAsYouType1.ShowSuggestionsWhenTextIsSelected = False
        Me.RapidSpellAsYouType1.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.PhoneticSuggestions
        Me.RapidSpellAsYouType1.SuggestSplitWords = True
        Me.RapidSpellAsYouType1.TextBoxBase = Nothing
        Me.RapidSpellAsYouType1.TextComponent = Nothing
        Me.RapidSpellAsYouType1.UnderlineColor = System.Drawing.Color.Red
        Me.RapidSpellAsYouType1.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.Solid
        Me.RapidSpellAsYouType1.UpdateAllTextBoxes = True
        Me.RapidSpellAsYouType1.UserDictionaryFile = Nothing
        Me.RapidSpellAsYouType1.V2Parser = True
        Me.RapidSpellAsYouType1.WarnDuplicates = True
        '
        'CommandCut
        '
        Me.CommandCut.Name = "CommandCut"
        '
        'CommandCopy
        '
        Me.CommandCopy.Name = "CommandCopy"
        '
        'CommandPaste
        '
        Me.CommandPaste.Name = "CommandPaste"
        '
        'Thesaurus1
        '
        Me.Thesaurus1.DialogFormProvider = DefaultDialogFormProvider1
        Me.Thesaurus1.TextBoxBase = Nothing
        Me.Thesaurus1.TextBoxBases = Nothing
        Me.Thesaurus1.ThesaurusControlProvider = DefaultThesaurusControlProvider1
        Me.Thesaurus1.ThirdPartyTextComponent = Nothing
        Me.Thesaurus1.ThirdPartyTextComponents = Nothing
        '
        'CommandInsertRowAbove
        '
        Me.CommandInsertRowAbove.Name = "CommandInsertRowAbove"
        '
        'CommandInsertRowBelow
        '
        Me.CommandInsertRowBelow.Name = "CommandInsertRowBelow"
        '
        'CommandDeleteRow
        '
        Me.CommandDeleteRow.Name = "CommandDeleteRow"
        '
        'CommandSpelling
        '
        Me.CommandSpelling.Name = "CommandSpelling"
        '
        'CommandThesaurus
        '
        Me.CommandThesaurus.Name = "CommandThesaurus"
        '
        'CommandItemActivation
        '
        Me.CommandItemActivation.Name = "CommandItemActivation"
        '
        'CommandActivateAll
        '
        Me.CommandActivateAll.Name = "CommandActivateAll"
        '
        'CommandDeactivateAll
        '
        Me.CommandDeactivateAll.Name = "CommandDeactivateAll"
        '
        'CommandImportText
        '
        Me.CommandImportText.Name = "CommandImportText"
        '
        'CommandImportVocabList
        '
        Me.CommandImportVocabList.Name = "CommandImportVocabList"
        '
        'CommandQuickSymbols
        '
        Me.CommandQuickSymbols.Name = "CommandQuickSymbols"
        '
        'CommandCharacterMap
        '
        Me.CommandCharacterMap.Name = "CommandCharacterMap"
        '
        'CommandImport
        '
        Me.CommandImport.Name = "CommandImport"
        '
        'CommandGenerate
        '
        Me.CommandGenerate.Name = "CommandGenerate"
        '
        'CommandCopyAnswersToClues
        '
        Me.CommandCopyAnswersToClues.Name = "CommandCopyAnswersToClues"
        '
        'MySuperTooltip1
        '
        Me.MySuperTooltip1.CheckTooltipPosition = False
        Me.MySuperTooltip1.DefaultTooltipSettings = New DevComponents.DotNetBar.SuperTooltipInfo("", "<a href=""Header"">Click here </a>for more help.", "", Nothing, CType(resources.GetObject("MySuperTooltip1.DefaultTooltipSettings"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lemon)
        Me.MySuperTooltip1.DelayTooltipHideDuration = 500
        Me.MySuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.MySuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(250, 55)
        Me.MySuperTooltip1.PositionBelowControl = False
        '
        'UDataView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelLeftPane)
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
        Me.Name = "UDataView"
        Me.Size = New System.Drawing.Size(1050, 500)
        Me.PanelLeftPane.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripText.ResumeLayout(False)
        Me.DockSite2.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Bar1.ResumeLayout(False)
        Me.PanelDockContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
