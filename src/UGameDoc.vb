Imports DevComponents.DotNetBar
Imports System.IO
Imports Keyoti.RapidSpell
Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' Hosts the data, card sheet and call sheet views of one game on tabs, tracks unsaved changes, and
''' reads and writes the game file.
''' </summary>
Public Class UGameDoc

    ''' <summary>
    ''' Constructor for a document whose views are filled later, for example by Open or OpenLegacy.
    ''' FormSetup must still be called to attach handlers and place the views.
    ''' </summary>
    Public Sub New(ByVal gameTitle As String)
        InitializeComponent()

        Cursor.Current = Cursors.WaitCursor
        Cursor.Show()

        'set up the fonts used in this form
        InitializeFonts()

        'set this form's document title
        Title = gameTitle

        'create the views in this document
        MyDataView = New UDataView
        MyCardSheetView = New UCardView
        MyCallSheetView = New UCallView
    End Sub

    ''' <summary>
    ''' Constructor for a new game. The card view is created first because its minimum item count
    ''' sizes the new data view.
    ''' </summary>
    Public Sub New(ByVal gameName As String, ByVal gameType As String, ByVal gameTitle As String)
        InitializeComponent()

        Cursor.Current = Cursors.WaitCursor
        Cursor.Show()

        'set up the fonts used in this form
        InitializeFonts()

        'set this form's document title
        Title = gameTitle

        'create the views in this document
        'first acquire item data required for game data view
        MyCardSheetView = New UCardView
        Dim minimumDataItemsRequired As Integer = MyCardSheetView.AcquireMinimumDataItemsRequired

        'second we pass the data to create a new GameData object to this view
        'then show the empty data grid
        MyDataView = New UDataView(gameName, gameType, minimumDataItemsRequired)
        MyDataView.ShowData()

        MyCallSheetView = New UCallView
    End Sub

    ''' <summary>
    ''' Fonts follow the system message box typeface: size 9 for the control and 12 for the tab
    ''' captions.
    ''' </summary>
    Private Sub InitializeFonts()
        Dim systemFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(systemFont.Name, 9, systemFont.Style)

        TabControlViews.TabFont = New Font(systemFont.Name, 12, systemFont.Style)
        TabControlViews.SelectedTabFont = New Font(systemFont.Name, 12, FontStyle.Bold)
    End Sub

#Region "Properties"

    Public Event ViewChanged As EventHandler(Of EventArguments.ViewChangedEventArgs)
    Public Event GameChangedEvent As EventHandler(Of EventArgs)

    ''' <summary>
    ''' Starts True so that events raised while the views are built and filled do not mark the game
    ''' as changed. Only FormSetup clears it.
    ''' </summary>
    Private m_isLoading As Boolean = True

    Public Property ID() As Long
    Public Property Index() As Integer
    Public Property Title() As String = String.Empty
    Public Property MyDataView() As UDataView
    Public Property MyCardSheetView() As UCardView
    Public Property MyCallSheetView() As UCallView
    ''' <summary>
    ''' The default must match the caption of the first tab, which is selected at setup.
    ''' </summary>
    Public Property CurrentView() As String = "Data View"
    Public Property GameIsChanged() As Boolean
    Public Property MyFilePath() As String = String.Empty
    Public Property MinimumDataItemsRequired As Integer


#End Region

#Region "Globals"


    ''' <summary>
    ''' Make all of the necessary connections for the document, and then give them to the views
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FormSetup()

        'add event handlers for the document
        AddHandler MyDataView.DataChangedEvent, AddressOf GameChanged
        ' Every view's change event funnels into GameChanged, which ignores it while m_isLoading
        ' is True.
        AddHandler MyCardSheetView.CardViewChangedEvent, AddressOf GameChanged
        AddHandler MyCallSheetView.CallViewChangedEvent, AddressOf GameChanged

        'add the views to this document
        TabControlPanelData.Controls.Add(MyDataView)
        TabControlPanelCard.Controls.Add(MyCardSheetView)
        TabControlPanelCall.Controls.Add(MyCallSheetView)

        'tell the tabs to select the first tab
        'forces row 1 of the properties grid to select 
        'so the description shows on the first form load
        TabControlViews.SelectNextTab()
        ' Tabs are ordered Data, Card Sheet, Call Sheet, so these two steps run the changing
        ' handler for the card and call views before returning to the data tab. ViewChanged is not
        ' raised for them because m_isLoading is still True here.
        TabControlViews.SelectNextTab()
        TabControlViews.SelectedTabIndex = 0

        ' Cleared only after the tab switches above, so neither ViewChanged nor GameChangedEvent
        ' fires during setup. Until this line every change event is ignored.
        m_isLoading = False
        MyDataView.LabelItemMinItems.Text = "Minimum Required Items:  " & MyCardSheetView.AcquireMinimumDataItemsRequired()

    End Sub

    Private Sub UGameDoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Marks unsaved changes and notifies the host. It is ignored during loading.
    ''' </summary>
    Private Sub GameChanged(ByVal sender As Object, ByVal e As EventArgs)
        If m_isLoading Then Exit Sub
        GameIsChanged = True
        RaiseEvent GameChangedEvent(Me, New System.EventArgs)

    End Sub

    ''' <summary>
    ''' change the apperance or other properties of the currently selected tab
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TabControlViews_SelectedTabChanging(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangingEventArgs) Handles TabControlViews.SelectedTabChanging
        Cursor.Current = Cursors.WaitCursor
        ' The tab control stays hidden while a view is rebuilt. Only SelectedTabChanged makes it
        ' visible again, so these two handlers must stay paired.
        TabControlViews.Visible = False
        'see if we need to update the data view
        If Not e.OldValue Is Nothing AndAlso e.OldValue.Text = "Data View" Then
            ' Pending grid edits are committed to the game data before another view reads it
            ' through AcquireActiveGameData.
            If MyDataView.DataRequiresUpdate Then
                MyDataView.UpdateGameData()
                MyDataView.DataRequiresUpdate = False
            End If
        End If
        Select Case e.NewValue.Text
            Case "Data View"
                MyDataView.LabelItemMinItems.Text = "Minimum Required Items:  " & MyCardSheetView.AcquireMinimumDataItemsRequired()
            Case "Card Sheet View"
                ' The card sheet is rebuilt only when the data view flags it, and the flag is
                ' cleared after the rebuild.
                If MyDataView.CardSheetMustRedraw = True Then
                    MyCardSheetView.CreateView(MyDataView.AcquireActiveGameData, MyDataView.GameStyle)
                    MyDataView.CardSheetMustRedraw = False
                End If
                FormWorkspace.UpdateCardSheetZoom(MyCardSheetView.MyProperties.Zoom)
            Case "Call Sheet View"
                ' The call sheet depends on both the game data and the card layout (visible
                ' elements, column count, headers), so a change in either view forces a rebuild.
                If MyDataView.CallSheetMustRedraw = True OrElse MyCardSheetView.CallSheetMustRedraw = True Then
                    MyCallSheetView.CreateView(MyDataView.AcquireActiveGameData, MyDataView.GameStyle, MyCardSheetView.MyProperties.CardItems.VisibleElements, MyCardSheetView.MyProperties.CardSize.CardColumns, MyCardSheetView.MyProperties.ColumnHeaders)
                    MyDataView.CallSheetMustRedraw = False
                    MyCardSheetView.CallSheetMustRedraw = False
                End If
                FormWorkspace.UpdateCallSheetZoom(MyCallSheetView.MyProperties.Zoom)
        End Select

        'save the CurrentView property
        CurrentView = e.NewValue.Text
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TabControlViews_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControlViews.SelectedTabChanged
        TabControlViews.Visible = True
        If m_isLoading = True Then Exit Sub 'do nothing if in the process of loading
        ' The host receives the index of the newly selected tab.
        RaiseEvent ViewChanged(Me, New EventArguments.ViewChangedEventArgs(TabControlViews.SelectedTabIndex))

    End Sub

    ''' <summary>
    ''' Returns True only when the game was written to a file. A document without a path always goes
    ''' through Save As.
    ''' </summary>
    Public Function Save() As Boolean
        If MyFilePath = String.Empty Then
            If SaveAs() = True Then
                Return True
            Else
                Return False
            End If
        Else
            Dim fss As FileStream = Nothing
            Try
                fss = FileUtilities.OpenFileStreamWrite(MyFilePath, String.Empty)
                ' When the existing path cannot be opened for writing, the user is offered Save As
                ' instead. Cancelling it returns False.
                If fss Is Nothing Then
                    'if the user or the system prevented opening file stream steam go to SAVE AS
                    If SaveAs() = True Then
                        Return True
                    Else
                        Return False
                    End If
                End If
                If Me.SaveData(fss) = True Then
                    Return True
                Else
                    Return False
                End If
            Finally
                If fss IsNot Nothing Then
                    fss.Close()
                    fss.Dispose()
                End If
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns False when the dialog is cancelled or the file cannot be opened or written.
    ''' </summary>
    Public Function SaveAs() As Boolean
        Dim returnPath As String
        'set up a file dialog for the user to save the file
        Dim fileDlg As New SaveFileDialog
        'validate safe names 
        fileDlg.ValidateNames = True
        ' With AddExtension set, a name typed without an extension gets .bng appended. For
        ' example, "Spelling" becomes "Spelling.bng".
        fileDlg.DefaultExt = ".bng"
        fileDlg.AddExtension = True
        fileDlg.OverwritePrompt = True
        fileDlg.InitialDirectory = FileUtilities.AcquireGamesFolder()
        fileDlg.FileName = Me.Title
        fileDlg.Filter = "Bingo Game (*.bng)|*.bng"

        If fileDlg.ShowDialog() = DialogResult.OK Then
            returnPath = fileDlg.FileName
            If returnPath Is Nothing Then Return False
        Else
            Return False
        End If
        returnPath = fileDlg.FileName
        'see if the user has changed folders from this session
        If Path.GetDirectoryName(returnPath) <> FormWorkspace.AppSettings.GamesFolder Then
            'if they have changed folder save the new folder to the registry
            FormWorkspace.AppSettings.GamesFolder = Path.GetDirectoryName(returnPath)
        End If
        'drop the file dialog
        fileDlg.Dispose()
        Dim fsas As FileStream = Nothing
        Try
            fsas = FileUtilities.OpenFileStreamWrite(returnPath, "File cannot be saved.")
            If fsas Is Nothing Then Return False  'if the user or the system prevented opening file stream steam go to nowhere

            If Me.SaveData(fsas) = True Then
                ' Path and title change only after a successful write, so a failed Save As keeps
                ' the previous file path.
                MyFilePath = returnPath
                Me.Title = Path.GetFileName(returnPath)
                'update the recent files
                RecentDocumentUtilities.AddToRecentDocuments(returnPath)
                Return True
            Else
                Return False
            End If

        Finally
            If fsas IsNot Nothing Then
                fsas.Close()
                fsas.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Writes the whole game as indented UTF-16 XML to the given stream. Returns False only when
    ''' the writer cannot be created.
    ''' </summary>
    Public Function SaveData(ByVal fs As Stream) As Boolean

        Dim xtw As XmlTextWriter
        Try
            xtw = New XmlTextWriter(fs, System.Text.Encoding.Unicode)
        Catch ex As ArgumentNullException
            Utilities.ShowWarningMessage("Data cannot be saved. " & ex.Message)
            Return False
        Catch ex As ArgumentException
            Utilities.ShowWarningMessage("Data cannot be saved. " & ex.Message)
            Return False
        End Try

        Try
            'set up XmlTextWriter Properties
            xtw.Formatting = Formatting.Indented
            xtw.Indentation = 4

            'Write XML header (version, encoding...)
            xtw.WriteStartDocument()
            xtw.WriteComment(My.Resources.TextCompanyWebsite)
            xtw.WriteComment(My.Resources.TextCompanyEmail)
            xtw.WriteComment(My.Resources.MessageXMLWarning)
            'Write root node and its namespace
            xtw.WriteStartElement("BingoGame", "http://www.zallalor.com")
            'Application Info
            xtw = XmlUtilities.WriteApplicationInfo(xtw)

            'Document Properties
            xtw = MyDataView.WriteProperties(xtw)
            ' Views are written in the order data, card, call. Open reads them in the same order
            ' from the one root iterator, so the two sequences must change together.
            xtw = MyCardSheetView.WriteProperties(xtw)
            xtw = MyCallSheetView.WriteProperties(xtw)

            xtw.WriteEndDocument()

            xtw.Flush()
            xtw.Close()
            ' Cleared only after the flush succeeds. An exception while writing propagates after
            ' the writer is closed and leaves the flag set.
            Me.GameIsChanged = False
        Finally
            If xtw IsNot Nothing Then
                xtw.Close()
                xtw = Nothing
            End If

        End Try
        Return True
    End Function

    Public Function Open(ByVal filePath As String) As Boolean
        'used for all files starting with Version 2.5.0.520

        'open a file stream object
        Dim fs As FileStream = Nothing
        Dim doc As XmlDocument = Nothing
        Dim navigator As XPathNavigator = Nothing

        Try
            'attempt to open the file
            fs = FileUtilities.OpenFileStreamReadOnly(filePath, False)
            If fs Is Nothing Then Return False

            doc = New XmlDocument
            ' With no resolver, no external resources such as DTDs or entities are fetched while
            ' the file is loaded.
            doc.XmlResolver = Nothing
            Try
                doc.Load(fs)
            Catch ex As Xml.XmlException
                Utilities.ShowWarningMessage(My.Resources.MessageFileCannotBeAccessed & " " & ex.Message)
                Return False

            End Try
            navigator = doc.CreateNavigator()
            If navigator Is Nothing Then Return False

            'currently the file version is stored in each data file, and the properties saved differ between 
            'older versions of the save file (version 2.5.x) and the newest version. We will be careful only to 
            'read in those properties that are compatible. Further, the values are stored within the tags of the
            'the xml document, thus requiring a unique addressing mode
            Dim iterator As XPathNodeIterator = navigator.SelectChildren("BingoGame", "http://www.zallalor.com")
            ' This positions the iterator on the BingoGame root element in the namespace used when
            ' saving. Each view then reads its own section from it.
            iterator.MoveNext()

            'Application info (stored in older files, but will be ignored)
            'Document Properties
            MyDataView.ReadProperties(iterator)
            MyCardSheetView.ReadProperties(iterator)
            MyCallSheetView.ReadProperties(iterator)

            'added to fix position when using the default pageSetup on a freshly opened document
            MyCardSheetView.SetPrinterAndPageSettings()
            MyCallSheetView.SetPrinterAndPageSettings()

            ' Loading raises no tracked change, so the flag is cleared explicitly and the file
            ' path is recorded for the next Save.
            Me.GameIsChanged = False
            Me.MyFilePath = filePath

            'update the recent files
            RecentDocumentUtilities.AddToRecentDocuments(filePath)
            doc = Nothing
            navigator = Nothing
            iterator = Nothing
            Return True

        Finally
            If navigator IsNot Nothing Then
                navigator = Nothing
            End If
            If doc IsNot Nothing Then
                doc = Nothing
            End If
            If fs IsNot Nothing Then
                fs.Close()
                fs.Dispose()
            End If
        End Try
    End Function


    'OpenLegacyBingoGame is used for all versions before 2.5.0
    Public Function OpenLegacy(ByVal filePath As String) As Boolean
        'used for all versions before Version 2.5.0.520

        'open a file stream object
        Dim fs As FileStream = Nothing
        Dim doc As XmlDocument = Nothing
        Dim navigator As XPathNavigator = Nothing

        Try
            'attempt to open the file
            fs = FileUtilities.OpenFileStreamReadOnly(filePath, False)
            If fs Is Nothing Then Return False

            doc = New XmlDocument
            doc.XmlResolver = Nothing
            Try
                doc.Load(fs)
            Catch ex As Xml.XmlException
                Utilities.ShowWarningMessage(My.Resources.MessageFileCannotBeAccessed & " " & ex.Message)
                Return False

            End Try
            navigator = doc.CreateNavigator()
            If navigator Is Nothing Then Return False

            'Document Properties
            ReadLegacyDocumentProperties(navigator)
            ' GetLegacyPropertyValues moves this navigator to the document element. Without this
            ' reset, ReadLegacyData would start one level too deep.
            navigator.MoveToRoot()

            Dim legacyDataColumns As LegacyDataColumnCollection
            legacyDataColumns = ReadLegacyData(navigator)

            ' Only the first five column headers are mapped to the card sheet. Columns beyond the
            ' fifth still reach LoadLegacyData but keep no header.
            For ndx As Integer = 0 To legacyDataColumns.Count - 1
                Select Case ndx
                    Case 0
                        MyCardSheetView.MyProperties.ColumnHeaders.Column1 = legacyDataColumns(ndx).Header
                    Case 1
                        MyCardSheetView.MyProperties.ColumnHeaders.Column2 = legacyDataColumns(ndx).Header
                    Case 2
                        MyCardSheetView.MyProperties.ColumnHeaders.Column3 = legacyDataColumns(ndx).Header
                    Case 3
                        MyCardSheetView.MyProperties.ColumnHeaders.Column4 = legacyDataColumns(ndx).Header
                    Case 4
                        MyCardSheetView.MyProperties.ColumnHeaders.Column5 = legacyDataColumns(ndx).Header
                    Case Else

                End Select
            Next
            MyDataView.LoadLegacyData(legacyDataColumns)

            'added to fix position when opening a freshly opened document
            MyCardSheetView.SetPrinterAndPageSettings()
            MyCallSheetView.SetPrinterAndPageSettings()

            Me.GameIsChanged = False
            Me.MyFilePath = filePath

            'update the recent files
            RecentDocumentUtilities.AddToRecentDocuments(filePath)
            doc = Nothing
            navigator = Nothing
            Return True

        Finally
            If navigator IsNot Nothing Then
                navigator = Nothing
            End If
            If doc IsNot Nothing Then
                doc = Nothing
            End If
            If fs IsNot Nothing Then
                fs.Close()
                fs.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Font name, size and style arrive as separate elements in any order. They are collected first
    ''' and the fonts are built once, after the loop.
    ''' </summary>
    Private Sub ReadLegacyDocumentProperties(ByVal navigator As XPathNavigator)

        Dim FontSizeText As Single
        Dim FontStyleText As FontStyle
        Dim FontNameText As String = String.Empty

        Dim FontSizeCall As Single
        Dim FontStyleCall As FontStyle
        Dim FontNameCall As String = String.Empty

        Dim properties As LegacyPropertyCollection
        Dim property_ As LegacyPropertyItem = Nothing

        properties = GetLegacyPropertyValues(navigator)
        For Each property_ In properties
            Select Case property_.PropertyName
                Case "ApplicationName"
                    'skipped in legacy file
                Case "ActivityTitle"
                    'skipped in legacy file
                Case "ActivityName"
                    'skipped in legacy file
                Case "Zoom"
                    'skipped in legacy file
                Case "NumberOfCardPages"
                    'property_.PropertyValue is a string
                    MyCardSheetView.MyProperties.CardSheetLayout.CardSheets = CInt(property_.PropertyValue)

                Case "CardLayout"
                    'property_.PropertyValue is a string
                    Dim Layout As String = property_.PropertyValue
                    ' The layout text holds the row digit at position 0 and the column digit at
                    ' position 4. For example, "3 x 4" gives 3 rows and 4 columns. Only
                    ' single-digit counts can be read, and the value must be at least five
                    ' characters long.
                    MyCardSheetView.MyProperties.CardSheetLayout.CardLayout.SheetRows = CInt(Layout.Substring(0, 1))
                    MyCardSheetView.MyProperties.CardSheetLayout.CardLayout.SheetColumns = CInt(Layout.Substring(4, 1))

                Case "DataColumnItems"
                Case "CardPageFontName"
                    'property_.PropertyValue is a  string
                    FontNameText = property_.PropertyValue

                Case "CardPageFontSize"
                    'property_.PropertyValue is a  single
                    FontSizeText = CSng(property_.PropertyValue)

                Case "CardPageFontStyle"
                    'property_.PropertyValue is a integer value
                    FontStyleText = FontUtilities.GetFontStyleFromString(property_.PropertyValue)


                Case "CardPageFontColor"
                    'property_.PropertyValue is a integer value
                    MyCardSheetView.MyProperties.CardItems.ItemColor = Color.FromArgb(CInt(property_.PropertyValue))

                Case "CardPageLineColor"
                    'property_.PropertyValue is a integer value
                    MyCardSheetView.MyProperties.CardGrid.CardBorder.Color = Color.FromArgb(CInt(property_.PropertyValue))
                    MyCardSheetView.MyProperties.CardGrid.CardLines.Color = Color.FromArgb(CInt(property_.PropertyValue))

                Case "CardPageLineWidth"
                    'property_.PropertyValue is a integer value
                    MyCardSheetView.MyProperties.CardGrid.CardBorder.LineWidth = CInt(property_.PropertyValue)
                    MyCardSheetView.MyProperties.CardGrid.CardLines.LineWidth = CInt(property_.PropertyValue)

                Case "IncludeFree"
                    'property_.PropertyValue is a integer string
                    MyCardSheetView.MyProperties.FreeCell.Visible = Utilities.GetBooleanFromIntegerString(property_.PropertyValue)

                Case "FreeCellText"
                    'property_.PropertyValue is a string
                    MyCardSheetView.MyProperties.FreeCell.Text = property_.PropertyValue

                Case "Header"
                    'property_.PropertyValue is a string
                    MyCardSheetView.MyProperties.HeaderProperties.Fields.Field2 = property_.PropertyValue
                    MyCallSheetView.MyProperties.HeaderProperties.Fields.Field2 = property_.PropertyValue

                Case "ShowAnswers"
                    'property_.PropertyValue is an integer string
                    MyCardSheetView.MyProperties.CardItems.VisibleElements = Utilities.GetVisibleElementsFromIntegerString(property_.PropertyValue)

                Case "NumberOfCallSheets"
                    'property is stored in Call properties
                Case "CallPageFontName"
                    'property_.PropertyValue is a  string
                    FontNameCall = property_.PropertyValue

                Case "CallPageFontSize"
                    'property_.PropertyValue is a  single
                    FontSizeCall = CSng(property_.PropertyValue)

                Case "CallPageFontStyle"
                    'property_.PropertyValue is a integer value
                    FontStyleCall = FontUtilities.GetFontStyleFromString(property_.PropertyValue)

                Case "CallPageFontColor"
                    'old property values are given as Word Document values
                    MyCallSheetView.MyProperties.ForeColor = Color.FromArgb(CInt(property_.PropertyValue))

                Case "CallPageLineColor"
                    'removed in current file version
            End Select
        Next

        ' A size outside 6 to 72, including 0 when the size element is missing, falls back to 12.
        ' For example, 4 becomes 12 and 72 is kept.
        If FontSizeText < 6 OrElse FontSizeText > 72 Then FontSizeText = 12
        If FontSizeCall < 6 OrElse FontSizeCall > 72 Then FontSizeCall = 12

        MyCardSheetView.MyProperties.CardItems.ItemFont = New Font(FontNameText, FontSizeText, FontStyleText)
        MyCallSheetView.MyProperties.CallFont = New Font(FontNameCall, FontSizeCall, FontStyleCall)

    End Sub

    ''' <summary>
    ''' Returns the name and text of every child element of the document element. Each value is the
    ''' concatenated text of that element, so nested markup is flattened.
    ''' </summary>
    Private Shared Function GetLegacyPropertyValues(ByVal navigator As XPathNavigator) As LegacyPropertyCollection

        Dim LegacyProperties As New LegacyPropertyCollection
        Dim property_ As LegacyPropertyItem = Nothing

        ' This moves the caller's navigator rather than a clone. Callers must move back to the
        ' root before reading again.
        navigator.MoveToFirstChild()
        Dim iterator As XPathNodeIterator = navigator.SelectChildren(XPathNodeType.Element)
        If iterator.Count = 0 Then
            Return LegacyProperties
        End If
        Do While iterator.MoveNext
            property_ = New LegacyPropertyItem
            property_.PropertyName = iterator.Current.Name
            property_.PropertyValue = iterator.Current.Value
            LegacyProperties.Add(property_)
        Loop

        Return LegacyProperties
    End Function

    ''' <summary>
    ''' Expects a DataColumns element below the document element and returns one column per child
    ''' element, each with its items in file order. Returns an empty collection when the document
    ''' element has no child elements.
    ''' </summary>
    Private Shared Function ReadLegacyData(ByVal navigator As XPathNavigator) As LegacyDataColumnCollection
        Dim dataColumns As New LegacyDataColumnCollection
        Dim dataColumn As LegacyDataColumn = Nothing
        Dim dataItem As LegacyDataItem = Nothing

        navigator.MoveToFirstChild()
        Dim iterator As XPathNodeIterator = navigator.SelectChildren(XPathNodeType.Element)
        If iterator.Count = 0 Then
            Return dataColumns
        End If

        Dim cols As XPathNodeIterator
        Dim pair As XPathNodeIterator
        Dim item As XPathNodeIterator
        Dim items As XPathNodeIterator
        Dim node As XPathNodeIterator

        ' The DataColumns element is looked up with an empty namespace URI, so it is only found
        ' when it is in no namespace.
        node = iterator.Current.SelectDescendants("DataColumns", "", False)
        node.MoveNext()
        cols = node.Current.SelectChildren(XPathNodeType.Element)

        'iterates through the DataColumn 
        Do While cols.MoveNext
            dataColumn = New LegacyDataColumn
            pair = cols.Current.SelectChildren(XPathNodeType.Element)
            pair.MoveNext()
            ' Fields are read by position, not by element name: index, header, then the items
            ' element. Each item likewise holds index, question and answer in that order.
            dataColumn.Index = CInt(pair.Current.Value)
            pair.MoveNext()
            dataColumn.Header = pair.Current.Value
            pair.MoveNext()
            items = pair.Current.SelectChildren(XPathNodeType.Element)
            'iterates through the dataItem pair
            Do While items.MoveNext
                dataItem = New LegacyDataItem
                item = items.Current.SelectChildren(XPathNodeType.Element)
                item.MoveNext()
                dataItem.Index = CInt(item.Current.Value)
                item.MoveNext()
                dataItem.Question = item.Current.Value
                item.MoveNext()
                dataItem.Answer = item.Current.Value
                dataColumn.DataItems.Add(dataItem)
            Loop
            dataColumns.Add(dataColumn)
            'iterates through the DataColumn 
        Loop
        Return dataColumns

    End Function

    Public Sub ChangeSpellingDictionary(ByVal dictionaryName As String)
        'trigger the data view to change the dictionary used
        MyDataView.ChangeSpellingDictionary(dictionaryName)
    End Sub

    Public Sub ChangeAutoSpellCheck(ByVal autoSpellCheck As Boolean)
        MyDataView.SetAutoSpellCheck(autoSpellCheck)
    End Sub


    ''' <summary>
    ''' OK means the document may close. Cancel is returned when the user cancels, when a chosen
    ''' save fails or is cancelled, and for any other dialog result.
    ''' </summary>
    Public Function IsOkToClose() As DialogResult
        If Me.GameIsChanged = False Then
            Return DialogResult.OK
        Else
            Dim DR As DialogResult = Utilities.ShowQuestionMessageYesNoCancel(Me, "Do you want to save the changes to " & Me.Title & ".")

            Select Case DR
                Case DialogResult.Yes
                    If Me.Save() = False Then Return DialogResult.Cancel Else Return DialogResult.OK
                Case DialogResult.No
                    Return DialogResult.OK
                Case DialogResult.Cancel
                    Return DialogResult.Cancel
            End Select
        End If
        Return DialogResult.Cancel
    End Function

    Public Sub Close()
        MyDataView.Close()
        MyCardSheetView.Close()
        MyCallSheetView.Close()
    End Sub

#End Region

End Class
