Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports System.IO
Imports System.Xml.XPath
Imports System.Xml
Imports System.Drawing.Printing
Imports ZallaLor.SchoolhouseBingo3.EventArguments
Imports System.ComponentModel
Imports System.Text
Imports System.Globalization
Imports Keyoti.RapidSpell

''' <summary>
''' Turns game data into call items, lays them out into pages sized from the printer's paper and
''' margins, previews the current page at the chosen zoom, and prints pages.
''' </summary>
Public Class UCallView

#Region " Declarations "

    Private MyGraphics As Graphics
    Public WithEvents MyPrintDocument As System.Drawing.Printing.PrintDocument = New PrintDocument()
    Public WithEvents MyPropertyGrid As MyPropertyGridCollection = New MyPropertyGridCollection()
    Public Event CallViewChangedEvent As EventHandler(Of EventArgs)
    ''' <summary>
    ''' Stays True until the constructor finishes.
    ''' </summary>
    Private m_isLoading As Boolean = True
    ''' <summary>
    ''' Zero-based index of the next page to print. It is reset to 0 after the last page of each
    ''' job.
    ''' </summary>
    Private m_printPageCount As Integer
    Private m_cardColumns As Integer
    ''' <summary>
    ''' Header texts for card columns 1 to 7, set by CreateView and used by GetColumnHeader to
    ''' prefix classic calls.
    ''' </summary>
    Private m_column1 As String = String.Empty
    Private m_column2 As String = String.Empty
    Private m_column3 As String = String.Empty
    Private m_column4 As String = String.Empty
    Private m_column5 As String = String.Empty
    Private m_column6 As String = String.Empty
    Private m_column7 As String = String.Empty

    Public ReadOnly Property MyProperties() As CallSheetProperties
        Get
            Return _myProperties
        End Get
    End Property

    Friend Property DataItems() As GameDataCollection
        Get
            Return _dataItems
        End Get
        Set(ByVal value As GameDataCollection)
            _dataItems = value
        End Set
    End Property

    Friend Property CallItems() As CallItemCollection
        Get
            Return _callItems
        End Get
        Set(ByVal value As CallItemCollection)
            _callItems = value
        End Set
    End Property

    Public Property BoundsWidth() As Integer
        Get
            Return _boundsWidth
        End Get
        Set(ByVal value As Integer)
            _boundsWidth = value
        End Set
    End Property

    Public Property BoundsHeight() As Integer
        Get
            Return _boundsHeight
        End Get
        Set(ByVal value As Integer)
            _boundsHeight = value
        End Set
    End Property

    Public ReadOnly Property Pages() As CallPageCollection
        Get
            Return _pages
        End Get
    End Property

    Public Property CurrentPageIndex() As Integer
        Get
            Return _currentPageIndex
        End Get
        Set(ByVal value As Integer)
            _currentPageIndex = value
        End Set
    End Property

    Public Property GameStyle() As String
        Get
            Return _gameStyle
        End Get
        Set(ByVal value As String)
            _gameStyle = value
        End Set
    End Property

    Private _myProperties As New CallSheetProperties()
    Private _dataItems As GameDataCollection
    Private _callItems As CallItemCollection
    ''' <summary>
    ''' Default bounds are Letter portrait, 8.5 x 11 inches in hundredths of an inch, matching the
    ''' SetPageDimensions fallback.
    ''' </summary>
    Private _boundsWidth As Integer = 850
    Private _boundsHeight As Integer = 1100
    Private _pages As New CallPageCollection()
    ''' <summary>
    ''' Zero-based. DrawPage pulls it back to the last page when it is past the end.
    ''' </summary>
    Private _currentPageIndex As Integer
    Private _gameStyle As String = String.Empty

#End Region

#Region " Initializations "

    Public Sub New()

        InitializeComponent()

        'Call sheet sets the font for the document display (may be different from Windows standard).
        Dim f As Font = System.Drawing.SystemFonts.MessageBoxFont
        Me.Font = New Font(f.Name, f.Size, f.Style)
        Me.MySuperTooltip1.DefaultFont = New Font(f.Name, f.Size, f.Style)
        Me.Bar1.Font = New Font(Me.Font.Name, 14, FontStyle.Regular)
        Me.Bar1.CaptionForeColor = FormWorkspace.StyleManager1.MetroColorParameters.BaseColor
        Me.ItemPanelOptions.Font = Me.Font

        Me.Dock = DockStyle.Fill
        ' LoadOptions must come before SetPrinterAndPageSettings, which reads the PageSettings
        ' restored from the options file.
        LoadOptions()
        SetPrinterAndPageSettings()
        Me.PanelPropertyGrid.Controls.Add(MyPropertyGrid)
        ' The grid is loaded after LoadOptions so it shows the restored values.
        MyPropertyGrid.LoadProperties(MyProperties)
        AddHandler MyPropertyGrid.OnRefresh, AddressOf OnRefresh
        AddHandler MyPropertyGrid.OnGenerate, AddressOf OnGenerate
        AddHandler MyPropertyGrid.OnEdit, AddressOf OnEdit
        MyPropertyGrid.Setup()
        LoadDocking()
        ' Assigned after LoadOptions, so the application's zoom setting overrides any zoom read
        ' from the options file.
        MyProperties.Zoom = FormWorkspace.AppSettings.ZoomCallSheet
        CheckBoxItemSaveOptions.Checked = FormWorkspace.AppSettings.CallSheetSaveOptions

        ' Cleared last, so Bar1_Resize does not overwrite the saved pane width and BuildView does
        ' not raise CallViewChangedEvent during construction.
        m_isLoading = False

    End Sub

#End Region

#Region " Control Events "

    Private Sub UCallView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

#End Region

#Region " Docking "

    Public Sub LoadDocking()
        ' The restored pane width is capped at half the control width, and the capped value is
        ' written back. With Width 1050, a saved 600 becomes 525.
        Dim maxRegionWidth As Integer = CInt(Me.Width * 0.5)
        'Restore property grid width.
        If FormWorkspace.AppSettings.CallSheetOptionsWidth > maxRegionWidth Then
            Me.DockContainerItem1.Width = maxRegionWidth
            FormWorkspace.AppSettings.CallSheetOptionsWidth = maxRegionWidth
        Else
            Me.DockContainerItem1.Width = FormWorkspace.AppSettings.CallSheetOptionsWidth
        End If
    End Sub

    Private Sub AdjustDocking()
        'Don't allow the edit region to be bigger than 1/2 the form width.
        If Me.Width > 0 Then
            Dim maxRegionWidth As Integer = CInt(Me.Width * 0.5)
            If DockContainerItem1.Width > maxRegionWidth Then
                DockContainerItem1.Width = maxRegionWidth
            End If
        End If
    End Sub

    Private Sub Bar1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bar1.Resize
        ' Persists the user's pane width, but not the widths set during construction.
        If Not m_isLoading Then
            FormWorkspace.AppSettings.CallSheetOptionsWidth = DockContainerItem1.Width
        End If
    End Sub

    Private Sub Bar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bar1.MouseDown
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region " Form Events "

    Private Sub UCallView_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        AdjustDocking()
    End Sub

#End Region

#Region " Navigation "

    Private Sub ButtonNavigateFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNavigateFirst.Click
        ' The guards keep CurrentPageIndex between 0 and Pages.Count - 1. Paging redraws onto the
        ' existing bitmap without rebuilding pages.
        If CurrentPageIndex > 0 Then
            CurrentPageIndex = 0
            DrawPage(MyGraphics)
            UpdateNavigationState()
        End If
    End Sub

    Private Sub ButtonNavigatePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNavigatePrevious.Click
        If CurrentPageIndex > 0 Then
            CurrentPageIndex -= 1
            DrawPage(MyGraphics)
            UpdateNavigationState()
        End If
    End Sub

    Private Sub ButtonNavigateNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNavigateNext.Click
        If CurrentPageIndex < Pages.Count - 1 Then
            CurrentPageIndex += 1
            DrawPage(MyGraphics)
            UpdateNavigationState()
        End If
    End Sub

    Private Sub ButtonNavigateLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNavigateLast.Click
        If CurrentPageIndex < Pages.Count - 1 Then
            CurrentPageIndex = Pages.Count - 1
            DrawPage(MyGraphics)
            UpdateNavigationState()
        End If
    End Sub

    ''' <summary>
    ''' Manages the enabled state of the pagination buttons.
    ''' </summary>
    Private Sub UpdateNavigationState()
        'Update the navigation position.
        LabelNavigatePosition.Text = (CurrentPageIndex + 1) & " of " & Pages.Count

        If Pages.Count < 2 Then
            ButtonNavigateFirst.Enabled = False
            ButtonNavigatePrevious.Enabled = False
            ButtonNavigateNext.Enabled = False
            ButtonNavigateLast.Enabled = False
        Else
            ButtonNavigateFirst.Enabled = True
            ButtonNavigatePrevious.Enabled = True
            ButtonNavigateNext.Enabled = True
            ButtonNavigateLast.Enabled = True

            If CurrentPageIndex = 0 Then
                ButtonNavigateFirst.Enabled = False
                ButtonNavigatePrevious.Enabled = False
            End If

            If CurrentPageIndex = Pages.Count - 1 Then
                ButtonNavigateNext.Enabled = False
                ButtonNavigateLast.Enabled = False
            End If
        End If
        ItemPanelNavigation.Refresh()
    End Sub

    Private Sub OnRefresh(ByVal sender As Object, ByVal e As MyEventArgs)
        Cursor.Current = Cursors.WaitCursor
        BuildView()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub OnGenerate(ByVal sender As Object, ByVal e As MyEventArgs)
        Generate()
    End Sub

    Public Sub Generate()
        Cursor.Current = Cursors.WaitCursor

        ' The comparison is case-sensitive; any style other than "classic" goes through
        ' PrepareCallItems.
        If GameStyle = "classic" Then
            ' Classic calls are always shuffled, whatever ItemOrder is set to.
            CallItems = PrepareClassicCallItems(DataItems)
        Else
            CallItems = PrepareCallItems(DataItems)
        End If

        BuildView()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub OnEdit(ByVal sender As Object, ByVal e As EditEventArgs)
        Select Case e.PropertyId
            Case PropertyIdEnumeration.EditButton
                EditFont(e.PropertyName)
        End Select
    End Sub

#End Region

#Region " Activation "

    ''' <summary>
    ''' Creates the call sheet view from the supplied game data and card settings.
    ''' </summary>
    ''' <param name="dataItems">Collection of game data items.</param>
    Public Sub CreateView(ByVal dataItems As GameDataCollection, ByVal gameStyle As String, ByVal visibleElements As VisibleElementEnumeration, ByVal numberOfColumns As Integer, ByVal columnHeaders As CardColumnHeaderProperties)
        ' columnHeaders must not be Nothing. Setting these values does not redraw anything until
        ' Generate runs below.
        Me.DataItems = dataItems
        Me.GameStyle = gameStyle
        MyProperties.VisibleElements = visibleElements
        m_cardColumns = numberOfColumns
        m_column1 = columnHeaders.Column1
        m_column2 = columnHeaders.Column2
        m_column3 = columnHeaders.Column3
        m_column4 = columnHeaders.Column4
        m_column5 = columnHeaders.Column5
        m_column6 = columnHeaders.Column6
        m_column7 = columnHeaders.Column7

        'Generate call sheet.
        Generate()
    End Sub

    ''' <summary>
    ''' Prepares call items for call sheet generation based on Classic game mode.
    ''' </summary>
    ''' <param name="dataItems">Collection of game data items.</param>
    Private Function PrepareClassicCallItems(ByVal dataItems As GameDataCollection) As CallItemCollection

        Dim callItems As New CallItemCollection()
        Dim gameDataItem As GameDataItem
        ' The whole data set is repeated this many times and each repetition is shuffled
        ' separately. Ids keep counting across repetitions; for example, 24 items with TwoXActive
        ' give 48 calls with ids 0 to 47.
        Dim numberOfItems As Integer = GetCallItemIterations()

        Dim h As String = String.Empty
        Dim callPrefix As String = String.Empty
        Dim callItem As CallItem
        Dim id As Integer
        Dim index As Integer
        Dim items As TCollection(Of Integer)
        Dim i As Integer
        Dim j As Integer

        For i = 0 To numberOfItems - 1
            ' Each returned value is used as an index into dataItems.
            items = MyMath.GetRandomizedIntegers(dataItems.Count)

            For j = 0 To items.Count - 1
                gameDataItem = dataItems(items.Item(j))
                h = GetColumnHeader(gameDataItem.SelectedColumn)

                ' An empty header, from "Any", non-numeric text or a number outside 1 to 7, leaves
                ' the clue alone. Header "B" with clue "2+3" gives "B - 2+3".
                If h <> String.Empty Then
                    callPrefix = h & " - " & gameDataItem.Clue
                Else
                    callPrefix = gameDataItem.Clue
                End If

                callItem = New CallItem(gameDataItem.Answer, callPrefix, gameDataItem.Picture, gameDataItem.SelectedColumn, id)
                callItems.Add(callItem)
                id += 1
            Next

        Next

        Return callItems

    End Function

    ''' <summary>
    ''' selectedColumn is "Any" or a 1-based column number as text. Anything else returns an empty
    ''' string.
    ''' </summary>
    Private Function GetColumnHeader(ByVal selectedColumn As String) As String
        Dim columnHeader As String = String.Empty
        Dim index As Integer

        If selectedColumn <> "Any" Then
            If Integer.TryParse(selectedColumn, index) Then
                Select Case index
                    Case 1
                        columnHeader = m_column1
                    Case 2
                        columnHeader = m_column2
                    Case 3
                        columnHeader = m_column3
                    Case 4
                        columnHeader = m_column4
                    Case 5
                        columnHeader = m_column5
                    Case 6
                        columnHeader = m_column6
                    Case 7
                        columnHeader = m_column7
                End Select
            End If
        End If

        Return columnHeader

    End Function

    ''' <summary>
    ''' Prepares the listing of call items. Calls based on the checked state of the Column toggle buttons.
    ''' </summary>
    ''' <param name="dataItems">Collection of data items from which to prepare the call items.</param>
    ''' <remarks>A new ListItemsCollection is created to limit the search of the SourceCollection to only the
    ''' items necessary for the call sheet. The items are sorted on the DataValue property of the item</remarks>
    Private Function PrepareCallItems(ByVal dataItems As GameDataCollection) As CallItemCollection

        Dim callItems As New CallItemCollection()
        Dim callItem As CallItem
        Dim gameDataItem As GameDataItem
        Dim id As Integer
        Dim numberOfItems As Integer = GetCallItemIterations()

        ' Random order reshuffles on every Generate. Sorted order is alphabetical by answer when
        ' the cards show clues, and by clue otherwise.
        If MyProperties.ItemOrder = CallItemOrder.Random Then
            Dim items As TCollection(Of Integer)
            Dim i, j As Integer

            For i = 0 To numberOfItems - 1
                items = MyMath.GetRandomizedIntegers(dataItems.Count)

                For j = 0 To items.Count - 1
                    gameDataItem = dataItems.Item(items.Item(j))
                    callItem = New CallItem(gameDataItem.Answer, gameDataItem.Clue, gameDataItem.Picture, gameDataItem.SelectedColumn, id)
                    callItems.Add(callItem)
                    id += 1
                Next
            Next
        Else
            'Use ListBox to sort the items.
            Dim listBox1 As New ListBox()
            Dim i, j, k As Integer
            Dim index As Integer

            If MyProperties.VisibleElements = VisibleElementEnumeration.Clues Then
                For i = 0 To dataItems.Count - 1
                    listBox1.Items.Add(dataItems.Item(i).Answer)
                Next
                listBox1.Sorted = True
                For index = 0 To numberOfItems - 1
                    Dim used As New List(Of Integer)()
                    For i = 0 To listBox1.Items.Count - 1
                        For j = 0 To dataItems.Count - 1
                            gameDataItem = dataItems.Item(j)
                            If gameDataItem.Answer = listBox1.Items.Item(i).ToString AndAlso Not used.Contains(j) Then
                                used.Add(j)
                                callItem = New CallItem(gameDataItem.Answer, gameDataItem.Clue, gameDataItem.Picture, gameDataItem.SelectedColumn, id)
                                callItems.Add(callItem)
                                id += 1
                                Exit For
                            End If
                        Next
                    Next
                Next
            Else
                For i = 0 To dataItems.Count - 1
                    listBox1.Items.Add(dataItems.Item(i).Clue)
                Next
                listBox1.Sorted = True
                For index = 0 To numberOfItems - 1
                    Dim used As New List(Of Integer)()
                    For i = 0 To listBox1.Items.Count - 1
                        For j = 0 To dataItems.Count - 1
                            gameDataItem = dataItems.Item(j)
                            If gameDataItem.Clue = listBox1.Items.Item(i).ToString AndAlso Not used.Contains(j) Then
                                used.Add(j)
                                callItem = New CallItem(gameDataItem.Answer, gameDataItem.Clue, gameDataItem.Picture, gameDataItem.SelectedColumn, id)
                                callItems.Add(callItem)
                                id += 1
                                Exit For
                            End If
                        Next
                    Next
                Next
            End If
        End If
        Return callItems

    End Function

    Private Function GetCallItemIterations() As Integer
        Dim iterations As Integer

        ' Unknown values fall back to 1, so there is always at least one full set of calls.
        Select Case MyProperties.NumberOfCallItems
            Case CallItemsEnumeration.SameAsActive
                iterations = 1
            Case CallItemsEnumeration.TwoXActive
                iterations = 2
            Case CallItemsEnumeration.ThreeXActive
                iterations = 3
            Case CallItemsEnumeration.FourXActive
                iterations = 4
            Case CallItemsEnumeration.FiveXActive
                iterations = 5
            Case Else
                iterations = 1
        End Select

        Return iterations

    End Function

    ''' <summary>
    ''' Builds the entire card collection and draws the card.
    ''' </summary>
    Private Sub BuildView()
        ' Pages must exist before the bitmap is drawn, and the navigation label reads the new
        ' Pages.Count. The change event is held back during construction.
        BuildPages(CallItems)
        CreateMyGraphics()
        DrawPage(MyGraphics)
        UpdateNavigationState()
        If Not m_isLoading Then
            RaiseEvent CallViewChangedEvent(Me, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Constructs the page collection.
    ''' </summary>
    ''' <param name="callItems">Collection of call items to print.</param>
    Private Sub BuildPages(ByVal callItems As CallItemCollection)
        Dim page As CallPage
        Dim column As CallPageColumn
        Dim row As CallPageRow = Nothing
        Dim rowHeight As Integer
        Dim maxHeight As Integer
        Dim rows As New CallPageRowCollection()
        Dim iRow As Integer
        Dim top As Integer
        Dim iColumn As Integer
        Dim spaceRemaining As Integer
        Dim elementMargin As Integer
        Dim leftColumnWidth As Integer
        Dim idWidth As Integer
        Dim numberOfColumns As Integer

        ' The id column width is derived from callItems.Count, the largest row number shown, plus
        ' 12. It is computed once so every page and column uses the same width.
        idWidth = StringUtilities.GetBufferedStringWidth(callItems.Count, MyProperties.CallFont) + 12
        numberOfColumns = MyProperties.Columns

        page = Nothing
        ' Pages is cleared before GetNewPage, because GetNewPage passes Pages.Count as the new
        ' page's index and then appends to it.
        Pages.Clear()
        page = GetNewPage(numberOfColumns)
        ' Every row is measured against the first column's width, so all columns on a page are
        ' laid out at that width.
        leftColumnWidth = page.Columns(0).Width
        'Prepare the row collection
        For iRow = 0 To callItems.Count - 1
            ' The displayed row number is the 1-based position iRow + 1, not the CallItem id.
            row = New CallPageRow(callItems(iRow), MyProperties, iRow + 1, leftColumnWidth, idWidth)
            rowHeight = row.Height
            If rowHeight > maxHeight Then maxHeight = rowHeight
            rows.Add(row)
        Next
        ' Each column gets its header row before any of its rows. Its Height and Top are read only
        ' after the header is added.
        page.Columns(0).AddHeaderRow(idWidth, MyProperties)
        spaceRemaining = page.Columns(iColumn).Height
        top = page.Columns(iColumn).Top
        ' Rows fill the current column top to bottom. A row that does not fit moves to the next
        ' column, or to the first column of a new page, so a row is never split.
        For Each row In rows
            'Is there enough room in the column for the row?
            If spaceRemaining < row.Height Then
                'No then begin a new column.
                If iColumn < page.Columns.Count - 1 Then
                    'There is room on the card for another column.
                    iColumn += 1
                    page.Columns(iColumn).AddHeaderRow(idWidth, MyProperties)
                    spaceRemaining = page.Columns(iColumn).Height
                    top = page.Columns(iColumn).Top
                Else
                    'No room for another column. Start a new card. and reset the column counter to add the first column.
                    page = GetNewPage(numberOfColumns)
                    spaceRemaining = page.Columns(0).Height
                    iColumn = 0
                    page.Columns(iColumn).AddHeaderRow(idWidth, MyProperties)
                    spaceRemaining = page.Columns(iColumn).Height
                    top = page.Columns(iColumn).Top
                End If
            End If
            page.Columns(iColumn).AddRow(row, top, row.Height)
            spaceRemaining = spaceRemaining - (row.Height + elementMargin)
            top = top + (row.Height + elementMargin)
        Next
    End Sub

    ''' <summary>
    ''' Only "EditCallFont" opens a dialog. BuildView runs even after Cancel and lays the rows out
    ''' again with the current font.
    ''' </summary>
    Private Sub EditFont(ByVal propertyName As String)
        Dim dialog As New FormFontDialog()

        dialog.HideColorOption = True
        Select Case propertyName
            Case "EditCallFont"
                dialog.MyFont = MyProperties.CallFont
                If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    MyProperties.CallFont = dialog.MyFont
                End If
        End Select
        dialog.Dispose()

        Me.Focus()

        BuildView()
    End Sub

    ''' <summary>
    ''' Model for card page creation.
    ''' </summary>
    ''' <param name="numberOfColumns">The number of columns.</param>
    ''' <value>Returns the page.</value>
    Private Function GetNewPage(ByVal numberOfColumns As Integer) As CallPage
        Dim page As CallPage
        Dim pageDimensions As New PageDimensions()

        ' The drawable area is the bounds minus the margins, both in hundredths of an inch. For
        ' example, 850 wide with 100 left and 100 right margins gives 650 wide, starting at left
        ' 100.
        pageDimensions.Width = BoundsWidth - MyPrintDocument.DefaultPageSettings.Margins.Left - MyPrintDocument.DefaultPageSettings.Margins.Right
        pageDimensions.Height = BoundsHeight - MyPrintDocument.DefaultPageSettings.Margins.Top - MyPrintDocument.DefaultPageSettings.Margins.Bottom
        pageDimensions.Left = MyPrintDocument.DefaultPageSettings.Margins.Left
        pageDimensions.Top = MyPrintDocument.DefaultPageSettings.Margins.Top
        ' Pages.Count is read before the Add, so it is this page's zero-based index.
        page = New CallPage(pageDimensions, numberOfColumns, MyProperties.HeaderProperties, MyProperties.FooterProperties, Pages.Count, MyProperties.CallFont, MyProperties.ForeColor)
        Pages.Add(page)
        Return page

    End Function

    Public Sub OpenHeaderFooterDialog(ByVal isHeader As Boolean)

        ' The view is rebuilt only when the user accepts the dialog.
        Using form As New FormHeaderFooter
            If isHeader Then
                form.LoadHeaderProperties(MyProperties.HeaderProperties)
                Dim result = form.ShowDialog(Me)
                If result = DialogResult.OK Then
                    MyProperties.HeaderProperties = form.HeaderProperties
                    BuildView()
                End If
            Else
                form.LoadFooterProperties(MyProperties.FooterProperties)
                Dim result = form.ShowDialog(Me)
                If result = DialogResult.OK Then
                    MyProperties.FooterProperties = form.FooterProperties
                    BuildView()
                End If
            End If
        End Using

    End Sub

#End Region

#Region " Printing "

    Public Sub SetPrinterAndPageSettings()

        MyPrintDocument.PrinterSettings = CType(Utilities.DeepClone(FormWorkspace.CurrentPrinterSettings), PrinterSettings)

        Dim printerFound As Boolean
        Dim sizeChanged As Boolean
        Dim height As Integer
        Dim width As Integer

        'If paper name is empty or we have values for ALL page settings then use size chosen in the designer
        'or we have a pagesettings object with values from an old saved auction file.
        If MyProperties.PageSettings.PaperName.Trim <> String.Empty OrElse MyProperties.PageSettings.HasValues Then

            ' Verify that the default printer has the given paper size.
            ' Otherwise, default page settings are used.
            Try
                For Each paper As PaperSize In MyPrintDocument.PrinterSettings.PaperSizes
                    ' Compare string representation of enum paper size
                    If paper.Kind.ToString = MyProperties.PageSettings.PaperName.Trim Then
                        ' Compare paper size
                        MyPrintDocument.DefaultPageSettings.PaperSize = paper
                        printerFound = True
                        ' The kind matched but the saved dimensions differ. The sizeChanged branch
                        ' below then replaces the matched paper with a custom PaperSize built from
                        ' the saved width and height, so the saved size wins.
                        If paper.Width <> MyProperties.PageSettings.PaperWidth Or paper.Height <> MyProperties.PageSettings.PaperHeight Then
                            sizeChanged = True
                        End If
                        Exit For
                    End If
                Next
            Catch ex As Printing.InvalidPrinterException
            Catch ex As AccessViolationException
            End Try

            'If no printer settings yet it's either not installed or doesn't have the correct paper size.
            If printerFound = False Then
                ' No installed paper of this kind, or no usable printer. A custom PaperSize built
                ' from the saved name and dimensions keeps the layout at the saved size.
                Dim paperSize As New PaperSize(MyProperties.PageSettings.PaperName, MyProperties.PageSettings.PaperWidth, MyProperties.PageSettings.PaperHeight)
                MyPrintDocument.DefaultPageSettings.PaperSize = paperSize
            End If

            'If paper size modified then assign design paper size to the default page settings
            If sizeChanged = True Then
                Dim paperSize As New PaperSize(MyProperties.PageSettings.PaperName, MyProperties.PageSettings.PaperWidth, MyProperties.PageSettings.PaperHeight)
                MyPrintDocument.DefaultPageSettings.PaperSize = paperSize
            End If

            ' Orientation and margins go onto both the printer's page settings and the document's
            ' own. GetNewPage, SetPageDimensions and printing all read
            ' MyPrintDocument.DefaultPageSettings.
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Landscape = MyProperties.PageSettings.Landscape
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Left = MyProperties.PageSettings.MarginLeft
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Top = MyProperties.PageSettings.MarginTop
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Right = MyProperties.PageSettings.MarginRight
            MyPrintDocument.PrinterSettings.DefaultPageSettings.Margins.Bottom = MyProperties.PageSettings.MarginBottom
            MyPrintDocument.DefaultPageSettings.Landscape = MyProperties.PageSettings.Landscape
            MyPrintDocument.DefaultPageSettings.Margins.Left = MyProperties.PageSettings.MarginLeft
            MyPrintDocument.DefaultPageSettings.Margins.Top = MyProperties.PageSettings.MarginTop
            MyPrintDocument.DefaultPageSettings.Margins.Right = MyProperties.PageSettings.MarginRight
            MyPrintDocument.DefaultPageSettings.Margins.Bottom = MyProperties.PageSettings.MarginBottom
        Else
            ' With no settings saved, the printer's own paper size is kept unless no printer is
            ' installed.
            If PrintUtilities.PrinterInstalled = False Then
                ' Set the given paper size to the hardcoded PaperSize class.
                ' This enables the user to generate a .pdf file without
                ' a valid printer installation.
                Dim paperSize As New PaperSize("Letter", MyProperties.PageSettings.PaperWidth, MyProperties.PageSettings.PaperHeight)
                MyPrintDocument.PrinterSettings.DefaultPageSettings.PaperSize = paperSize
            End If
        End If

        ' By default the bounds are set for page, but the user can
        ' change the paper size. Because of that, it must be
        ' guaranteed that 'BoundsHeight' and 'BoundsWidth' fits the 
        ' defaultPageSettings-paper size.
        Try
            ' Reading the paper size can throw when no valid printer is available, so the saved
            ' dimensions are used instead.
            width = MyPrintDocument.DefaultPageSettings.PaperSize.Width
        Catch ex As AccessViolationException
            width = MyProperties.PageSettings.PaperWidth
        Catch ex As Printing.InvalidPrinterException
            width = MyProperties.PageSettings.PaperWidth
        End Try

        Try
            height = MyPrintDocument.DefaultPageSettings.PaperSize.Height
        Catch ex As AccessViolationException
            height = MyProperties.PageSettings.PaperHeight
        Catch ex As Printing.InvalidPrinterException
            height = MyProperties.PageSettings.PaperHeight
        End Try

        SetPageDimensions(MyPrintDocument.DefaultPageSettings.Landscape, width, height)

    End Sub

    ''' <summary>
    ''' Returns Cancel without showing the dialog when no printer is installed or the current one
    ''' cannot be reached. Returns OK only after the user accepts and the settings are copied back.
    ''' </summary>
    Public Function PageSetup() As System.Windows.Forms.DialogResult

        'Verify an adequate printer is installed.
        If PrintUtilities.PrinterInstalled = False Then
            Utilities.ShowWarningMessage("Printer cannot be located.")
            Return DialogResult.Cancel
        Else
            If PrintUtilities.IsValidPrinter(MyPrintDocument.PrinterSettings.PrinterName) = False Then
                Utilities.ShowWarningMessage("Printer cannot be accessed.")
                Return DialogResult.Cancel
            End If
        End If

        Using dialog As New PageSetupDialog()

            dialog.Document = MyPrintDocument

            ' Get user locale (regional and language options) in order to find out the
            ' measument system used. If metric system is used the initial page settings
            ' must be modified.
            If RegionInfo.CurrentRegion.IsMetric AndAlso Not PrintUtilities.OnMono Then
                ' On metric locales under .NET the margins are converted before the dialog opens. On cancel
                ' they are converted back so the stored values return to their original units. On
                ' OK the values the dialog hands back are kept as they are.
                dialog.PageSettings.Margins = PrinterUnitConvert.Convert(dialog.PageSettings.Margins, _
                                                PrinterUnit.ThousandthsOfAnInch, _
                                                PrinterUnit.HundredthsOfAMillimeter)
            End If

            Try
                If dialog.ShowDialog(FormWorkspace) = System.Windows.Forms.DialogResult.OK Then
                    UpdatePageSettings()
                    Return DialogResult.OK
                Else
                    If RegionInfo.CurrentRegion.IsMetric AndAlso Not PrintUtilities.OnMono Then
                        dialog.PageSettings.Margins = PrinterUnitConvert.Convert(dialog.PageSettings.Margins, _
                                                        PrinterUnit.HundredthsOfAMillimeter, _
                                                        PrinterUnit.ThousandthsOfAnInch)
                    End If
                    Return DialogResult.Cancel
                End If
            Catch ex As InvalidPrinterException
                Utilities.ShowWarningMessage("Printer is invalid or not installed. At least one valid printer must be installed to access the page setup.")
                Return DialogResult.Cancel
            End Try

        End Using

    End Function

    ''' <summary>
    ''' Modifies the settings according to the specified values with
    ''' Page Setup dialog usage.
    ''' </summary>
    Private Sub UpdatePageSettings()

        'Assign the user's chosen printer settings to the application's
        FormWorkspace.CurrentPrinterSettings = CType(Utilities.DeepClone(MyPrintDocument.PrinterSettings), PrinterSettings)

        'Update other page settings in case any changes were made during Page Setup.
        FormWorkspace.CurrentPrinterSettings.DefaultPageSettings.Landscape = MyPrintDocument.DefaultPageSettings.Landscape
        ' The Page Setup dialog edits MyPrintDocument.DefaultPageSettings, which is a separate
        ' object from PrinterSettings.DefaultPageSettings. The clone above does not pick up those
        ' edits, so orientation, paper size and source are copied across one by one.
        FormWorkspace.CurrentPrinterSettings.DefaultPageSettings.PaperSize = MyPrintDocument.DefaultPageSettings.PaperSize
        FormWorkspace.CurrentPrinterSettings.DefaultPageSettings.PaperSource = MyPrintDocument.DefaultPageSettings.PaperSource

        'Assign page settings information to the MyProperties property for later saving and width/height assignment.
        SetPageDimensions(MyPrintDocument.DefaultPageSettings.Landscape, MyPrintDocument.DefaultPageSettings.PaperSize.Width, MyPrintDocument.DefaultPageSettings.PaperSize.Height)

    End Sub

    ''' <summary>
    ''' Assign page settings information to the MyProperties property for later saving.
    ''' </summary>
    Private Sub PreparePageSettingsForSave()

        ' If the printer is not installed, the paper size value is undefined. For example
        ' in Windows XP you can access only Fax printer without printer installation.
        If PrintUtilities.PrinterInstalled = False Then Exit Sub

        Try
            ' Get the paper size value.
            ' This is also validation to the design paper size.
            MyProperties.PageSettings.PaperName = MyPrintDocument.DefaultPageSettings.PaperSize.Kind.ToString
            MyProperties.PageSettings.PaperWidth = MyPrintDocument.DefaultPageSettings.PaperSize.Width
            MyProperties.PageSettings.PaperHeight = MyPrintDocument.DefaultPageSettings.PaperSize.Height
        Catch ex As InvalidPrinterException
        Catch ex As Win32Exception
        End Try

        MyProperties.PageSettings.Landscape = MyPrintDocument.DefaultPageSettings.Landscape
        MyProperties.PageSettings.MarginLeft = MyPrintDocument.DefaultPageSettings.Margins.Left
        MyProperties.PageSettings.MarginTop = MyPrintDocument.DefaultPageSettings.Margins.Top
        MyProperties.PageSettings.MarginRight = MyPrintDocument.DefaultPageSettings.Margins.Right
        MyProperties.PageSettings.MarginBottom = MyPrintDocument.DefaultPageSettings.Margins.Bottom
        ' HasValues makes the next SetPrinterAndPageSettings take the saved-settings branch.
        MyProperties.PageSettings.HasValues = True

    End Sub

    ''' <summary>
    ''' Modifies dimensions of the printing area (Bounds) to match the paper size
    ''' and orientation chosen by the user in Page Setup dialog.
    ''' </summary>
    Private Sub SetPageDimensions(ByVal landscape As Boolean, ByVal width As Integer, ByVal height As Integer)

        ' Ensure that paper doesn't allow too narrow or wide area.
        ' Notice that curiously Bound.Height and defaultPageSettings.Bounds.Width
        ' are counted without the margins.
        If width < 200 Then width = 850
        If height < 200 Then height = 1100

        ' PaperSize always reports portrait width and height, so landscape swaps them. For
        ' example, A4 827 x 1169 in landscape gives BoundsWidth 1169 and BoundsHeight 827.
        If landscape Then
            BoundsWidth = height
            BoundsHeight = width
        Else
            BoundsWidth = width
            BoundsHeight = height
        End If

    End Sub

    Public Sub ProcessPageSetup()
        If PageSetup() = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            Try
                BuildView()
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub CreateMyGraphics()
        Dim width As Integer = BoundsWidth
        Dim height As Integer = BoundsHeight
        ' Zoom is a percentage. For example, zoom 75 on 850 x 1100 gives a 638 x 825 bitmap,
        ' because 637.5 rounds to even. A new bitmap and Graphics are made on every call, so this
        ' must run before DrawPage whenever the bounds or zoom change.
        Dim zoomRatio As Single = MyProperties.Zoom * 0.01

        PictureBoxCallView.Width = CType(width * zoomRatio, Integer)
        PictureBoxCallView.Height = CType(height * zoomRatio, Integer)
        Dim oldImage As System.Drawing.Image = PictureBoxCallView.Image
        If MyGraphics IsNot Nothing Then MyGraphics.Dispose()
        PictureBoxCallView.Image = New System.Drawing.Bitmap(PictureBoxCallView.Width, PictureBoxCallView.Height, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        If oldImage IsNot Nothing Then oldImage.Dispose()
        MyGraphics = Graphics.FromImage(PictureBoxCallView.Image)

    End Sub

    ''' <summary>
    ''' Renders the designated page image.
    ''' </summary>
    ''' <param name="objGraphics">The graphics object upon which to draw.</param>
    ''' <remarks>This is called to draw the image and also prepare the graphics object for printing. </remarks>
    Public Sub DrawPage(ByVal objGraphics As Graphics)
        Dim zoomRatio As Single
        Dim offsetX As Integer
        Dim offsetY As Integer

        If Pages.Count > 0 Then
            zoomRatio = MyProperties.Zoom * 0.01
            'Check to see if the user deleted a page in thumbnail mode.
            If CurrentPageIndex > Pages.Count - 1 Then CurrentPageIndex = Pages.Count - 1
            ' The preview draws at the zoom ratio with zero offsets and False. The print handler
            ' passes ratio 1, the margin offsets and True.
            Pages.Item(CurrentPageIndex).Draw(objGraphics, zoomRatio, offsetX, offsetY, False)
            PictureBoxCallView.Refresh()
        End If

    End Sub

    Public Sub OnPrinterChanged(ByVal sender As Object, ByVal e As PrinterChangeEventArgs)
        Cursor.Current = Cursors.WaitCursor
        Try
            ' The incoming printer settings replace the document's own. The saved margins are
            ' reapplied afterwards, then UpdatePageSettings copies the result back to the
            ' workspace and recomputes the bounds for BuildView.
            MyPrintDocument.PrinterSettings = e.PrinterSettings
            MyPrintDocument.DefaultPageSettings.Margins.Left = MyProperties.PageSettings.MarginLeft
            MyPrintDocument.DefaultPageSettings.Margins.Top = MyProperties.PageSettings.MarginTop
            MyPrintDocument.DefaultPageSettings.Margins.Right = MyProperties.PageSettings.MarginRight
            MyPrintDocument.DefaultPageSettings.Margins.Bottom = MyProperties.PageSettings.MarginBottom
            UpdatePageSettings()
            BuildView()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub PreparePrintDocument()

        If MyPrintDocument.PrinterSettings.PrinterName <> FormWorkspace.CurrentPrinterSettings.PrinterName Then
            MyPrintDocument.PrinterSettings.PrinterName = FormWorkspace.CurrentPrinterSettings.PrinterName
        End If
        ' Run this after BuildView so the page range matches the current Pages.Count.
        MyPrintDocument.PrinterSettings.MinimumPage = 1
        MyPrintDocument.PrinterSettings.MaximumPage = Pages.Count
        MyPrintDocument.PrinterSettings.FromPage = 1
        MyPrintDocument.PrinterSettings.ToPage = Pages.Count
        ' StandardPrintController prints without the printing status dialog.
        MyPrintDocument.PrintController = New System.Drawing.Printing.StandardPrintController()
        MyPrintDocument.OriginAtMargins = True

    End Sub

    ''' <summary>
    ''' Called from Printing, Print Preview
    ''' </summary>
    ''' <param name="worksheets">Code 1 is generate one document, code 2 is for generating documents equal
    ''' to the number of page views.</param>
    ''' <remarks>The pages and page settings are prepared prior to calling this procedure.</remarks>
    Public Sub PrintDocument(ByVal worksheets As Int16)
        'If the printer actually allows multiple copies then set the copies property
        If MyPrintDocument.PrinterSettings.MaximumCopies > 1 Then
            Try
                PrintDocuments(worksheets)
            Catch p As InvalidPrinterException
                Utilities.ShowWarningMessage("Printer is not available.")
            End Try
            'The printer only handles a single copy, but you still need the custom page setup.
        Else
            Try
                For i As Integer = 0 To worksheets - 1
                    PrintDocuments(1)
                Next
            Catch p As InvalidPrinterException
                Utilities.ShowWarningMessage("Printer is not available.")
            End Try
        End If

    End Sub

    Private Sub PrintDocuments(ByVal worksheets As Int16)
        If worksheets > 0 Then
            'Set the quantity of copies to be run. This is done here for the StandardPrintController.
            MyPrintDocument.PrinterSettings.Copies = worksheets
            ' FromPage is 1-based and the counter is a zero-based page index. FromPage 1 therefore
            ' starts at Pages(0).
            m_printPageCount = MyPrintDocument.PrinterSettings.FromPage - 1
            'Print the document.
            Try
                MyPrintDocument.Print()
            Catch p As Win32Exception
                Utilities.ShowErrorMessage(My.Resources.MessagePrintError)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints one page per event at zoom 1, then asks for more pages while the counter is below
    ''' ToPage. For example, FromPage 2 and ToPage 3 print Pages(1) and Pages(2). The counter is
    ''' reset to 0 when the job ends, or when the index runs past the last page.
    ''' </summary>
    Private Sub MyPrintDocumentPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        Dim x As Integer = e.PageSettings.Margins.Left
        Dim y As Integer = e.PageSettings.Margins.Top
        PrintUtilities.PlaceAtMarginsOnMono(e.Graphics, x, y)

        Try
            Pages.Item(m_printPageCount).Draw(e.Graphics, 1, x, y, True)
        Catch ex As ArgumentOutOfRangeException
            e.HasMorePages = False
            m_printPageCount = 0
            Return
        End Try

        m_printPageCount += 1

        If m_printPageCount < MyPrintDocument.PrinterSettings.ToPage Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            m_printPageCount = 0
        End If
    End Sub

#End Region

#Region " Zoom "

    ''' <summary>
    ''' Calculates the starting value for the zoom to fit the card.
    ''' </summary>
    ''' <param name="zoomValue">The supplied value to zoom.</param>
    Public Function CalculateZoom(ByVal zoomValue As String) As Integer
        ' The extra 40 leaves room around the card inside the scrolling panel. Unknown values
        ' return 0. For example, "width" with a 757 panel and an 850 card gives 757 / 890 * 100,
        ' which is 85.
        Dim pX, pY, cardWidth, cardHeight, zoomRatio As Integer
        Select Case zoomValue
            Case "width"
                pX = Me.PanelDocumentBase.Width
                cardWidth = Me.BoundsWidth
                zoomRatio = CInt((pX / (cardWidth + 40)) * 100)
            Case "page"
                pX = Me.PanelDocumentBase.Width
                pY = Me.PanelDocumentBase.Height
                cardWidth = Me.BoundsWidth
                cardHeight = Me.BoundsHeight
                ' "page" uses whichever axis runs out of room first. With a 757 x 993 panel and an
                ' 850 x 1100 card, width limits, giving 85.
                If (pX / cardWidth) < (pY / cardHeight) Then
                    zoomRatio = CInt((pX / (cardWidth + 40)) * 100)
                Else
                    zoomRatio = CInt((pY / (cardHeight + 40)) * 100)
                End If
        End Select
        Return zoomRatio
    End Function

    ''' <summary>
    ''' Only resizes the bitmap and redraws; pages are not laid out again and the zoom is not
    ''' written to the application settings here.
    ''' </summary>
    Public Sub ProcessZoom(ByVal zoomValue As Integer)
        MyProperties.Zoom = zoomValue
        CreateMyGraphics()
        DrawPage(MyGraphics)
    End Sub

#End Region

#Region " Options Persistence "

    Private Sub ButtonItemCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemCollapseAll.Click
        MyPropertyGrid.ExpandAllProperties(False)
    End Sub

    Private Sub ButtonItemExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemExpandAll.Click
        MyPropertyGrid.ExpandAllProperties(True)
    End Sub

    ''' <summary>
    ''' A writer of Nothing is returned untouched. Page settings are captured first so the saved
    ''' element reflects the current printer state. The caller owns the document start and end.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter

        If writer Is Nothing Then Return writer
        PreparePageSettingsForSave()

        'Write this class's attributes to the xml file.
        writer.WriteStartElement("CallSheet", "http://www.acme.example")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

        'Write classes attributes and related classes properties.
        writer = MyProperties.WriteProperties(writer)

        writer.WriteEndElement()

        Return writer
    End Function

    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

        'Read this class's attributes.
        XmlUtilities.ReadProperties(iterator, Me, "CallSheet")

        'Select this class's child nodes.
        Dim iterator1 As XPathNodeIterator = iterator.Current.SelectChildren("CallSheet", "http://www.acme.example")

        ' Positions on the first CallSheet child. The clone below lets MyProperties move its own
        ' iterator without moving this one.
        iterator1.MoveNext()

        'There is only ever a single CallSheetProperties class.
        Dim iterator2 As XPathNodeIterator = iterator1.Clone()

        'Allow the classes to process each of this elements attributes and child nodes.
        MyProperties.ReadProperties(iterator2)

        Return True

    End Function

    Private Sub ButtonItemSaveOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemSaveOptions.Click
        SaveOptions()
    End Sub

    Private Sub ButtonItemLoadOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemLoadOptions.Click
        ' Options are reloaded, shown in the grid, and the calls are regenerated, so a random
        ' order is reshuffled.
        LoadOptions()
        SetPrinterAndPageSettings()
        Me.MyPropertyGrid.Refresh()
        Generate()
    End Sub

    Private Sub SaveOptions()

        Dim path As String = FileUtilities.AcquireApplicationDataPath() & "\callsheetoptions.xml"
        Dim writeStream As FileStream = Nothing
        Try
            writeStream = FileUtilities.OpenFileStreamWrite(path, "Call sheet options could not be saved.")
            If writeStream Is Nothing Then Exit Sub
            'Prepare writer to save settings to file.
            Dim myXmlWriter As XmlTextWriter
            Try
                ' Encoding.Unicode writes UTF-16.
                myXmlWriter = New XmlTextWriter(writeStream, Encoding.Unicode)
            Catch p As System.ArgumentNullException
                Utilities.ShowWarningMessage("Call sheet options could not be saved. Reason: " & p.Message)
                Exit Sub
            Catch p As ArgumentException
                Utilities.ShowWarningMessage("Call sheet options could not be saved. Reason: " & p.Message)
                Exit Sub
            End Try

            Try

                With myXmlWriter
                    'Output properties more user-friendly.
                    .Formatting = Formatting.Indented
                    .Indentation = 4
                    .WriteStartDocument()
                    'Write this class's PROPERTIES.
                    .WriteComment(My.Resources.TextCompanyWebsite)
                    .WriteComment(My.Resources.TextCompanyEmail)
                    .WriteComment(My.Resources.MessageXMLWarning)
                    ' This root element is not closed explicitly; WriteEndDocument closes all open
                    ' elements.
                    .WriteStartElement("CallSheet", "http://www.acme.example")
                    XmlUtilities.WriteApplicationInfo(myXmlWriter)
                End With

                'Assign page settings information to the MyProperties property for later saving.
                PreparePageSettingsForSave()

                'Write this classes attributes and child nodes.
                myXmlWriter = MyProperties.WriteProperties(myXmlWriter)

                With myXmlWriter
                    'End document.
                    .WriteEndDocument()
                    'Flush and close writer.
                    .Flush()
                End With

            Catch p As IO.IOException
                Utilities.ShowWarningMessage("Call sheet options could not be saved. Reason: " & p.Message)
            Finally
                If Not myXmlWriter Is Nothing Then
                    Try
                        myXmlWriter.Close()
                    Catch p As IO.IOException
                        'Nothing to do. Exception being thrown even when no locks are present.
                    End Try
                    myXmlWriter = Nothing
                End If
            End Try

        Finally
            If Not writeStream Is Nothing Then
                writeStream.Close()
                writeStream.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' A missing file, a stream that cannot be opened or malformed XML all leave MyProperties
    ''' unchanged. This runs from the constructor and from the Load Options button.
    ''' </summary>
    Public Sub LoadOptions()
        Dim path As String = FileUtilities.AcquireApplicationDataPath() & "\callsheetoptions.xml"
        'Kick out immediately if no settings file.

        If File.Exists(path) = False Then Exit Sub

        Dim readStream As FileStream = Nothing

        Try
            'Open the stream and read it back from file.
            readStream = FileUtilities.OpenFileStreamReadOnly(path, False)

            If readStream Is Nothing Then Exit Sub

            'Load the XML document using the XmlDocument class.
            Dim document As XmlDocument = New XmlDocument()
            ' With no resolver, Load fetches no external DTDs or entities.
            document.XmlResolver = Nothing
            Dim iterator As XPathNodeIterator
            Dim navigator As XPathNavigator

            Try
                document.Load(readStream)
            Catch xe As System.Xml.XmlException
                'An unreadable options file is ignored.
                Exit Sub
            End Try

            ' Create a new XPathNavigator to access the XML.
            navigator = document.CreateNavigator
            If navigator Is Nothing Then Exit Sub

            '<CallSheet>
            '<CallSheetProperties>
            iterator = navigator.SelectDescendants("CallSheet", "http://www.acme.example", True)

            'Move to first sibling element.
            iterator.MoveNext()

            MyProperties.ReadProperties(iterator)
        Finally
            If Not readStream Is Nothing Then
                readStream.Close()
                readStream.Dispose()
            End If
        End Try
    End Sub

    Private Sub PanelDocumentBase_KeyDown(sender As System.Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PanelDocumentBase.PreviewKeyDown
        'Use page down to go to bottom of call sheet.
        If e.KeyCode = Windows.Forms.Keys.PageDown Then
            Me.PanelDocumentBase.VerticalScroll.Value = Me.PanelDocumentBase.VerticalScroll.Maximum
            'Second instance added to mitigate scrolling bug on some systems.
            Me.PanelDocumentBase.VerticalScroll.Value = Me.PanelDocumentBase.VerticalScroll.Maximum
        End If

        'Use page up to go to top of call sheet.
        If e.KeyCode = Windows.Forms.Keys.PageUp Then
            Me.PanelDocumentBase.VerticalScroll.Value = Me.PanelDocumentBase.VerticalScroll.Minimum
            'Second instance added to mitigate scrolling bug on some systems.
            Me.PanelDocumentBase.VerticalScroll.Value = Me.PanelDocumentBase.VerticalScroll.Minimum
        End If

    End Sub

    ''' <summary>
    ''' The panel must have focus to receive the PageUp and PageDown handling, so clicks and scrolls
    ''' on the panel or picture give it focus.
    ''' </summary>
    Private Sub PanelDocumentBase_Click(sender As System.Object, e As System.EventArgs) Handles PanelDocumentBase.Click
        Me.PanelDocumentBase.Focus()
    End Sub

    Private Sub PanelDocumentBase_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles PanelDocumentBase.Scroll
        Me.PanelDocumentBase.Focus()
    End Sub

    Private Sub PictureBoxCallView_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxCallView.Click
        Me.PanelDocumentBase.Focus()
    End Sub


    ''' <summary>
    ''' The options file is saved only when the check box is ticked. The check box state and the
    ''' grid's expansion state are always stored.
    ''' </summary>
    Public Sub Close()
        If CheckBoxItemSaveOptions.Checked Then
            SaveOptions()
        End If

        FormWorkspace.AppSettings.CallSheetSaveOptions = CheckBoxItemSaveOptions.Checked

        'Ask the options pane to save its options.
        Me.MyPropertyGrid.SaveOptionsExpansion(FormWorkspace.AppSettings.CallSheetOptionsExpansion)
    End Sub
#End Region

End Class
