<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWorkspace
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
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.ItemPanelCommands = New DevComponents.DotNetBar.ItemPanel()
        Me.ItemPanelDataCommands = New DevComponents.DotNetBar.ItemPanel()
        Me.ItemPanelRecent = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItemRecent = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItemZoom = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItemNew = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemOpen = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemSave = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemSaveAs = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemClose = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemPageSetup = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemHeader = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemFooter = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemGenerate = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemReshuffle = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemZoomPage = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemZoomWidth = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemZoomOut = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemZoomIn = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemOptions = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemCalendar = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemTesting = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemUpdate = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemHelp = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemExit = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemSpelling = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemThesaurus = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemItemActivation = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemActivateAll = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemDeactivateAll = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemInsertRowAbove = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemInsertRowBelow = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemDeleteRow = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemImportWordList = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemImportText = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemSymbols = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemCopyToClues = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemCut = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemCopy = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemPaste = New DevComponents.DotNetBar.ButtonItem()
        Me.TabControlDocuments = New DevComponents.DotNetBar.SuperTabControl()
        Me.TabControlPanelStart = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.TabItemStart = New DevComponents.DotNetBar.SuperTabItem()
        Me.TimerSaveReminder = New System.Windows.Forms.Timer(Me.components)
        CType(Me.TabControlDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlDocuments.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemPanelCommands
        '
        Me.ItemPanelCommands.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanelCommands.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelCommands.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanelCommands.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemNew, Me.ButtonItemOpen, Me.ButtonItemSave, Me.ButtonItemSaveAs, Me.ButtonItemClose, Me.ButtonItemPrint, Me.ButtonItemPageSetup, Me.ButtonItemHeader, Me.ButtonItemFooter, Me.ButtonItemGenerate, Me.ButtonItemReshuffle, Me.ButtonItemZoomPage, Me.ButtonItemZoomWidth, Me.ButtonItemZoomOut, Me.ButtonItemZoomIn, Me.LabelItemZoom, Me.ButtonItemOptions, Me.ButtonItemCalendar, Me.ButtonItemTesting, Me.ButtonItemUpdate, Me.ButtonItemHelp, Me.ButtonItemExit})
        Me.ItemPanelCommands.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Horizontal
        Me.ItemPanelCommands.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanelCommands.Name = "ItemPanelCommands"
        Me.ItemPanelCommands.Size = New System.Drawing.Size(1184, 90)
        Me.ItemPanelCommands.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanelCommands.TabIndex = 0
        '
        'ItemPanelDataCommands
        '
        Me.ItemPanelDataCommands.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanelDataCommands.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelDataCommands.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanelDataCommands.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemSpelling, Me.ButtonItemThesaurus, Me.ButtonItemItemActivation, Me.ButtonItemActivateAll, Me.ButtonItemDeactivateAll, Me.ButtonItemInsertRowAbove, Me.ButtonItemInsertRowBelow, Me.ButtonItemDeleteRow, Me.ButtonItemImportWordList, Me.ButtonItemImportText, Me.ButtonItemSymbols, Me.ButtonItemCopyToClues, Me.ButtonItemCut, Me.ButtonItemCopy, Me.ButtonItemPaste})
        Me.ItemPanelDataCommands.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Horizontal
        Me.ItemPanelDataCommands.Location = New System.Drawing.Point(0, 60)
        Me.ItemPanelDataCommands.Name = "ItemPanelDataCommands"
        Me.ItemPanelDataCommands.Size = New System.Drawing.Size(1184, 60)
        Me.ItemPanelDataCommands.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanelDataCommands.TabIndex = 3
        '
        'ItemPanelRecent
        '
        Me.ItemPanelRecent.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanelRecent.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelRecent.Dock = System.Windows.Forms.DockStyle.Left
        Me.ItemPanelRecent.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItemRecent})
        Me.ItemPanelRecent.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanelRecent.Location = New System.Drawing.Point(0, 60)
        Me.ItemPanelRecent.Name = "ItemPanelRecent"
        Me.ItemPanelRecent.Size = New System.Drawing.Size(200, 701)
        Me.ItemPanelRecent.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanelRecent.TabIndex = 1
        '
        'LabelItemRecent
        '
        Me.LabelItemRecent.Name = "LabelItemRecent"
        Me.LabelItemRecent.Text = "Recent Games"
        '
        'LabelItemZoom
        '
        Me.LabelItemZoom.Name = "LabelItemZoom"
        Me.LabelItemZoom.Text = "Zoom:"
        '
        'ButtonItemNew
        '
        Me.ButtonItemNew.Name = "ButtonItemNew"
        Me.ButtonItemNew.Text = "&New"
        '
        'ButtonItemOpen
        '
        Me.ButtonItemOpen.Name = "ButtonItemOpen"
        Me.ButtonItemOpen.Text = "&Open"
        '
        'ButtonItemSave
        '
        Me.ButtonItemSave.Name = "ButtonItemSave"
        Me.ButtonItemSave.Text = "&Save"
        '
        'ButtonItemSaveAs
        '
        Me.ButtonItemSaveAs.Name = "ButtonItemSaveAs"
        Me.ButtonItemSaveAs.Text = "Save &As"
        '
        'ButtonItemClose
        '
        Me.ButtonItemClose.Name = "ButtonItemClose"
        Me.ButtonItemClose.Text = "&Close"
        '
        'ButtonItemPrint
        '
        Me.ButtonItemPrint.Name = "ButtonItemPrint"
        Me.ButtonItemPrint.Text = "&Print"
        '
        'ButtonItemPageSetup
        '
        Me.ButtonItemPageSetup.Name = "ButtonItemPageSetup"
        Me.ButtonItemPageSetup.Text = "Page Set&up"
        '
        'ButtonItemHeader
        '
        Me.ButtonItemHeader.Name = "ButtonItemHeader"
        Me.ButtonItemHeader.Text = "&Header"
        '
        'ButtonItemFooter
        '
        Me.ButtonItemFooter.Name = "ButtonItemFooter"
        Me.ButtonItemFooter.Text = "&Footer"
        '
        'ButtonItemGenerate
        '
        Me.ButtonItemGenerate.Name = "ButtonItemGenerate"
        Me.ButtonItemGenerate.Text = "&Generate"
        '
        'ButtonItemReshuffle
        '
        Me.ButtonItemReshuffle.Name = "ButtonItemReshuffle"
        Me.ButtonItemReshuffle.Text = "&Reshuffle"
        '
        'ButtonItemZoomPage
        '
        Me.ButtonItemZoomPage.Name = "ButtonItemZoomPage"
        Me.ButtonItemZoomPage.Text = "Whole Page"
        '
        'ButtonItemZoomWidth
        '
        Me.ButtonItemZoomWidth.Name = "ButtonItemZoomWidth"
        Me.ButtonItemZoomWidth.Text = "Page Width"
        '
        'ButtonItemZoomOut
        '
        Me.ButtonItemZoomOut.Name = "ButtonItemZoomOut"
        Me.ButtonItemZoomOut.Text = "Zoom Out"
        '
        'ButtonItemZoomIn
        '
        Me.ButtonItemZoomIn.Name = "ButtonItemZoomIn"
        Me.ButtonItemZoomIn.Text = "Zoom In"
        '
        'ButtonItemOptions
        '
        Me.ButtonItemOptions.Name = "ButtonItemOptions"
        Me.ButtonItemOptions.Text = "Op&tions"
        '
        'ButtonItemCalendar
        '
        Me.ButtonItemCalendar.Name = "ButtonItemCalendar"
        Me.ButtonItemCalendar.Text = "Ca&lendar"
        '
        'ButtonItemTesting
        '
        Me.ButtonItemTesting.Name = "ButtonItemTesting"
        Me.ButtonItemTesting.Text = "Testing"
        '
        'ButtonItemUpdate
        '
        Me.ButtonItemUpdate.Name = "ButtonItemUpdate"
        Me.ButtonItemUpdate.Text = "Up&date"
        '
        'ButtonItemHelp
        '
        Me.ButtonItemHelp.Name = "ButtonItemHelp"
        Me.ButtonItemHelp.Text = "Help"
        '
        'ButtonItemExit
        '
        Me.ButtonItemExit.Name = "ButtonItemExit"
        Me.ButtonItemExit.Text = "E&xit"
        '
        'ButtonItemSpelling
        '
        Me.ButtonItemSpelling.Name = "ButtonItemSpelling"
        Me.ButtonItemSpelling.Text = "Spelling"
        '
        'ButtonItemThesaurus
        '
        Me.ButtonItemThesaurus.Name = "ButtonItemThesaurus"
        Me.ButtonItemThesaurus.Text = "Thesaurus"
        '
        'ButtonItemItemActivation
        '
        Me.ButtonItemItemActivation.Name = "ButtonItemItemActivation"
        Me.ButtonItemItemActivation.Text = "Select Active Items"
        '
        'ButtonItemActivateAll
        '
        Me.ButtonItemActivateAll.Name = "ButtonItemActivateAll"
        Me.ButtonItemActivateAll.Text = "Activate All"
        '
        'ButtonItemDeactivateAll
        '
        Me.ButtonItemDeactivateAll.Name = "ButtonItemDeactivateAll"
        Me.ButtonItemDeactivateAll.Text = "Deactivate All"
        '
        'ButtonItemInsertRowAbove
        '
        Me.ButtonItemInsertRowAbove.Name = "ButtonItemInsertRowAbove"
        Me.ButtonItemInsertRowAbove.Text = "Insert Row Above"
        '
        'ButtonItemInsertRowBelow
        '
        Me.ButtonItemInsertRowBelow.Name = "ButtonItemInsertRowBelow"
        Me.ButtonItemInsertRowBelow.Text = "Insert Row Below"
        '
        'ButtonItemDeleteRow
        '
        Me.ButtonItemDeleteRow.Name = "ButtonItemDeleteRow"
        Me.ButtonItemDeleteRow.Text = "Delete Row"
        '
        'ButtonItemImportWordList
        '
        Me.ButtonItemImportWordList.Name = "ButtonItemImportWordList"
        Me.ButtonItemImportWordList.Text = "Import Word List"
        '
        'ButtonItemImportText
        '
        Me.ButtonItemImportText.Name = "ButtonItemImportText"
        Me.ButtonItemImportText.Text = "Import Text"
        '
        'ButtonItemSymbols
        '
        Me.ButtonItemSymbols.Name = "ButtonItemSymbols"
        Me.ButtonItemSymbols.Text = "Symbols"
        '
        'ButtonItemCopyToClues
        '
        Me.ButtonItemCopyToClues.Name = "ButtonItemCopyToClues"
        Me.ButtonItemCopyToClues.Text = "Copy Answers to Clues"
        '
        'ButtonItemCut
        '
        Me.ButtonItemCut.Name = "ButtonItemCut"
        Me.ButtonItemCut.Text = "Cut"
        '
        'ButtonItemCopy
        '
        Me.ButtonItemCopy.Name = "ButtonItemCopy"
        Me.ButtonItemCopy.Text = "Copy"
        '
        'ButtonItemPaste
        '
        Me.ButtonItemPaste.Name = "ButtonItemPaste"
        Me.ButtonItemPaste.Text = "Paste"
        '
        'TabControlDocuments
        '
        Me.TabControlDocuments.Controls.Add(Me.TabControlPanelStart)
        Me.TabControlDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlDocuments.Location = New System.Drawing.Point(200, 60)
        Me.TabControlDocuments.Name = "TabControlDocuments"
        Me.TabControlDocuments.ReorderTabsEnabled = False
        Me.TabControlDocuments.SelectedTabIndex = 0
        Me.TabControlDocuments.Size = New System.Drawing.Size(984, 701)
        Me.TabControlDocuments.TabIndex = 2
        Me.TabControlDocuments.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabItemStart})
        Me.TabControlDocuments.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        '
        'TabControlPanelStart
        '
        Me.TabControlPanelStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanelStart.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanelStart.Name = "TabControlPanelStart"
        Me.TabControlPanelStart.Size = New System.Drawing.Size(984, 676)
        Me.TabControlPanelStart.TabIndex = 1
        Me.TabControlPanelStart.TabItem = Me.TabItemStart
        '
        'TabItemStart
        '
        Me.TabItemStart.AttachedControl = Me.TabControlPanelStart
        Me.TabItemStart.GlobalItem = False
        Me.TabItemStart.Name = "TabItemStart"
        Me.TabItemStart.Text = "Start Page"
        '
        'FormWorkspace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1184, 761)
        Me.Controls.Add(Me.TabControlDocuments)
        Me.Controls.Add(Me.ItemPanelRecent)
        Me.Controls.Add(Me.ItemPanelDataCommands)
        Me.Controls.Add(Me.ItemPanelCommands)
        Me.KeyPreview = True
        Me.Name = "FormWorkspace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Schoolhouse Bingo"
        CType(Me.TabControlDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlDocuments.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager
    Friend WithEvents ItemPanelCommands As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ItemPanelDataCommands As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ItemPanelRecent As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents LabelItemRecent As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItemZoom As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonItemNew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemOpen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemSaveAs As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemPageSetup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemHeader As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemFooter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemGenerate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemReshuffle As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemZoomPage As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemZoomWidth As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemZoomOut As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemZoomIn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemOptions As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemCalendar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemTesting As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemUpdate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemHelp As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemSpelling As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemThesaurus As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemItemActivation As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemActivateAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemDeactivateAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemInsertRowAbove As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemInsertRowBelow As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemDeleteRow As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemImportWordList As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemImportText As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemSymbols As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemCopyToClues As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemCut As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemCopy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItemPaste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TabControlDocuments As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents TabControlPanelStart As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItemStart As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TimerSaveReminder As System.Windows.Forms.Timer
End Class
