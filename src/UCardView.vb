' Generates randomized cards from a game's data items, lays them out on printable card-sheet
' pages, previews one page at a time and prints them. CreateView, a Generate request from the
' property grid or a reload of options runs ProcessData, which fills DataCards with a fresh,
' shuffled card per table slot. BuildView then rebuilds Pages from MyProperties, copies the cards
' into the page tables with LoadCardData, redraws the current page into a zoomed bitmap and
' refreshes the navigation buttons. Page size comes from MyPrintDocument through SetPageDimensions
' into BoundsWidth and BoundsHeight, which drive both the page layout and the preview size.
' Printing draws the same Pages objects again, with m_printPageCount as the page cursor, and
' options persist as XML in the application data folder.
Imports ZallaLor.SchoolhouseBingo3.MyCollections

Public Class UCardView
  '--------------------------------------------------------------------------------
  ' Primary Graphics Objects
  '--------------------------------------------------------------------------------
  Private MyGraphics As Graphics
  '--------------------------------------------------------------------------------
  ' Global Objects
  '--------------------------------------------------------------------------------
  Public WithEvents MyPrintDocument As New Printing.PrintDocument
  ''' <summary>
  ''' Raises OnRefresh, OnGenerate and OnEdit, which the constructor wires to this control's
  ''' handlers before calling Setup.
  ''' </summary>
  Public WithEvents MyPropertyGrid As New MyPropertyGridCollection
  '--------------------------------------------------------------------------------
  ' Event Declarations
  '--------------------------------------------------------------------------------
  Public Event CardViewChangedEvent As EventHandler(Of EventArgs)
  '--------------------------------------------------------------------------------
  ' Private Objects
  '--------------------------------------------------------------------------------
  Private m_isLoading As Boolean = True
  ''' <summary>
  ''' Zero-based index of the next page to print. PrintDocuments sets it from FromPage, and the
  ''' PrintPage handler resets it to 0 when the job ends.
  ''' </summary>
  Private m_printPageCount As Integer
  '--------------------------------------------------------------------------------
  ' Private Properties
  '--------------------------------------------------------------------------------
  Private _myProperties As New CardSheetProperties
  Private _dataItems As GameDataCollection
  Private _dataCards As New DataCardCollection
  ''' <summary>
  ''' Default page size used until SetPageDimensions replaces it from the printer's paper size. The
  ''' same pair is the fallback SetPageDimensions uses for sizes under 200.
  ''' </summary>
  Private _boundsWidth As Integer = 850
  Private _boundsHeight As Integer = 1100
  Private _pages As New CardPageCollection
  ''' <summary>
  ''' Zero-based index into Pages. DrawPage pulls it back to the last page if it points past the
  ''' end, and BuildCardSheetPages resets it to 0.
  ''' </summary>
  Private _currentPage As Integer
  Private _gameStyle As String = String.Empty
  ''' <summary>
  ''' Set to True by CardViewChanged. Nothing in this class sets it back to False.
  ''' </summary>
  Private _callSheetMustRedraw As Boolean
  '--------------------------------------------------------------------------------
  ' Public Properties
  '--------------------------------------------------------------------------------
  Public ReadOnly Property MyProperties() As CardSheetProperties
    Get
      Return Me._myProperties
    End Get
  End Property
  Friend Property DataItems() As GameDataCollection
    Get
      Return Me._dataItems
    End Get
    Set(ByVal value As GameDataCollection)
      Me._dataItems = value
    End Set
  End Property
  Friend ReadOnly Property DataCards() As DataCardCollection
    Get
      Return _dataCards
    End Get
  End Property
  Public Property BoundsWidth() As Integer
    Get
      Return Me._boundsWidth
    End Get
    Set(ByVal value As Integer)
      Me._boundsWidth = value
    End Set
  End Property
  Public Property BoundsHeight() As Integer
    Get
      Return Me._boundsHeight
    End Get
    Set(ByVal value As Integer)
      Me._boundsHeight = value
    End Set
  End Property
  Public ReadOnly Property Pages() As CardPageCollection
    Get
      Return _pages
    End Get
  End Property
  Public Property CurrentPage() As Integer
    Get
      Return _currentPage
    End Get
    Set(ByVal value As Integer)
      Me._currentPage = value
    End Set
  End Property
  Public Property GameStyle() As String
    Get
      Return Me._gameStyle
    End Get
    Set(ByVal value As String)
      Me._gameStyle = value
    End Set
  End Property
  Public Property CallSheetMustRedraw() As Boolean
    Get
      Return Me._callSheetMustRedraw
    End Get
    Set(ByVal value As Boolean)
      Me._callSheetMustRedraw = value
    End Set
  End Property
  '--------------------------------------------------------------------------------
  ' UserControl Events
  '--------------------------------------------------------------------------------
  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    '--------------------------------------------------------------------------------
    ' Set the font of the control.
    '--------------------------------------------------------------------------------
    Dim f As Font = SystemFonts.MessageBoxFont
    ' Each control gets a new Font built from the message box font's name, size and style, instead
    ' of sharing the SystemFonts instance.
    Me.Font = New Font(f.Name, f.Size, f.Style)
    MySuperTooltip1.DefaultFont = New Font(f.Name, f.Size, f.Style)
    Bar1.Font = New Font(Me.Font.Name, 14, FontStyle.Regular)
    Me.Bar1.CaptionForeColor = FormWorkspace.StyleManager1.MetroColorParameters.BaseColor
    Me.ItemPanelOptions.Font = Me.Font

    Me.Dock = DockStyle.Fill
    ' Saved options load before the page settings are applied, because SetPrinterAndPageSettings
    ' reads MyProperties.PageSettings, which LoadOptions may just have filled. Both steps run
    ' before the property grid loads MyProperties, so the grid shows the loaded values.
    Call LoadOptions()
    Call SetPrinterAndPageSettings()
    '--------------------------------------------------------------------------------
    ' Load the property grid which handles properties pertinent to 
    ' this user control.
    '--------------------------------------------------------------------------------
    Me.PanelPropertyGrid.Controls.Add(Me.MyPropertyGrid)
    ' The handlers are attached before Setup runs, so any event the grid raises during or after
    ' setup reaches this control.
    Me.MyPropertyGrid.LoadProperties(Me.MyProperties)
    AddHandler Me.MyPropertyGrid.OnRefresh, AddressOf OnRefresh
    AddHandler Me.MyPropertyGrid.OnGenerate, AddressOf OnGenerate
    AddHandler Me.MyPropertyGrid.OnEdit, AddressOf OnEdit

    Me.MyPropertyGrid.Setup()
    ' Docking is sized after the property grid is in place. The stored options width is clamped to
    ' half of this control's current width.
    Call LoadDocking()
    '--------------------------------------------------------------------------------
    ' Set the zoom of the view.
    '--------------------------------------------------------------------------------
    Me.MyProperties.Zoom = FormWorkspace.AppSettings.ZoomCardSheet
    Me.CheckBoxItemSaveOptions.Checked = FormWorkspace.AppSettings.CardSheetSaveOptions
    ' From here on, rebuilds raise CardViewChangedEvent and bar resizes save the options width.
    m_isLoading = False
  End Sub
  Private Sub UCardView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
  End Sub
  ''' <summary>
  ''' Notifies listeners first, then flags that the call sheet must be redrawn.
  ''' </summary>
  Private Sub CardViewChanged()
    RaiseEvent CardViewChangedEvent(Me, New EventArgs())
    Me.CallSheetMustRedraw = True
  End Sub
  Private Sub LoadDocking()
    '--------------------------------------------------------------------------------
    ' Load docking for the control.
    '--------------------------------------------------------------------------------
    Dim maxWidth As Integer = CInt(Me.Width * 0.5)
    If FormWorkspace.AppSettings.CardSheetOptionsWidth > maxWidth Then
      Me.DockContainerItem1.Width = maxWidth
      FormWorkspace.AppSettings.CardSheetOptionsWidth = maxWidth
    Else
      Me.DockContainerItem1.Width = FormWorkspace.AppSettings.CardSheetOptionsWidth
    End If
  End Sub

  Private Sub AdjustDocking()

    ' Skips the clamp when the control has no width, for example while it is not laid out yet.
    ' Without this guard the cap would be 0 and the panel would collapse.
    If Me.Width > 0 Then
      '--------------------------------------------------------------------------------
      ' Docking should be determined by the width of the entire user workspace.
      '--------------------------------------------------------------------------------
      Dim maxWidth As Integer = CInt(Me.Width *( _
                  0.5))
      ' Only shrinks the panel. Widening the control never grows the dock back to its stored
      ' width.
      If Me.DockContainerItem1.Width > maxWidth Then
        Me.DockContainerItem1.Width = maxWidth
      End If
    End If
  End Sub
  Private Sub Bar1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bar1.Resize
    '--------------------------------------------------------------------------------
    ' Adjust the stored width of the bar docking.
    '--------------------------------------------------------------------------------
    If Not Me.m_isLoading Then
      ' Saves the width the user dragged the panel to. The check stops layout changes during
      ' construction from overwriting the saved value.
      FormWorkspace.AppSettings.CardSheetOptionsWidth = Me.DockContainerItem1.Width
    End If
  End Sub
  Private Sub Bar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bar1.MouseDown
    '--------------------------------------------------------------------------------
    ' Adjust the screen cursor.
    '--------------------------------------------------------------------------------
    System.Windows.Forms.Cursor.Current = Cursors.Default
  End Sub
  Private Sub UCardView_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    Call AdjustDocking()
  End Sub
  Private Sub ButtonNavigateFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNavigateFirst.Click
    ' Each navigation handler moves only when a move is possible, redraws the newly current page,
    ' and then re-evaluates which buttons are enabled.
    If Me.CurrentPage > 0 Then
      Me.CurrentPage = 0
      DrawPage(Me.MyGraphics)
      UpdateNavigationState()
    End If
  End Sub
  Private Sub ButtonNavigatePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNavigatePrevious.Click
    If Me.CurrentPage > 0 Then
      Me.CurrentPage -= 1
      DrawPage(Me.MyGraphics)
      UpdateNavigationState()
    End If
  End Sub
  Private Sub ButtonNavigateNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNavigateNext.Click
    ' With zero pages the upper limit is -1, so neither Next nor Last moves.
    If Me.CurrentPage < Pages.Count - 1 Then
      Me.CurrentPage += 1
      DrawPage(Me.MyGraphics)
      UpdateNavigationState()
    End If
  End Sub
  Private Sub ButtonNavigateLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNavigateLast.Click
    If Me.CurrentPage < Pages.Count - 1 Then
      Me.CurrentPage = Pages.Count - 1
      DrawPage(Me.MyGraphics)
      UpdateNavigationState()
    End If
  End Sub
  Private Sub UpdateNavigationState()
    '--------------------------------------------------------------------------------
    ' Determine user interface availability.
    '--------------------------------------------------------------------------------
    Me.LabelNavigatePosition.Text = Me.CurrentPage + 1 & " of " & Me.Pages.Count
    ' With fewer than two pages nothing can move, so all four buttons are disabled. Otherwise all
    ' four are enabled, and then the pair at whichever end the current page sits on is turned off.
    If Me.Pages.Count < 2 Then
      Me.ButtonNavigateFirst.Enabled = False
      Me.ButtonNavigatePrevious.Enabled = False
      Me.ButtonNavigateNext.Enabled = False
      Me.ButtonNavigateLast.Enabled = False
    Else
      Me.ButtonNavigateFirst.Enabled = True
      Me.ButtonNavigatePrevious.Enabled = True
      Me.ButtonNavigateNext.Enabled = True
      Me.ButtonNavigateLast.Enabled = True

      If Me.CurrentPage = 0 Then
        Me.ButtonNavigateFirst.Enabled = False
        Me.ButtonNavigatePrevious.Enabled = False
      End If

      If Me.CurrentPage = Me.Pages.Count - 1 Then
        Me.ButtonNavigateNext.Enabled = False
        Me.ButtonNavigateLast.Enabled = False
      End If
    End If
    ' Forces the panel to repaint right away, so the new label and button states show before any
    ' further work.
    Me.ItemPanelNavigation.Refresh()
  End Sub
  '-------------------------------------------------------------------------------- 
  Public Function AcquireMinimumDataItemsRequired() As Integer
    Dim numberCardColumns As Integer
    Dim numberCardRows As Integer
    Dim minimumItemsRequired As Integer
    ' Returns card columns times card rows. Example: 5 columns by 5 rows needs 25 items. The
    ' free-cell position is part of that product.
    numberCardColumns = Me.MyProperties.CardSize.CardColumns
    numberCardRows = Me.MyProperties.CardSize.CardRows
    minimumItemsRequired = numberCardColumns * numberCardRows
    Return minimumItemsRequired
  End Function
  Private Sub OnRefresh(ByVal sender As Object, ByVal e As EventArguments.MyEventArgs)
    Cursor.Current = Cursors.WaitCursor
    ' Rebuilds the pages and redraws from the existing DataCards without reshuffling them.
    ' OnGenerate is the path that deals new cards.
    Call BuildView()
    Cursor.Current = Cursors.Default
  End Sub
  Private Sub OnGenerate(ByVal sender As Object, ByVal e As EventArguments.MyEventArgs)
    '--------------------------------------------------------------------------------
    ' Action in the PropertyGrid indicates the user wants data processed. 
    '--------------------------------------------------------------------------------
    Me.MyPropertyGrid.Visible = True
    ' The grid is shown and repainted before the possibly slow card generation starts.
    Me.MyPropertyGrid.Refresh()
    Call Generate()
  End Sub
  ''' <summary>
  ''' New cards must exist before BuildView, because LoadCardData takes one DataCard per card table,
  ''' by index. DataItems must already be set, normally by CreateView.
  ''' </summary>
  Public Sub Generate()
    Cursor.Current = Cursors.WaitCursor
    Call ProcessData(DataItems)
    Call BuildView()
    Cursor.Current = Cursors.Default
  End Sub
  Private Sub OnEdit(ByVal sender As Object, ByVal e As EventArguments.EditEventArgs)
    '--------------------------------------------------------------------------------
    ' Edit involves determining: user choice of font face, font size, & font style
    '--------------------------------------------------------------------------------
    Select Case e.PropertyId
      Case Enumerations.PropertyIdEnumeration.EditButton
        Call EditFont(e.PropertyName)
    End Select
  End Sub
  ''' <summary>
  ''' One dialog serves four font properties, chosen by property name. An unrecognised name shows no
  ''' dialog. In every case the dialog is disposed, focus returns to the control and the view is
  ''' rebuilt, even when the user cancels.
  ''' </summary>
  Private Sub EditFont(ByVal propertyName As String)
    Dim fontDialogForm As New FormFontDialog
    fontDialogForm.HideColorOption = True
    Select Case propertyName
      Case "EditItemFont"
        fontDialogForm.MyFont = Me.MyProperties.CardItems.ItemFont
        If fontDialogForm.ShowDialog = Windows.Forms.DialogResult.OK Then
          Me.MyProperties.CardItems.ItemFont = fontDialogForm.MyFont
        End If
      Case "EditFreeFont"
        fontDialogForm.MyFont = Me.MyProperties.FreeCell.Font
        If fontDialogForm.ShowDialog = Windows.Forms.DialogResult.OK Then
          Me.MyProperties.FreeCell.Font = fontDialogForm.MyFont
        End If
      Case "EditColumnHeaderFont"
        fontDialogForm.MyFont = Me.MyProperties.ColumnHeaders.HeaderFont
        If fontDialogForm.ShowDialog = Windows.Forms.DialogResult.OK Then
          Me.MyProperties.ColumnHeaders.HeaderFont = fontDialogForm.MyFont
        End If
      Case "EditCardHeaderFont"
        fontDialogForm.MyFont = Me.MyProperties.CardHeader.HeaderFont
        If fontDialogForm.ShowDialog = Windows.Forms.DialogResult.OK Then
          Me.MyProperties.CardHeader.HeaderFont = fontDialogForm.MyFont
        End If
    End Select
    fontDialogForm.Dispose()
    Me.Focus()
    Call BuildView()
  End Sub
  ''' <summary>
  ''' Entry point for a new game: stores the style and the item collection, then deals and draws the
  ''' cards.
  ''' </summary>
  Public Sub CreateView(ByVal dataItems As GameDataCollection, ByVal gameStyle As String)
    '--------------------------------------------------------------------------------
    ' Set the game style for this sheet.
    '--------------------------------------------------------------------------------
    Me.GameStyle = gameStyle
    '--------------------------------------------------------------------------------
    ' Set the reference to the array list containing the data items.
    '--------------------------------------------------------------------------------
    Me.DataItems = dataItems
    '--------------------------------------------------------------------------------
    ' Process data into cards based on the user's data items.
    '--------------------------------------------------------------------------------
    Me.Generate()
  End Sub
  Private Sub ProcessData(ByVal sourceItems As GameDataCollection)
    '--------------------------------------------------------------------------------
    ' Determine the number of cards, card columns, and card rows.
    '--------------------------------------------------------------------------------
    Dim numberOfCardColumns As Integer = Me.MyProperties.CardSize.CardColumns
    Dim numberOfCardRows As Integer = Me.MyProperties.CardSize.CardRows
    ' Card count is sheet rows times sheet columns times sheets. Example: 2 rows, 2 columns and 3
    ' sheets give 12 cards. LoadCardData consumes one card per card table across all pages, so
    ' this count must cover every table that BuildCardSheetPages produces.
    Dim numberOfCards As Integer = Me.MyProperties.CardSheetLayout.CardLayout.SheetRows * Me.MyProperties.CardSheetLayout.CardLayout.SheetColumns * Me.MyProperties.CardSheetLayout.CardSheets
    Dim freeCell As Boolean = Me.MyProperties.FreeCell.Visible
    Dim freeCellText As String = Me.MyProperties.FreeCell.Text
    Dim freeCellRandom As Boolean = Me.MyProperties.FreeCell.Random
    '--------------------------------------------------------------------------------
    ' Now prepare the data cards based on the user's data items.
    '--------------------------------------------------------------------------------
    Call PrepareDataCards(sourceItems, numberOfCards, numberOfCardColumns, _
                  numberOfCardRows, freeCell, freeCellText, freeCellRandom)
  End Sub


  ''' <summary>
  ''' Converts a one-based column choice to a zero-based index. "Any" gives -1, and "3" gives 2. Any
  ''' other non-numeric text makes CType throw InvalidCastException.
  ''' </summary>
  Private Function GetSelectedColumn(ByVal column As String) As Integer
    Select Case column
      Case Is = "Any"
        Return -1
      Case Else
        Return CType(column, Integer) - 1
    End Select
  End Function

  ''' <summary>
  ''' Deals every card: items pinned to a column go into that column's bucket, "Any" items are
  ''' spread round-robin over columns that still have room, and each column's bucket is then
  ''' shuffled into the rows. The free cell is placed at the centre or at a random spot chosen per
  ''' card.
  ''' </summary>
  Private Sub PrepareDataCards( _
          ByVal sourceItems As GameDataCollection, _
          ByVal numberOfCards As Integer, _
          ByVal numberOfCardColumns As Integer, _
          ByVal numberOfCardRows As Integer, _
          ByVal freeCell As Boolean, _
          ByVal freeCellText As String, _
          ByVal freeCellRandom As Boolean)
    '--------------------------------------------------------------------------------
    ' Objects for generating data cards.
    '--------------------------------------------------------------------------------
    Dim newCard As DataCard
    Dim dataImage As Image
    '--------------------------------------------------------------------------------
    ' Objects for populating card columns with images or clues.
    '--------------------------------------------------------------------------------
    Dim columnRandomizer As TCollection(Of Integer)
    Dim freeCellColumn As Integer
    Dim freeCellRow As Integer
    Dim anyColumn As New TCollection(Of Integer)

    ' Clearing first means each generation replaces the previous cards rather than adding to them.
    Me.DataCards.Clear()
    '--------------------------------------------------------------------------------
    ' If free cell is not random, then the center position is the default.
    '--------------------------------------------------------------------------------
    If freeCellRandom = False Then
      ' Integer division picks the middle slot. Example: 5 columns gives index 2, the third
      ' column. An even count such as 4 also gives 2.
      freeCellColumn = numberOfCardColumns \ 2
      freeCellRow = numberOfCardRows \ 2
    End If
    Dim randomizerInstance As New Random
    dataImage = My.Resources.Image16
    columnRandomizer = New TCollection(Of Integer)
    '--------------------------------------------------------------------------------
    ' Use the number of cards to loop through all cards.
    ' 1. The number of card sheets is updated by the layout property of the form.
    '    So the number of card sheets is equal to the number of cards.
    '--------------------------------------------------------------------------------
    For cardCount As Integer = 0 To numberOfCards - 1
      '--------------------------------------------------------------------------------
      ' If the free cell is random then acquire new random values here.
      '--------------------------------------------------------------------------------
      If freeCellRandom Then
        ' Random.Next(n) returns 0 to n-1, so every card gets its own valid free-cell position.
        freeCellColumn = randomizerInstance.Next(numberOfCardColumns)
        freeCellRow = randomizerInstance.Next(numberOfCardRows)
      End If
      '--------------------------------------------------------------------------------
      ' Instantiate a data card and create its columns.
      '--------------------------------------------------------------------------------
      newCard = New DataCard(numberOfCardColumns, numberOfCardRows)
      ' Per-card working buckets, one per card column. They collect candidate items before the
      ' rows are filled.
      Dim dataColumns As New DataColumnCollection
      For ColumnCount As Integer = 0 To numberOfCardColumns - 1
        Dim newColumn As New DataColumn
        dataColumns.Add(newColumn)
      Next
      Dim anyColumnItem As New DataColumn
      ' Counts only the items placed in a specific column. The "Any" distribution below uses it to
      ' limit its retries.
      Dim dataItemCount As Integer = 0
      '--------------------------------------------------------------------------------
      ' Loop through the data collection and assign data items to columns.
      '--------------------------------------------------------------------------------
      For itemCount As Integer = 0 To sourceItems.Count - 1
        '--------------------------------------------------------------------------------
        ' Create a new data item for the current card.
        '--------------------------------------------------------------------------------
        Dim newItem As New DataItem
        ' Each card gets new DataItem objects, and pictures are cloned, so cards do not share item
        ' or image instances.
        newItem.Answer = sourceItems(itemCount).Answer
        newItem.Clue = sourceItems(itemCount).Clue
        newItem.Tag = sourceItems(itemCount).Tag
        If sourceItems(itemCount).Picture IsNot Nothing Then
          newItem.Picture = CType(sourceItems(itemCount).Picture.Clone, Image)
        End If
        '--------------------------------------------------------------------------------
        ' Deduce the column to assign the data item to based on the selected column
        ' criterion.
        '--------------------------------------------------------------------------------
        Dim columnIndex As Integer = GetSelectedColumn(sourceItems(itemCount).SelectedColumn)
        If columnIndex = -1 Then
          '--------------------------------------------------------------------------------
          ' Place the data item in the 'Any Column' column'.
          '--------------------------------------------------------------------------------
          anyColumnItem.DataItems.Add(newItem)
        Else
          '--------------------------------------------------------------------------------
          ' Place the data item in the selected card column.
          '--------------------------------------------------------------------------------
          If columnIndex <= dataColumns.Count - 1 Then
            dataColumns(columnIndex).DataItems.Add(newItem)
            dataItemCount += 1
          End If
        End If
      Next
      '--------------------------------------------------------------------------------
      ' Option:
      ' 1. Randomize the 'Any Column' column.
      ' 2. Each time through, capture the data item index and add it to the first available column.
      ' 
      ' This will allow the logic to place Any Column Items into cards only for columns 
      ' that are not reserved for a specific data item.
      '
      ' However, this should use a limit so that each item appears only once on a given card.
      '--------------------------------------------------------------------------------
      Dim dataItemRandomizer As New TCollection(Of Integer)
      ' The returned integers serve as the order in which the "Any" items are taken from
      ' anyColumnItem.DataItems.
      dataItemRandomizer = MyMath.Utilities.GetRandomizedIntegers(anyColumnItem.DataItems.Count)

      Dim anyColumnItemRandomizerIndex As Integer = 0
      Dim anyColumnItemDataIndex As Integer
      Dim columnCounter As Integer
      ' Deals "Any" items round-robin, starting at column 0. If the current column already has as
      ' many items as rows, the same item is tried again on the next column (the loop counter is
      ' stepped back), but only while fewer than columns*rows-1-dataItemCount items have been
      ' placed. Example: 2x2 card, no pinned items, 5 "Any" items, so the limit is 3. Four
      ' iterations fill each column with 2 items. On the fifth, column 0 is full and 4 placed is
      ' not under 3, so the iteration ends without placing anything.
      For indexCounter As Integer = 0 To anyColumnItem.DataItems.Count - 1
        anyColumnItemDataIndex = dataItemRandomizer(anyColumnItemRandomizerIndex)
        If Not dataColumns(columnCounter).DataItems.Count < numberOfCardRows Then
          If anyColumnItemRandomizerIndex < numberOfCardColumns * numberOfCardRows - 1 - dataItemCount Then
            indexCounter -= 1
          End If
        Else
          dataColumns(columnCounter).DataItems.Add(anyColumnItem.DataItems(anyColumnItemDataIndex))
          anyColumnItemRandomizerIndex += 1
        End If

        columnCounter += 1
        If columnCounter >= numberOfCardColumns Then
          columnCounter = 0
        End If
      Next
      '--------------------------------------------------------------------------------
      ' Now add the populated columns to the card.
      '--------------------------------------------------------------------------------
      For Column As Integer = 0 To newCard.Columns.Count - 1
        '--------------------------------------------------------------------------------
        ' Populate each column.
        '--------------------------------------------------------------------------------
        columnRandomizer = MyMath.Utilities.GetRandomizedIntegers( _
                dataColumns(Column).DataItems.Count)
        For Row As Integer = 0 To numberOfCardRows - 1
          ' The free slot keeps its existing item and is only flagged. Because rows index the
          ' shuffle directly, the shuffled item at the free row's position is skipped. Example:
          ' with the free cell in row 2, rows 3 and 4 still use shuffled positions 3 and 4.
          If Column = freeCellColumn AndAlso Row = freeCellRow AndAlso freeCell <> False Then
            newCard.Columns(Column).DataItems(Row).FreeCell = True
            newCard.Columns(Column).DataItems(Row).FreeCellText = freeCellText
          Else
            If Row < columnRandomizer.Count Then
              newCard.Columns(Column).DataItems(Row) = _
                dataColumns(Column).DataItems(columnRandomizer(Row))
            End If
          End If
        Next
      Next
      '--------------------------------------------------------------------------------
      ' Add the completed data card to the collection.
      '--------------------------------------------------------------------------------
      Me.DataCards.Add(newCard)
    Next
  End Sub
  Private Sub BuildView()
    '--------------------------------------------------------------------------------
    ' Sheet layout of card grid based on selections and model
    '--------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------
    ' Determine the number of cards, card columns, and card rows.
    '--------------------------------------------------------------------------------
    Dim numberOfCardColumns As Integer = Me.MyProperties.CardSize.CardColumns
    Dim numberOfCardRows As Integer = Me.MyProperties.CardSize.CardRows

    Call BuildCardSheetPages( _
        Me.MyProperties.CardSheetLayout.CardLayout.SheetRows, _
        Me.MyProperties.CardSheetLayout.CardLayout.SheetColumns, _
        Me.MyProperties.CardSheetLayout.CardSheets, _
        numberOfCardColumns, _
        numberOfCardRows, _
        Me.MyProperties.CardItems, _
        Me.MyProperties.CardGrid, _
        Me.MyProperties.HeaderProperties, _
        Me.MyProperties.FooterProperties, _
        Me.MyProperties.CardHeader, _
        Me.MyProperties.ColumnHeaders.HeaderBoxVisible)

    Call LoadCardData()
    Call CreateMyGraphics()
    Call DrawPage(Me.MyGraphics)
    Call UpdateNavigationState()

    ' Rebuilds triggered during construction stay silent. All later rebuilds notify listeners and
    ' mark the call sheet for redraw.
    If Not Me.m_isLoading Then
      Call CardViewChanged()
    End If


  End Sub
  Public Sub BuildCardSheetPages( _
              ByVal pageRows As Integer, _
              ByVal pageCols As Integer, _
              ByVal cardPages As Integer, _
              ByVal cardColumns As Integer, _
              ByVal cardRows As Integer, _
              ByVal cardItems As CardItemProperties, _
              ByVal cardGrid As CardGridProperties, _
              ByVal headerProperties As PageHeaderProperties, _
              ByVal footerProperties As PageFooterProperties, _
              ByVal cardHeader As CardHeaderProperties, _
              ByVal columnHeaderBoxVisible As Boolean)
    Dim cardCount As Integer
    '--------------------------------------------------------------------------------
    ' Create dimensions for the page.
    '--------------------------------------------------------------------------------
    Dim Bounds As New PageDimensions
    ' The printable area is the bounds minus the document's margins. Example: bounds 850x1100 with
    ' 100 on every side give a 650x900 area whose top-left corner is at (100,100).
    Bounds.Width = Me.BoundsWidth - Me.MyPrintDocument.DefaultPageSettings.Margins.Left - Me.MyPrintDocument.DefaultPageSettings.Margins.Right
    Bounds.Height = Me.BoundsHeight - Me.MyPrintDocument.DefaultPageSettings.Margins.Top - Me.MyPrintDocument.DefaultPageSettings.Margins.Bottom
    Bounds.Left = Me.MyPrintDocument.DefaultPageSettings.Margins.Left
    Bounds.Top = Me.MyPrintDocument.DefaultPageSettings.Margins.Top
    '--------------------------------------------------------------------------------
    ' Clear existing pages.
    '--------------------------------------------------------------------------------
    Me.Pages.Clear()
    '--------------------------------------------------------------------------------
    ' Loop through the pages to be created.
    '--------------------------------------------------------------------------------
    For pageIndex As Integer = 0 To cardPages - 1
      Dim newPage As New CardPage(Bounds, pageRows, pageCols, _
                  cardColumns, cardRows, cardItems, cardGrid, _
                  headerProperties, footerProperties, pageIndex + 1, cardHeader, _
                  cardCount, columnHeaderBoxVisible)
      Me.Pages.Add(newPage)
    Next
    Me.CurrentPage = 0
  End Sub
  Private Sub ScaleImages()
  End Sub
  ''' <summary>
  ''' Walks pages, then tables, then columns, then cells, in order. Each table takes the next
  ''' DataCard, so DataCards must hold at least as many cards as there are tables in total. When the
  ''' header box is visible, cell 0 of each column is the header row. Data items are then counted
  ''' separately: cells 1 to 5 take items 0 to 4.
  ''' </summary>
  Private Sub LoadCardData()
    Dim dataCardIndex As Integer
    Dim currentCard As DataCard
    Dim currentColumn As DataColumn
    Dim currentItem As DataItem

    Dim boxOffset As Integer
    If Me.MyProperties.ColumnHeaders.HeaderBoxVisible = True Then
      boxOffset = 1
    Else
      boxOffset = 0
    End If

    For Each nextPage As CardPage In Me.Pages
      For Each nextTable As CardTable In nextPage.CardTables
        currentCard = Me.DataCards(dataCardIndex)
        Dim columnCounter As Integer = 0
        '--------------------------------------------------------------------------------
        ' Load cards columns.
        '--------------------------------------------------------------------------------
        For Each nextColumn As CardTableColumn In nextTable.Columns
          currentColumn = currentCard.Columns(columnCounter)
          Dim itemCount As Integer = 0
          '--------------------------------------------------------------------------------
          ' Load items within each card column.
          '--------------------------------------------------------------------------------
          For indexCounter As Integer = 0 To nextColumn.Cells.Count - 1
            If boxOffset = 1 AndAlso indexCounter = 0 Then
              ' Header text is written only when both the box and the headers are visible. With
              ' the box visible but headers hidden, cell 0 keeps the text it was built with. Only
              ' the first seven columns have header text.
              If Me.MyProperties.ColumnHeaders.HeaderBoxVisible AndAlso Me.MyProperties.ColumnHeaders.HeadersVisible Then
                '--------------------------------------------------------------------------------
                ' Set the column header text of the card table.
                '--------------------------------------------------------------------------------
                Select Case columnCounter
                  Case 0
                    nextColumn.Cells(indexCounter).Answer = Me.MyProperties.ColumnHeaders.Column1
                  Case 1
                    nextColumn.Cells(indexCounter).Answer = Me.MyProperties.ColumnHeaders.Column2
                  Case 2
                    nextColumn.Cells(indexCounter).Answer = Me.MyProperties.ColumnHeaders.Column3
                  Case 3
                    nextColumn.Cells(indexCounter).Answer = Me.MyProperties.ColumnHeaders.Column4
                  Case 4
                    nextColumn.Cells(indexCounter).Answer = Me.MyProperties.ColumnHeaders.Column5
                  Case 5
                    nextColumn.Cells(indexCounter).Answer = Me.MyProperties.ColumnHeaders.Column6
                  Case 6
                    nextColumn.Cells(indexCounter).Answer = Me.MyProperties.ColumnHeaders.Column7
                End Select
                nextColumn.Cells(indexCounter).MyFont = Me.MyProperties.ColumnHeaders.HeaderFont
                nextColumn.Cells(indexCounter).FontColor = Me.MyProperties.ColumnHeaders.HeaderColor
              End If
            Else
              currentItem = currentColumn.DataItems(itemCount)
              '--------------------------------------------------------------------------------
              ' Copy the prepared data item from the data card to the card table.
              '--------------------------------------------------------------------------------
              If currentItem.FreeCell Then
                nextColumn.Cells(indexCounter).FreeCell = True
                nextColumn.Cells(indexCounter).FreeCellText = currentItem.FreeCellText
                nextColumn.Cells(indexCounter).MyFont = Me.MyProperties.FreeCell.Font
                nextColumn.Cells(indexCounter).FontColor = Me.MyProperties.FreeCell.Color
              End If

              nextColumn.Cells(indexCounter).Answer = currentItem.Answer
              nextColumn.Cells(indexCounter).Clue = currentItem.Clue
              nextColumn.Cells(indexCounter).Tag = currentItem.Tag
              ' Picture handling depends on the visible-element mode. Pictures mode adds the bare
              ' picture. Both PicturesWithAnswers and PicturesWithClues add a picture with text.
              ' Any other mode adds no picture. The cell also stores the mode for use when it is
              ' drawn.
              If Me.MyProperties.CardItems.VisibleElements = Enumerations.VisibleElementEnumeration.Pictures Then
                nextColumn.Cells(indexCounter).AddPicture(currentItem.Picture)
              End If
              If Me.MyProperties.CardItems.VisibleElements = Enumerations.VisibleElementEnumeration.PicturesWithAnswers Then
                nextColumn.Cells(indexCounter).AddPictureWithText(currentItem.Picture)
              End If
              If Me.MyProperties.CardItems.VisibleElements = Enumerations.VisibleElementEnumeration.PicturesWithClues Then
                nextColumn.Cells(indexCounter).AddPictureWithText(currentItem.Picture)
              End If
              nextColumn.Cells(indexCounter).VisibleElement = Me.MyProperties.CardItems.VisibleElements
              itemCount += 1
            End If
          Next
          columnCounter += 1
        Next
        dataCardIndex += 1
      Next
    Next
  End Sub
  ''' <summary>
  ''' Edits either the page header or the footer, depending on isHeader. On OK the edited properties
  ''' replace the stored ones and the view is rebuilt. On Cancel nothing changes. The Using block
  ''' disposes the dialog on every path.
  ''' </summary>
  Public Sub OpenHeaderFooterDialog(ByVal isHeader As Boolean)
    '--------------------------------------------------------------------------------
    ' Declare variables.
    '--------------------------------------------------------------------------------
    Dim headerFooterResult As DialogResult
    Using headerFooterDialog As New FormHeaderFooter
      If isHeader Then
        '--------------------------------------------------------------------------------
        ' Load the header properties.
        '--------------------------------------------------------------------------------
        headerFooterDialog.LoadHeaderProperties(Me.MyProperties.HeaderProperties)
        headerFooterResult = headerFooterDialog.ShowDialog(Me)

        If headerFooterResult = Windows.Forms.DialogResult.OK Then
          Me.MyProperties.HeaderProperties = headerFooterDialog.HeaderProperties
          '--------------------------------------------------------------------------------
          ' Adjust the graphics information of the result.
          '--------------------------------------------------------------------------------
          Call BuildView()
        End If
      Else
        '--------------------------------------------------------------------------------
        ' Load the footer properties.
        '--------------------------------------------------------------------------------
        headerFooterDialog.LoadFooterProperties(Me.MyProperties.FooterProperties)

        headerFooterResult = headerFooterDialog.ShowDialog(Me)
        If headerFooterResult = Windows.Forms.DialogResult.OK Then
          Me.MyProperties.FooterProperties = headerFooterDialog.FooterProperties
          Call BuildView()
        End If
      End If
    End Using
  End Sub
  Public Sub SetPrinterAndPageSettings()
    '--------------------------------------------------------------------------------
    ' Prepare the data model and printer settings.
    '--------------------------------------------------------------------------------
    Me.MyPrintDocument.PrinterSettings = _
      CType(Utilities.DeepClone(FormWorkspace.CurrentPrinterSettings), Printing.PrinterSettings)
    '--------------------------------------------------------------------------------
    ' Verify printer settings to determine if user settings should apply
    '--------------------------------------------------------------------------------
    If Me.MyProperties.PageSettings.PaperName.Trim <> String.Empty OrElse Me.MyProperties.PageSettings.HasValues Then

      Dim foundPaperSize As Boolean
      Dim foundPaperSizeHasDifferentDimensions As Boolean
      Try
        Dim p As System.Drawing.Printing.PaperSize
        '--------------------------------------------------------------------------------
        ' Loop through sizes available on printer and if user size is found, apply.
        '--------------------------------------------------------------------------------
        For Each p In Me.MyPrintDocument.PrinterSettings.PaperSizes
          ' Paper sizes are matched by the PaperKind name. PreparePageSettingsForSave stores
          ' Kind.ToString, so a saved setting finds the same kind again.
          If p.Kind.ToString = Me.MyProperties.PageSettings.PaperName.Trim Then
            '--------------------------------------------------------------------------------
            ' Set the default paper size of the page setings.
            '--------------------------------------------------------------------------------
            Me.MyPrintDocument.DefaultPageSettings.PaperSize = p
            foundPaperSize = True
            ' Example: the printer lists a matching kind at 850x1100 but 850x1400 was saved. The
            ' printer's entry is applied first, then replaced below by a custom size with the
            ' saved dimensions.
            If p.Width <> Me.MyProperties.PageSettings.PaperWidth Or _
                  p.Height <> Me.MyProperties.PageSettings.PaperHeight Then
              foundPaperSizeHasDifferentDimensions = True
            End If
            Exit For
          End If
        Next

      Catch InvalidEx As System.Drawing.Printing.InvalidPrinterException
      Catch AccessEx As System.AccessViolationException
      End Try
      '--------------------------------------------------------------------------------
      ' If the paper size is not found, then create a new one to hold the user values 
      ' and apply.
      '--------------------------------------------------------------------------------
      If Not foundPaperSize Then
        Dim customPaperSize As New System.Drawing.Printing.PaperSize(Me.MyProperties.PageSettings.PaperName, _
              Me.MyProperties.PageSettings.PaperWidth, Me.MyProperties.PageSettings.PaperHeight)
        Me.MyPrintDocument.DefaultPageSettings.PaperSize = customPaperSize
      End If
      '--------------------------------------------------------------------------------
      ' If the paper size can be found but is not the custom size and the user is attempting
      ' to apply their custom size, then apply the custom settings.
      '--------------------------------------------------------------------------------
      If foundPaperSizeHasDifferentDimensions Then
        Dim customPaperSize As New System.Drawing.Printing.PaperSize(Me.MyProperties.PageSettings.PaperName, _
              Me.MyProperties.PageSettings.PaperWidth, Me.MyProperties.PageSettings.PaperHeight)
        Me.MyPrintDocument.DefaultPageSettings.PaperSize = customPaperSize
      End If
      ' Orientation and margins go to both the printer settings' default page settings and the
      ' document's own default page settings, so both carry the saved values.
      Me.MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape = Me.MyProperties.PageSettings.Landscape
      Me.MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Left = Me.MyProperties.PageSettings.MarginLeft
      Me.MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Top = Me.MyProperties.PageSettings.MarginTop
      Me.MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Right = Me.MyProperties.PageSettings.MarginRight
      Me.MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Bottom = Me.MyProperties.PageSettings.MarginBottom
      Me.MyPrintDocument.DefaultPageSettings.Landscape = Me.MyProperties.PageSettings.Landscape
      Me.MyPrintDocument.DefaultPageSettings.Margins.Left = Me.MyProperties.PageSettings.MarginLeft
      Me.MyPrintDocument.DefaultPageSettings.Margins.Top = Me.MyProperties.PageSettings.MarginTop
      Me.MyPrintDocument.DefaultPageSettings.Margins.Right = Me.MyProperties.PageSettings.MarginRight
      Me.MyPrintDocument.DefaultPageSettings.Margins.Bottom = Me.MyProperties.PageSettings.MarginBottom
    Else
      '--------------------------------------------------------------------------------
      ' If user settings are not to be applied, then nothing else is needed.
      '--------------------------------------------------------------------------------
      If Not PrintUtilities.PrinterInstalled Then
        '--------------------------------------------------------------------------------
        ' If no printer is installed, then initialize the page settings to the letter size.
        '--------------------------------------------------------------------------------
        Dim letterPaperSize As New System.Drawing.Printing.PaperSize("Letter", Me.MyProperties.PageSettings.PaperWidth, Me.MyProperties.PageSettings.PaperHeight)
        Me.MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize = letterPaperSize
      End If
    End If

    Dim paperWidth As Integer
    Dim paperHeight As Integer
    ' Reading the paper size can throw when the printer is unusable. In that case the saved width
    ' and height are used for the bounds.
    Try
      paperWidth = Me.MyPrintDocument.DefaultPageSettings.PaperSize.Width
    Catch AccessEx As System.AccessViolationException
      paperWidth = Me.MyProperties.PageSettings.PaperWidth
    Catch InvalidEx As System.Drawing.Printing.InvalidPrinterException
      paperWidth = Me.MyProperties.PageSettings.PaperWidth
    End Try
    Try
      paperHeight = Me.MyPrintDocument.DefaultPageSettings.PaperSize.Height
    Catch AccessEx As System.AccessViolationException
      paperHeight = Me.MyProperties.PageSettings.PaperHeight
    Catch InvalidEx As System.Drawing.Printing.InvalidPrinterException
      paperHeight = Me.MyProperties.PageSettings.PaperHeight
    End Try
    ' Bounds are set here, but nothing is rebuilt. The next BuildView lays the pages out at the
    ' new size.
    SetPageDimensions(Me.MyPrintDocument.DefaultPageSettings.Landscape, _
                  paperWidth, paperHeight)
  End Sub
  ''' <summary>
  ''' Returns Cancel without showing a dialog when no printer is installed or the current one cannot
  ''' be reached. Otherwise it returns the dialog's result, and on OK the new settings are copied to
  ''' the workspace and the bounds are updated.
  ''' </summary>
  Public Function PageSetup() As DialogResult
    '--------------------------------------------------------------------------------
    ' Page settings require a printer to be installed and accessible.
    '--------------------------------------------------------------------------------
    If Not PrintUtilities.PrinterInstalled Then
      Utilities.ShowWarningMessage("Printer cannot be located.")
      Return DialogResult.Cancel
    End If
    '--------------------------------------------------------------------------------
    ' Test for valid printer in case the default printer was destroyed 
    ' or rendered unusable since previously installed.
    '--------------------------------------------------------------------------------
    If Not PrintUtilities.IsValidPrinter(Me.MyPrintDocument.PrinterSettings.PrinterName) Then
      Utilities.ShowWarningMessage("Printer cannot be accessed.")
      Return DialogResult.Cancel
    End If
    '--------------------------------------------------------------------------------
    ' Create new page setup dialog instance.
    '--------------------------------------------------------------------------------
    Using setupDialog As New PageSetupDialog()
      '--------------------------------------------------------------------------------
      ' Assign the print document to the setup dialog.
      '-------------------------------------------------------------------------------- 
      setupDialog.Document = Me.MyPrintDocument
      '--------------------------------------------------------------------------------
      ' If metric, convert the default page margins from thousandths of an inch to 
      ' hundredths of a millimeter.
      '--------------------------------------------------------------------------------
      If Globalization.RegionInfo.CurrentRegion.IsMetric AndAlso Not PrintUtilities.OnMono Then
        ' In metric regions .NET's PageSetupDialog treats the incoming margins as hundredths of a
        ' millimeter. Converting them first keeps the margins the same size when the dialog shows
        ' them.
        setupDialog.PageSettings.Margins = Printing.PrinterUnitConvert.Convert( _
            setupDialog.PageSettings.Margins, Printing.PrinterUnit.ThousandthsOfAnInch, _
            Printing.PrinterUnit.HundredthsOfAMillimeter)
      End If
      '--------------------------------------------------------------------------------
      ' Display the dialog.
      '--------------------------------------------------------------------------------
      Try
        ' On OK the margins stay as the dialog returned them, and UpdatePageSettings copies the
        ' result to the workspace. Only the Cancel path converts the margins back.
        If setupDialog.ShowDialog(FormWorkspace) = DialogResult.OK Then
          Call UpdatePageSettings()
          Return DialogResult.OK
        Else
          '--------------------------------------------------------------------------------
          ' If metric, convert the default page margin logic to thousandths of 
          ' an inch to differentiate.
          '--------------------------------------------------------------------------------
          If Globalization.RegionInfo.CurrentRegion.IsMetric AndAlso Not PrintUtilities.OnMono Then
            setupDialog.PageSettings.Margins = Printing.PrinterUnitConvert.Convert( _
                setupDialog.PageSettings.Margins, Printing.PrinterUnit.HundredthsOfAMillimeter, _
                Printing.PrinterUnit.ThousandthsOfAnInch)
          End If
          Return DialogResult.Cancel
        End If
      Catch ex As Printing.InvalidPrinterException
        Utilities.ShowWarningMessage("Printer is invalid or not installed. At least one valid printer must be installed to access the page setup.")
        Return DialogResult.Cancel
      End Try
    End Using
  End Function
  Private Sub UpdatePageSettings()
    '--------------------------------------------------------------------------------
    ' Prepare the printing objects and set the page dimensions.
    '--------------------------------------------------------------------------------
    FormWorkspace.CurrentPrinterSettings = CType(Utilities.DeepClone(Me.MyPrintDocument.PrinterSettings), System.Drawing.Printing.PrinterSettings)

    FormWorkspace.CurrentPrinterSettings.DefaultPageSettings.Landscape = Me.MyPrintDocument.DefaultPageSettings.Landscape
    FormWorkspace.CurrentPrinterSettings.DefaultPageSettings.PaperSize = Me.MyPrintDocument.DefaultPageSettings.PaperSize
    FormWorkspace.CurrentPrinterSettings.DefaultPageSettings.PaperSource = Me.MyPrintDocument.DefaultPageSettings.PaperSource

    SetPageDimensions(Me.MyPrintDocument.DefaultPageSettings.Landscape, Me.MyPrintDocument.DefaultPageSettings.PaperSize.Width, Me.MyPrintDocument.DefaultPageSettings.PaperSize.Height)
  End Sub
  Private Sub PreparePageSettingsForSave()
    '--------------------------------------------------------------------------------
    ' Prepare the data model for serialization.
    '--------------------------------------------------------------------------------
    If Not PrintUtilities.PrinterInstalled Then
      Return
    End If

    ' If reading the paper size fails, the paper fields keep their previous values. Orientation
    ' and margins are still recorded, and HasValues is set, so SetPrinterAndPageSettings applies
    ' them on the next load.
    Try
      Me.MyProperties.PageSettings.PaperName = Me.MyPrintDocument.DefaultPageSettings.PaperSize.Kind.ToString
      Me.MyProperties.PageSettings.PaperWidth = Me.MyPrintDocument.DefaultPageSettings.PaperSize.Width
      Me.MyProperties.PageSettings.PaperHeight = Me.MyPrintDocument.DefaultPageSettings.PaperSize.Height
    Catch InvalidEx As System.Drawing.Printing.InvalidPrinterException
    Catch Win32Ex As System.ComponentModel.Win32Exception
    End Try

    Me.MyProperties.PageSettings.Landscape = Me.MyPrintDocument.DefaultPageSettings.Landscape
    Me.MyProperties.PageSettings.MarginLeft = Me.MyPrintDocument.DefaultPageSettings.Margins.Left
    Me.MyProperties.PageSettings.MarginTop = Me.MyPrintDocument.DefaultPageSettings.Margins.Top
    Me.MyProperties.PageSettings.MarginRight = Me.MyPrintDocument.DefaultPageSettings.Margins.Right
    Me.MyProperties.PageSettings.MarginBottom = Me.MyPrintDocument.DefaultPageSettings.Margins.Bottom
    Me.MyProperties.PageSettings.HasValues = True
  End Sub
  Private Sub SetPageDimensions(ByVal landscape As Boolean, ByVal paperWidth As Integer, ByVal paperHeight As Integer)
    '--------------------------------------------------------------------------------
    ' Assign page dimensions.
    '--------------------------------------------------------------------------------
    If paperWidth < 200 Then
      paperWidth = 850
    End If
    If paperHeight < 200 Then
      paperHeight = 1100
    End If

    '--------------------------------------------------------------------------------
    ' Convert page dimension to landscape or portrait.
    '--------------------------------------------------------------------------------
    If landscape Then
      Me.BoundsWidth = paperHeight
      Me.BoundsHeight = paperWidth
    Else
      Me.BoundsWidth = paperWidth
      Me.BoundsHeight = paperHeight
    End If
  End Sub
  Public Sub ProcessPageSetup()
    '--------------------------------------------------------------------------------
    ' Set the button click event
    ' 1. Prepare the page
    ' 2. Redraw the control so the picture box (aka page graphics) looks smaller 
    '    when the document is landscape.
    '--------------------------------------------------------------------------------
    If PageSetup() = Windows.Forms.DialogResult.OK Then
      System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
      Try
        Call BuildView()
      Finally
        System.Windows.Forms.Cursor.Current = Cursors.Default
      End Try
    End If
  End Sub
  Private Sub CreateMyGraphics()
    Dim pageWidth, pageHeight As Integer
    Dim bwidth As Integer = Me.BoundsWidth
    Dim bheight As Integer = Me.BoundsHeight
    pageWidth = bwidth
    pageHeight = bheight
    ' Example: zoom 75 gives a factor of 0.75, so 850x1100 bounds make a 638x825 picture box. The
    ' Single results are rounded when assigned to the Integer sizes. A zoom of 0 gives a zero
    ' size, and the Bitmap constructor throws ArgumentException for that.
    Dim zoomFactor As Single = Me.MyProperties.Zoom * 0.01
    Me.PictureBoxCardView.Width = pageWidth * zoomFactor
    Me.PictureBoxCardView.Height = pageHeight * zoomFactor
    '--------------------------------------------------------------------------------
    ' Bitmap pixel format needs to be specified, May 2008. Default pixelformat is 
    ' 32 bits per pixel with alpha transparency, which is overkill for this app
    ' and makes drawing very time consuming. Took it down to 24 bits per pixel that
    ' should still be good enough for screen display.
    '--------------------------------------------------------------------------------
    Dim oldImage As Image = Me.PictureBoxCardView.Image
    ' The old Graphics is disposed before the new bitmap is created. The old image is disposed
    ' only after the picture box points at the new one, so the control never shows a disposed
    ' image.
    If Me.MyGraphics IsNot Nothing Then Me.MyGraphics.Dispose()
    Me.PictureBoxCardView.Image = New Bitmap(Me.PictureBoxCardView.Width, _
                        Me.PictureBoxCardView.Height, _
                        Imaging.PixelFormat.Format24bppRgb)
    '--------------------------------------------------------------------------------
    ' Initialize dc to paint on
    '--------------------------------------------------------------------------------
    Me.MyGraphics = Graphics.FromImage(Me.PictureBoxCardView.Image)
    If oldImage IsNot Nothing Then oldImage.Dispose()
  End Sub
  ''' <summary>
  ''' Draws the current page, pulled back into range, into the supplied Graphics at the current zoom
  ''' with origin (0,0), then refreshes the picture box so the updated bitmap shows. With no pages
  ''' it draws nothing.
  ''' </summary>
  Public Sub DrawPage(ByVal objGraphics As Graphics)
    Dim zoomFactor As Single
    If Pages.Count > 0 Then
      zoomFactor = Me.MyProperties.Zoom * 0.01
      If Me.CurrentPage > Pages.Count - 1 Then
        Me.CurrentPage = Pages.Count - 1
      End If
      ' Preview passes False as the last argument; the print handler passes True and the page
      ' margins instead.
      Pages.Item(CurrentPage).Draw(objGraphics, zoomFactor, 0, 0, False)
      Me.PictureBoxCardView.Refresh()
    End If
  End Sub
  Public Sub OnPrinterChanged(ByVal sender As Object, ByVal e As EventArguments.PrinterChangeEventArgs)
    Cursor.Current = Cursors.WaitCursor
    Try
      '--------------------------------------------------------------------------------
      ' New printer, new features for printing and reporting.
      ' Change printer
      ' 1. Set printer setting in local document
      ' 2. Update the user fields in case new printer untouchable
      ' 3. Update the page settings
      '--------------------------------------------------------------------------------
      Me.MyPrintDocument.PrinterSettings = e.PrinterSettings

      Me.MyPrintDocument.DefaultPageSettings.Margins.Left = Me.MyProperties.PageSettings.MarginLeft
      Me.MyPrintDocument.DefaultPageSettings.Margins.Top = Me.MyProperties.PageSettings.MarginTop
      Me.MyPrintDocument.DefaultPageSettings.Margins.Right = Me.MyProperties.PageSettings.MarginRight
      Me.MyPrintDocument.DefaultPageSettings.Margins.Bottom = Me.MyProperties.PageSettings.MarginBottom
      Call UpdatePageSettings()
      Call BuildView()
    Finally
      Cursor.Current = Cursors.Default
    End Try
  End Sub
  ''' <summary>
  ''' Must run before PrintDocument. The PrintPage handler stops at ToPage, which is set here to the
  ''' page count. StandardPrintController prints without a progress dialog, and OriginAtMargins
  ''' moves the Graphics origin to the margin corner.
  ''' </summary>
  Public Sub PreparePrintDocument()
    If Me.MyPrintDocument.PrinterSettings.PrinterName <> _
                  FormWorkspace.CurrentPrinterSettings.PrinterName Then
      Me.MyPrintDocument.PrinterSettings.PrinterName = _
                  FormWorkspace.CurrentPrinterSettings.PrinterName
    End If
    Me.MyPrintDocument.PrinterSettings.MinimumPage = 1
    Me.MyPrintDocument.PrinterSettings.MaximumPage = Me.Pages.Count
    Me.MyPrintDocument.PrinterSettings.FromPage = 1
    Me.MyPrintDocument.PrinterSettings.ToPage = Me.Pages.Count
    Me.MyPrintDocument.PrintController = New Printing.StandardPrintController
    Me.MyPrintDocument.OriginAtMargins = True
  End Sub
  ''' <summary>
  ''' A printer that reports support for more than one copy gets a single job with Copies set to the
  ''' worksheet count. Otherwise one job per worksheet is sent. Example: 3 worksheets on a printer
  ''' whose MaximumCopies is 1 gives three Print calls of one copy each.
  ''' </summary>
  Public Sub PrintDocument(ByVal worksheets As Short)
    If MyPrintDocument.PrinterSettings.MaximumCopies > 1 Then
      Try
        Call PrintDocuments(worksheets)
      Catch ip As Printing.InvalidPrinterException
        Utilities.ShowWarningMessage("Printer is not available.")
      End Try
    Else
      Try
        For i As Integer = 0 To worksheets - 1
          Call PrintDocuments(1)
        Next
      Catch ip As System.Drawing.Printing.InvalidPrinterException
        Utilities.ShowWarningMessage("Printer is not available.")
      End Try
    End If
  End Sub
  Private Sub PrintDocuments(ByVal worksheets As Short)
    ' A count of zero or less prints nothing. The first page printed is FromPage, converted to a
    ' zero-based index.
    If worksheets > 0 Then
      Me.MyPrintDocument.PrinterSettings.Copies = worksheets
      '--------------------------------------------------------------------------------
      ' Determine the 0 based index of the page to print.
      '--------------------------------------------------------------------------------
      Me.m_printPageCount = Me.MyPrintDocument.PrinterSettings.FromPage - 1

      '--------------------------------------------------------------------------------
      ' Print the preview document.
      '--------------------------------------------------------------------------------
      Try
        Me.MyPrintDocument.Print()
      Catch ex As System.ComponentModel.Win32Exception
        Utilities.ShowErrorMessage(My.Resources.MessagePrintError)
      End Try
    End If
  End Sub
  Private Sub MyPrintDocumentPrintPage( _
    ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles MyPrintDocument.PrintPage

    '--------------------------------------------------------------------------------
    ' Determine if margins have been changed in the printer settings dialog.
    ' The contents need to be shifted to take account of the user margin changes.
    '--------------------------------------------------------------------------------
    Dim marginX As Integer = e.PageSettings.Margins.Left
    ' The margins come from the page settings of this page, so changes made in a print dialog
    ' shift the drawing too.
    Dim marginY As Integer = e.PageSettings.Margins.Top
    '--------------------------------------------------------------------------------
    ' Selected copies will be computed into the page count. So it's like printing 100%
    ' of 1 doc, 100% of 2 docs, 100% of 3 docs, etc.
    ' 1. Draw the current card page onto the printer graphics.
    ' 2. Continue looping until the specified page (copied) has been checked or
    '    the end of the document is reached.
    '--------------------------------------------------------------------------------
    Try
      PrintUtilities.PlaceAtMarginsOnMono(e.Graphics, marginX, marginY)
      ' Pages are drawn at scale 1 with margin offsets. If the index is out of range, for example
      ' with no pages, the job ends and the cursor resets.
      Me.Pages.Item(m_printPageCount).Draw(e.Graphics, 1, marginX, marginY, True)
    Catch exOutOfRange As ArgumentOutOfRangeException
      e.HasMorePages = False
      m_printPageCount = 0
      Return
    End Try

    m_printPageCount += 1
    ' Example: ToPage 3 and the cursor starting at 0. Pages 0, 1 and 2 are printed. After the
    ' third the cursor reaches 3, HasMorePages becomes False and the cursor resets to 0.
    If m_printPageCount < Me.MyPrintDocument.PrinterSettings.ToPage Then
      e.HasMorePages = True
    Else
      e.HasMorePages = False
      m_printPageCount = 0
    End If
  End Sub
  ''' <summary>
  ''' "width" fits the page width, and "page" fits whichever dimension is tighter. Example for
  ''' "page": panel 900x600 and bounds 850x1100 give ratios of about 1.06 and 0.55. Height is
  ''' tighter, so 600/1140*100 is about 52.6, rounded to 53. Any other value returns 0.
  ''' </summary>
  Public Function CalculateZoom(ByVal zoomValue As String) As Integer
    '--------------------------------------------------------------------------------
    ' Based on the selected zoom value, deduce the calculated percentage.
    '--------------------------------------------------------------------------------
    Dim panelWidth As Integer
    Dim pageWidth As Integer
    Dim panelHeight As Integer
    Dim pageHeight As Integer
    Dim zoom As Integer
    Select Case zoomValue
      Case Is = "width"
        panelWidth = Me.PanelBase.Width
        pageWidth = Me.BoundsWidth
        zoom = ((panelWidth) / (pageWidth + 40)) * 100
      Case Is = "page"
        panelWidth = Me.PanelBase.Width
        panelHeight = Me.PanelBase.Height
        pageWidth = Me.BoundsWidth
        pageHeight = Me.BoundsHeight

        If (panelWidth / pageWidth) < (panelHeight / pageHeight) Then
          zoom = ((panelWidth) / (pageWidth + 40)) * 100
        Else
          zoom = ((panelHeight) / (pageHeight + 40)) * 100
        End If
    End Select
    Return zoom
  End Function
  ''' <summary>
  ''' Changes only the scale: the bitmap is resized and redrawn without rebuilding pages or
  ''' reloading card data. The zoom must be positive for CreateMyGraphics to create the bitmap.
  ''' </summary>
  Public Sub ProcessZoom(ByVal zoomValue As Integer)
    '--------------------------------------------------------------------------------
    ' Set the zoom value of the current control instance to the selected value.
    '--------------------------------------------------------------------------------
    Me.MyProperties.Zoom = zoomValue
    Call CreateMyGraphics()
    Call DrawPage(Me.MyGraphics)
  End Sub
  Private Sub ButtonItemCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemCollapseAll.Click
    Me.MyPropertyGrid.ExpandAllProperties(False)
  End Sub
  Private Sub ButtonItemExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemExpandAll.Click
    Me.MyPropertyGrid.ExpandAllProperties(True)
  End Sub
  ''' <summary>
  ''' A Nothing writer is returned unchanged. Page settings are captured from the print document
  ''' first, so the saved CardSheet element reflects the current paper and margins. It contains this
  ''' control's properties followed by MyProperties.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
    If writer IsNot Nothing Then
      '--------------------------------------------------------------------------------
      ' Prepare page settings for save.
      '--------------------------------------------------------------------------------
      Call PreparePageSettingsForSave()
      writer.WriteStartElement("CardSheet", "http://www.zallalor.com")
      writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
      writer = Me.MyProperties.WriteProperties(writer)
      writer.WriteEndElement() ' CardSheet
    End If
    Return writer
  End Function
  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

    ' Reads this control's properties, then moves to the CardSheet child and hands MyProperties an
    ' independent clone of that iterator. Always returns True. The view is not rebuilt here.
    XmlUtilities.ReadProperties(iterator, Me, "CardSheet")
    Dim readerIterator As System.Xml.XPath.XPathNodeIterator
    readerIterator = iterator.Current.SelectChildren("CardSheet", "http://www.zallalor.com")
    readerIterator.MoveNext()
    Dim c As System.Xml.XPath.XPathNodeIterator
    c = readerIterator.Clone
    Me.MyProperties.ReadProperties(c)
    Return True
  End Function
  Private Sub ButtonItemSaveOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemSaveOptions.Click
    Call SaveOptions()
  End Sub
  ''' <summary>
  ''' Reloading options deals new cards, because Generate reshuffles. Page settings in the print
  ''' document stay as they are.
  ''' </summary>
  Private Sub ButtonItemLoadOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemLoadOptions.Click
    Call LoadOptions()
    Me.MyPropertyGrid.Refresh()
    Call Generate()
  End Sub
  Private Sub SaveOptions()
    Dim path As String = FileUtilities.AcquireApplicationDataPath & "\cardsheetoptions.xml"
    Dim fs As IO.FileStream = Nothing
    Try
      ' A Nothing stream ends the save quietly. The helper receives its own failure message.
      fs = FileUtilities.OpenFileStreamWrite(path, "Document options could not be saved.")
      '--------------------------------------------------------------------------------
      ' Verify stream state
      '--------------------------------------------------------------------------------
      If fs Is Nothing Then Return
      Dim writer As System.Xml.XmlTextWriter
      Try
        writer = New System.Xml.XmlTextWriter(fs, System.Text.Encoding.Unicode)
      Catch ex As ArgumentNullException
        Utilities.ShowWarningMessage("Card sheet options could not be saved. Reason: " & ex.Message)
        Return
      Catch ex As ArgumentException
        Utilities.ShowWarningMessage("Card sheet options could not be saved. Reason: " & ex.Message)
        Return
      End Try
      '--------------------------------------------------------------------------------
      ' Text file should be indented
      '--------------------------------------------------------------------------------
      Try
        writer.Formatting = System.Xml.Formatting.Indented
        writer.Indentation = 4
        ' WriteEndDocument closes any elements still open, including CardSheet. Page settings are
        ' captured before MyProperties is written, so the file matches the current document.
        writer.WriteStartDocument()
        writer.WriteComment(My.Resources.TextCompanyWebsite)
        writer.WriteComment(My.Resources.TextCompanyEmail)
        writer.WriteComment(My.Resources.MessageXMLWarning)
        writer.WriteStartElement("CardSheet", "http://www.zallalor.com")
        XmlUtilities.WriteApplicationInfo(writer)
        Call PreparePageSettingsForSave()
        writer = Me.MyProperties.WriteProperties(writer)
        writer.WriteEndDocument()
        writer.Flush()
      Catch ex As IO.IOException
        Utilities.ShowWarningMessage("Card sheet options could not be saved. Reason: " & ex.Message)
      Finally
        ' The writer is closed on every path, and IO errors on close are ignored. The outer
        ' Finally then closes the stream, whatever happened while writing.
        If writer IsNot Nothing Then
          Try
            writer.Close()
          Catch ex As IO.IOException
          End Try
          writer = Nothing
        End If
      End Try
    Finally
      If fs IsNot Nothing Then
        fs.Close()
        fs.Dispose()
      End If
    End Try
  End Sub
  Public Sub LoadOptions()
    Dim path As String = FileUtilities.AcquireApplicationDataPath & "\cardsheetoptions.xml"
    ' A missing file, an unopenable stream or malformed XML leaves the current properties
    ' untouched. Finally still closes the stream on each early exit.
    If Not System.IO.File.Exists(path) Then Exit Sub
    '--------------------------------------------------------------------------------
    ' Open the document.
    '--------------------------------------------------------------------------------
    Dim fs As IO.FileStream = Nothing

    Try
      fs = FileUtilities.OpenFileStreamReadOnly(path, False)
      '--------------------------------------------------------------------------------
      ' Verify state
      '--------------------------------------------------------------------------------
      If fs Is Nothing Then Exit Sub
      Dim xmlDoc As New Xml.XmlDocument
      ' With no resolver, loading the document does not fetch any external resources it
      ' references.
      xmlDoc.XmlResolver = Nothing
      Try
        xmlDoc.Load(fs)
      Catch ex As Xml.XmlException
        Exit Sub
      End Try
      Dim nav As Xml.XPath.XPathNavigator = xmlDoc.CreateNavigator
      If nav Is Nothing Then Exit Sub
      '--------------------------------------------------------------------------------
      ' Select all elements within the body element.
      '--------------------------------------------------------------------------------
      Dim iterator As System.Xml.XPath.XPathNodeIterator = nav.SelectDescendants("CardSheet", "http://www.zallalor.com", True)
      iterator.MoveNext()
      If Not Me.MyProperties.ReadProperties(iterator) Then
        Exit Sub
      End If
    Finally
      '--------------------------------------------------------------------------------
      ' Ensure the stream is closed.
      '--------------------------------------------------------------------------------
      If fs IsNot Nothing Then
        '--------------------------------------------------------------------------------
        ' Dispose of the object.
        '--------------------------------------------------------------------------------
        fs.Close()
        fs.Dispose()
      End If
    End Try
  End Sub
  Private Sub PanelBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PanelBase.PreviewKeyDown
    ' Keys.Next and Keys.Prior are Page Down and Page Up. They jump straight to the bottom or top
    ' of the scroll range instead of moving one page.
    If e.KeyCode = Keys.Next Then
      Me.PanelBase.VerticalScroll.Value = PanelBase.VerticalScroll.Maximum
      Me.PanelBase.VerticalScroll.Value = PanelBase.VerticalScroll.Maximum
    End If
    If e.KeyCode = Keys.Prior Then
      Me.PanelBase.VerticalScroll.Value = Me.PanelBase.VerticalScroll.Minimum
      Me.PanelBase.VerticalScroll.Value = Me.PanelBase.VerticalScroll.Minimum
    End If
  End Sub
  Private Sub PanelBase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelBase.Click
    ' Clicking or scrolling gives the panel focus, so its PreviewKeyDown handler receives the Page
    ' Up and Page Down keys.
    Me.PanelBase.Focus()
  End Sub
  Private Sub PanelBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelBase.Scroll
    Me.PanelBase.Focus()
  End Sub
  Private Sub PictureBoxCardView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxCardView.Click
    Me.PanelBase.Focus()
  End Sub
  Public Sub Close()
    ' Saves the options file only when the save-options box is checked. The checkbox state and the
    ' property grid's expansion state are recorded in the application settings either way.
    If Me.CheckBoxItemSaveOptions.Checked Then
      Me.SaveOptions()
    End If
    FormWorkspace.AppSettings.CardSheetSaveOptions = Me.CheckBoxItemSaveOptions.Checked
    Me.MyPropertyGrid.SaveOptionsExpansion(FormWorkspace.AppSettings.CardSheetOptionsExpansion)
  End Sub
End Class
