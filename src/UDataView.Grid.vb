' Drives the item grid of the data view, where each row is one item: its number is in column 0, an
' active check box in column 1, text in columns 2 and 4, a picture in column 3, and in column 5 a
' value kept to "Any" or a number. A trailing uncommitted new row is left out of most counts. Bulk
' operations such as activation, insert and delete set m_blockControlEvents, so the grid's
' RowsAdded, RowsRemoved, CellValueChanged and CellClick handlers return early; those operations
' then do the numbering, colouring and DataChanged calls themselves before clearing the flag.
' Active rows draw black and inactive rows gray, and m_activeItemCount feeds the labels set by
' UpdateItemCounts. Spell checking walks the text columns from the current row and wraps to the
' top, and option and grid data are written to XML and read back in the same order.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.XPath
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Keyoti.RapidSpell
Imports Keyoti.RapidSpell.Grid
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.MyMath

Partial Public Class UDataView
    Inherits System.Windows.Forms.UserControl

#Region "Item Refresh Data"

    ''' <summary>
    ''' Activates numberOfItems rows chosen at random. Every row is deactivated first, so only the
    ''' rows picked here end up checked. The first numberOfItems values from GetRandomizedIntegers,
    ''' which is sized by the item count without the new row, give the row indices, so numberOfItems
    ''' is expected to be at most that count.
    ''' </summary>
    Private Sub ItemActivationRandom(ByVal numberOfItems As Integer)
        m_blockControlEvents = True
        DataGridView1.SuspendLayout()
        ItemActivation(False)
        Dim randomIntegers As TCollection(Of Int32) = MyMath.Utilities.GetRandomizedIntegers(DataGridView1.Rows.Count - 1)
        m_activeItemCount = 0
        Dim replaceRow As Integer
        For i As Integer = 0 To numberOfItems - 1
            replaceRow = randomIntegers(i)
            DataGridView1.Rows(replaceRow).Cells(1).Value = True
        Next
        UpdateItemCounts()
        UpdateRowsForeColor()
        DataChanged()
        DataGridView1.ResumeLayout()
        m_blockControlEvents = False
    End Sub

    ''' <summary>
    ''' Activates the first numberOfItems rows in grid order after clearing every row. With ten
    ''' items and numberOfItems = 3, rows 0, 1 and 2 end up checked and rows 3 to 9 draw gray.
    ''' Rows(i) throws ArgumentOutOfRangeException if numberOfItems exceeds the row count.
    ''' </summary>
    Private Sub ItemActivationOrdered(ByVal numberOfItems As Integer)
        m_blockControlEvents = True
        DataGridView1.SuspendLayout()
        ItemActivation(False)
        m_activeItemCount = 0
        For i As Integer = 0 To numberOfItems - 1
            DataGridView1.Rows(i).Cells(1).Value = True
        Next
        UpdateItemCounts()
        UpdateRowsForeColor()
        DataChanged()
        DataGridView1.ResumeLayout()
        m_blockControlEvents = False
    End Sub


    ''' <summary>
    ''' Checks or clears every item at once, then refreshes the labels, the row colours and the
    ''' data-changed notice. Grid events are blocked meanwhile, so CellValueChanged does not
    ''' recolour and recount row by row.
    ''' </summary>
    Public Sub ItemActivation(ByVal active As Boolean)
        m_blockControlEvents = True
        ItemsActivate(active)
        UpdateItemCounts()
        UpdateRowsForeColor()
        DataChanged()
        m_blockControlEvents = False
    End Sub

    ''' <summary>
    ''' The loop ends at Rows.Count - 2, so the check box of the last row, the trailing new row, is
    ''' left alone.
    ''' </summary>
    Private Sub ItemsActivate(ByVal active As Boolean)
        DataGridView1.SuspendLayout()
        For index As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(index).Cells(1).Value = active
        Next
        ' When the check box itself is being edited, its value is set through CurrentCell, and the
        ' current cell is moved to column 0 of the same row, taking it out of edit mode.
        If Not DataGridView1.CurrentCell Is Nothing AndAlso _
           DataGridView1.CurrentCell.IsInEditMode AndAlso _
           DataGridView1.CurrentCell.ColumnIndex = 1 Then
            DataGridView1.CurrentCell.Value = active
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(0) 'cannot make call current cell do work
        End If
        DataGridView1.ResumeLayout()
        ' The count is set from the row count rather than counted: five items plus the new row
        ' give six rows and a count of 5.
        If active Then
            m_activeItemCount = DataGridView1.Rows.Count - 1
        Else
            m_activeItemCount = 0
        End If
    End Sub

    Private Sub UpdateItemCounts()
        ' Rows.Count - 1 is computed before the concatenation, because & binds more loosely than -
        ' in VB, so three items plus the new row show "Total Items:  3".
        LabelItemTotalItems.Text = "Total Items:  " & DataGridView1.Rows.Count - 1
        LabelItemActiveItems.Text = "Active Items:  " & m_activeItemCount
        ItemPanel1.Refresh()
    End Sub

    ''' <summary>
    ''' Recolours every row, the new row included, by converting the check box's formatted value
    ''' with CBool and passing the result to UpdateRowActiveForeColor.
    ''' </summary>
    Public Sub UpdateRowsForeColor()
        DataGridView1.SuspendLayout()
        For index As Integer = 0 To DataGridView1.Rows.Count - 1
            If Not CBool(DataGridView1.Rows(index).Cells(1).FormattedValue) Then
                UpdateRowActiveForeColor(False, index)
            Else
                UpdateRowActiveForeColor(True, index)
            End If
        Next
        DataGridView1.ResumeLayout()
    End Sub

#End Region

#Region "Row Manipulation"

    ''' <summary>
    ''' Colours every cell of one row, black when active and gray when not. The colour is set on
    ''' each cell's own Style, so it overrides row and column defaults until it is set here again.
    ''' </summary>
    Private Sub UpdateRowActiveForeColor(ByVal active As Boolean, ByVal rowIndex As Integer)
        Dim color As Color
        If active Then
            color = Color.Black
        Else
            color = Color.Gray
        End If
        For i As Integer = 0 To DataGridView1.Rows(rowIndex).Cells.Count - 1
            DataGridView1.Rows(rowIndex).Cells(i).Style.ForeColor = color
        Next
    End Sub

    ''' <summary>
    ''' Like UpdateRowActiveForeColor, but reads the raw check box value. It also recolours the open
    ''' text editing control when one is held, so text typed into the row being edited matches the
    ''' row's state.
    ''' </summary>
    Private Sub UpdateNewRowActiveForeColor(ByVal rowIndex As Integer)
        Dim color As Color
        If CBool(DataGridView1.Rows(rowIndex).Cells(1).Value) Then
            color = Color.Black
        Else
            color = Color.Gray
        End If
        If Not CurrentCellAYTTextBoxBase Is Nothing Then
            CurrentCellAYTTextBoxBase.ForeColor = color
        End If
        For i As Integer = 0 To DataGridView1.Rows(rowIndex).Cells.Count - 1
            DataGridView1.Rows(rowIndex).Cells(i).Style.ForeColor = color
        Next
    End Sub

    ''' <summary>
    ''' Inserts a blank row at the selected row's position, which pushes the selected row down one,
    ''' so the new row sits at the selection's index minus one. With row 4 selected, the insert
    ''' lands at 4, the selection moves to 5, and row 5 - 1 = 4 gets "Any" in column 5 and gray
    ''' text. Does nothing when no row is selected.
    ''' </summary>
    Private Sub InsertRowAbove()
        If DataGridView1.SelectedRows.Count > 0 Then
            m_blockControlEvents = True
            ' The insert raises RowsAdded while the flag is set, so that handler does nothing.
            ' Column default, colouring, DataChanged and renumbering are done here instead.
            DataGridView1.Rows.Insert(DataGridView1.SelectedRows(0).Index)
            DataGridView1.Rows(DataGridView1.SelectedRows(0).Index - 1).Cells(5).Value = "Any"
            UpdateRowActiveForeColor(False, DataGridView1.SelectedRows(0).Index - 1)
            DataChanged()
            UpdateIndexing()
            m_blockControlEvents = False
        End If
    End Sub

    ''' <summary>
    ''' Inserts the blank row just after the selected row, which keeps its index, so the new row is
    ''' at index + 1. If the selection is the trailing new row, the insert is refused with a
    ''' message, because no row can be placed after the uncommitted new row.
    ''' </summary>
    Private Sub InsertRowBelow()
        If DataGridView1.SelectedRows.Count > 0 Then
            m_blockControlEvents = True
            If Not DataGridView1.SelectedRows(0).IsNewRow() Then
                DataGridView1.Rows.Insert(DataGridView1.SelectedRows(0).Index + 1)
                DataGridView1.Rows(DataGridView1.SelectedRows(0).Index + 1).Cells(5).Value = "Any"
                UpdateRowActiveForeColor(False, DataGridView1.SelectedRows(0).Index + 1)
                DataChanged()
                UpdateIndexing()
            Else
                Utilities.ShowInfoMessage(Me, "Cannot insert a row below an uncommitted row.")
            End If
            m_blockControlEvents = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected rows with grid events blocked, so RowsRemoved does not renumber after
    ''' each removal and UpdateIndexing runs once at the end. The trailing new row is never removed:
    ''' selected alone it gives a message, and within a multi-row selection it is skipped silently.
    ''' </summary>
    Private Sub DeleteRow()
        If DataGridView1.SelectedRows.Count > 0 Then
            m_blockControlEvents = True
            If DataGridView1.SelectedRows.Count = 0 Then Utilities.ShowInfoMessage(Me, "Rows not selected for deletion.")
            If DataGridView1.SelectedRows.Count = 1 Then
                If Not DataGridView1.SelectedRows(0).IsNewRow() Then
                    DataGridView1.Rows.RemoveAt(DataGridView1.SelectedRows(0).Index)
                    DataChanged()
                    UpdateIndexing()
                Else
                    Utilities.ShowInfoMessage(Me, "Cannot delete an uncommitted row.")
                End If
            End If
            If DataGridView1.SelectedRows.Count > 1 Then
                ' The selection is walked from its last entry down to its first. Each removal
                ' shrinks SelectedRows by at most one while the index also drops by one, so the
                ' collection is never indexed past its end.
                For i As Integer = DataGridView1.SelectedRows.Count - 1 To 0 Step -1
                    If Not DataGridView1.SelectedRows(i).IsNewRow Then
                        DataGridView1.Rows.RemoveAt(DataGridView1.SelectedRows(i).Index)
                        ' DataChanged is called once per removed row, so removing three rows calls
                        ' it three times.
                        DataChanged()
                    End If
                Next
                UpdateIndexing()
            End If
            m_blockControlEvents = False
        End If
    End Sub

    ''' <summary>
    ''' Numbers every row from 1, the new row included: three items and the new row show 1, 2, 3, 4.
    ''' The active count is taken again from the rows, so rows deleted are no longer counted.
    ''' </summary>
    Private Sub UpdateIndexing()
        DataGridView1.SuspendLayout()
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells(0).Value = i + 1
        Next
        DataGridView1.ResumeLayout()
        m_activeItemCount = GetItemActivationCount()
        UpdateItemCounts()
    End Sub

#End Region

#Region "Text Manipulation"

    ''' <summary>
    ''' Acts only while the cell's editing text box has focus, so EditingControlShowing must already
    ''' have stored that text box. The chosen symbols pass through the clipboard via
    ''' ClipboardWrapper and are pasted into the text box. A cancelled dialog or symbols made only
    ''' of whitespace change nothing.
    ''' </summary>
    Private Sub InsertSymbol()
        If CurrentCellAYTTextBoxBase.Focused Then
            Using tForm As New FormSymbols
                Dim result As DialogResult = tForm.ShowDialog(Me)
                If result = Windows.Forms.DialogResult.OK AndAlso _
                   tForm.Symbols.Trim() <> String.Empty Then
                    ClipboardWrapper.SetText(tForm.Symbols)
                    CurrentCellAYTTextBoxBase.Paste()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Process.Start raises Win32Exception when charmap.exe cannot be found or started; that case
    ''' becomes an info message, and other exceptions are not caught here.
    ''' </summary>
    Private Sub LaunchCharacterMap()
        Try
            System.Diagnostics.Process.Start("charmap.exe")
        Catch ex As Win32Exception
            Utilities.ShowInfoMessage(Me, "Character Map utility could not be found on system.")
        End Try
    End Sub

#End Region

#Region "Data Expander"

    Private Sub ButtonItemCollapseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItemCollapseAll.Click
        MyPropertyGrid.ExpandAllProperties(False)
    End Sub

    Private Sub ButtonItemExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItemExpandAll.Click
        MyPropertyGrid.ExpandAllProperties(True)
    End Sub

#End Region

#Region "Option Persistance"

    ''' <summary>
    ''' Options are written only if a generator exists, has options and Save Options is checked. The
    ''' check box state itself is stored in the application settings on every call.
    ''' </summary>
    Public Sub Close()
        If Not GameGenerator Is Nothing AndAlso GameGenerator.HasOptions AndAlso CheckBoxItemSaveOptions.Checked Then
            SaveOptions()
        End If
        FormWorkspace.AppSettings.DataViewSaveOptions = CheckBoxItemSaveOptions.Checked
    End Sub

    Private Sub ButtonItemSaveOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemSaveOptions.Click
        SaveOptions()
    End Sub

    ''' <summary>
    ''' Writes the generator's options as UTF-16 to the application data path, in a file named from
    ''' OptionsFileName plus ".xml", replacing any existing file. Only the three exception kinds
    ''' caught below end the save with a warning; others, such as a missing folder, propagate to the
    ''' caller.
    ''' </summary>
    Private Sub SaveOptions()
        If Not GameGenerator.HasOptions Then Exit Sub
        Dim optionsName As String = GameGenerator.OptionsFileName
        Dim optionsFilePath As String = FileUtilities.AcquireApplicationDataPath() & "\" & optionsName & ".xml"
        Dim writer As XmlTextWriter
        Try
            writer = New XmlTextWriter(optionsFilePath, Encoding.Unicode)
        Catch ex As ArgumentNullException
            Utilities.ShowWarningMessage("Data options could not be saved. Reason: " & ex.Message)
            Exit Sub
        Catch ex As ArgumentException
            Utilities.ShowWarningMessage("Data options could not be saved. Reason: " & ex.Message)
            Exit Sub
        Catch ex As UnauthorizedAccessException
            Utilities.ShowWarningMessage("Data options could not be saved. Reason: " & ex.Message)
            Exit Sub
        End Try
        writer.Formatting = Formatting.Indented
        writer.Indentation = 4
        ' The order is the XML declaration, three comments, then the DataOptions root in the
        ' namespace that LoadOptions searches for. The generator's properties and then the
        ' expansion properties follow, and LoadOptions reads them in that same order.
        writer.WriteStartDocument()
        writer.WriteComment(My.Resources.TextCompanyWebsite)
        writer.WriteComment(My.Resources.TextCompanyEmail)
        writer.WriteComment(My.Resources.MessageXMLWarning)
        writer.WriteStartElement("DataOptions", "http://www.bingomaker.example")
        XmlUtilities.WriteApplicationInfo(writer)
        ' SaveOptionsExpansion is given GameOptionsExpansion before that object is written, so
        ' whatever the property grid stores in it goes into the file.
        MyPropertyGrid.SaveOptionsExpansion(GameGenerator.GameOptionsExpansion)
        writer = GameGenerator.WriteProperties(writer)
        writer = GameGenerator.GameOptionsExpansion.WriteProperties(writer, "OptionsExpansion")
        ' WriteEndDocument closes the still-open DataOptions element, and Close then releases the
        ' file.
        writer.WriteEndDocument()
        writer.Flush()
        writer.Close()
        writer = Nothing
    End Sub

    ''' <summary>
    ''' Reads the file that SaveOptions writes. A missing file, a null stream or malformed XML ends
    ''' the load silently and leaves the current options as they are. The Finally block closes the
    ''' stream on every path once it is opened.
    ''' </summary>
    Public Sub LoadOptions()
        If Not GameGenerator.HasOptions Then Exit Sub
        'Retrieve options resource 
        Dim optionsName As String = GameGenerator.OptionsFileName
        Dim optionsFilePath As String = FileUtilities.AcquireApplicationDataPath() & "\" & optionsName & ".xml"
        If Not File.Exists(optionsFilePath) Then Exit Sub
        Dim fileStream As FileStream = Nothing
        Try
            fileStream = FileUtilities.OpenFileStreamReadOnly(optionsFilePath, False)
            If fileStream Is Nothing Then Exit Sub
            Dim document As New XmlDocument()
            ' With no resolver, the document does not fetch external DTDs or entities that the
            ' file refers to.
            document.XmlResolver = Nothing
            Try
                document.Load(fileStream)
            Catch ex As XmlException
                Exit Sub
            End Try
            Dim navigator As XPath.XPathNavigator = document.CreateNavigator
            If navigator Is Nothing Then Exit Sub
            ' With matchSelf set to True, SelectDescendants can match the DataOptions root element
            ' itself by name and namespace. MoveNext moves onto the first match, so both readers
            ' start from there.
            Dim iterator As XPathNodeIterator = navigator.SelectDescendants("DataOptions", "http://www.bingomaker.example", True)
            iterator.MoveNext()
            GameGenerator.ReadProperties(iterator)
            GameGenerator.GameOptionsExpansion.ReadProperties(iterator, "OptionsExpansion")
        Finally
            If Not fileStream Is Nothing Then
                fileStream.Close()
                fileStream.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region "Events"

#Region "DataGridView"

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridView1.CellClick
        ' Ignored while events are blocked. Every header is reset to the plain shade first, then a
        ' clicked column header, the only case with a real column and row index -1, gets the
        ' lighter shade.
        If m_blockControlEvents Then Exit Sub
        UpdateColumnHeaders()
        If e.ColumnIndex > -1 AndAlso e.RowIndex = -1 Then
            DataGridView1.Columns(e.ColumnIndex).HeaderCell.Style.BackColor = FormWorkspace.MetroCanvasShadeLighter
            DataGridView1.Columns(e.ColumnIndex).HeaderCell.Style.ForeColor = Color.Black
        End If
    End Sub

    Private Sub UpdateColumnHeaders()
        Dim tColumn As DataGridViewColumn
        For Each tColumn In DataGridView1.Columns
            tColumn.HeaderCell.Style.BackColor = FormWorkspace.MetroCanvasShadeLight
            tColumn.HeaderCell.Style.ForeColor = Color.Black
        Next
    End Sub


    Private Sub DataGridView1_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) _
        Handles DataGridView1.CellBeginEdit
        ' Columns 2 and 4 are the text columns, so only they turn on the symbol and paste commands
        ' when editing starts; CellEndEdit turns the edit commands off again.
        If e.ColumnIndex = 2 OrElse e.ColumnIndex = 4 Then
            EnableSymbolAndPasteCommands()
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridView1.CellEndEdit
        DisableEditCommands()
    End Sub

    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) _
        Handles DataGridView1.Scroll
        DataGridView1.Focus()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridView1.CellDoubleClick
        ' Double-clicking a picture cell in column 3 opens the picture editor; row -1 is the
        ' header and is ignored. The current cell is flagged dirty while the picture is edited and
        ' unflagged afterwards.
        If e.ColumnIndex = 3 AndAlso e.RowIndex <> -1 Then
            DataGridView1.NotifyCurrentCellDirty(True)
            LoadPicture(e.RowIndex)
            DataGridView1.NotifyCurrentCellDirty(False)
        End If
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridView1.CellContentDoubleClick
        ' A check box edit would otherwise commit only when the cell loses focus. EndEdit commits
        ' it at once, so CellValueChanged recolours and recounts on the click itself.
        If e.ColumnIndex = 1 Then
            DataGridView1.EndEdit()
        End If
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        DisableEditCommands()
    End Sub

    ''' <summary>
    ''' Stores the text editing control in CurrentCellAYTTextBoxBase, whose KeyDown and mouse
    ''' handlers below then follow that control, and gives it ContextMenuStripText as its default
    ''' menu. The edit commands are enabled only if the cell already has text.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
        Handles DataGridView1.EditingControlShowing
        If TypeOf (e.Control) Is AYTTextEditingControl Then
            Dim editingControl As AYTTextEditingControl = DirectCast(e.Control, AYTTextEditingControl)
            editingControl.ContextMenuStripDefault = ContextMenuStripText
            editingControl = Nothing
            CurrentCellAYTTextBoxBase = e.Control
            If CurrentCellAYTTextBoxBase.TextLength > 0 Then
                EnableEditCommands()
            End If
        End If
        ' A combo box editor gets a new, empty context menu each time it is shown, in place of
        ' whatever menu it had.
        If TypeOf (e.Control) Is ComboBoxEx Then
            CurrentComboBox = e.Control
            CurrentComboBox.ContextMenuStrip = New ContextMenuStrip
        End If
    End Sub

    ''' <summary>
    ''' Skipped during InsertRowAbove, InsertRowBelow and other blocked operations, which set up
    ''' their rows themselves. Otherwise it runs when the grid adds a row, for instance the fresh
    ''' new row that appears once the user starts typing in the previous one.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) _
        Handles DataGridView1.RowsAdded
        If m_blockControlEvents Then Exit Sub
        DataGridView1.Rows(e.RowIndex).MinimumHeight = 28
        UpdateRowActiveForeColor(False, e.RowIndex)
        DataChanged()
        UpdateIndexing()

        ' The row above the added one, the row the user has just taken, is made active. When the
        ' added row is row 0 there is no row above, so Rows(-1) throws
        ' ArgumentOutOfRangeException, which is ignored.
        Try
            DataGridView1.Rows(e.RowIndex - 1).Cells(1).Value = True
            UpdateNewRowActiveForeColor(e.RowIndex - 1)
        Catch ex As ArgumentOutOfRangeException
        End Try
        ' For the last row, Rows.Count equals its index plus one: with three items, the new row at
        ' index 3 shows 4, matching UpdateIndexing.
        DataGridView1.Rows(e.RowIndex).Cells(0).Value = DataGridView1.Rows.Count
        ' The placeholder picture is the same Image16 that LoadPicture falls back to when a
        ' picture is removed.
        DataGridView1.Rows(e.RowIndex).Cells(3).Value = My.Resources.Image16
        DataGridView1.Rows(e.RowIndex).Cells(5).Value = "Any"
        EnableCommands()
    End Sub

    Private Sub DataGridView1_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) _
        Handles DataGridView1.UserAddedRow
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) _
        Handles DataGridView1.RowsRemoved
        ' Skipped during DeleteRow, which renumbers once itself; otherwise the remaining rows are
        ' renumbered and the active count is taken again by UpdateIndexing.
        If m_blockControlEvents Then Exit Sub
        DataChanged()
        UpdateIndexing()
        EnableCommands()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridView1.CellContentClick
        If e.ColumnIndex = 1 Then
            DataGridView1.EndEdit()
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridView1.CellValueChanged
        ' A change in column 1 recolours the row and passes the new state to UpdateActiveCount,
        ' and column 5 values are checked. DataChanged follows every value change not made under
        ' the block flag.
        If m_blockControlEvents Then Exit Sub
        If e.ColumnIndex = 1 Then
            Dim tCell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            UpdateRowActiveForeColor(CBool(tCell.FormattedValue), tCell.RowIndex)
            UpdateActiveCount(CBool(tCell.FormattedValue))
        End If
        If e.ColumnIndex = 5 Then
            Dim aCell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim cellText As String = Convert.ToString(aCell.Value).ToLower
            ' "any" in any letter case, or a numeric string, passes. Anything else becomes "Any",
            ' including an empty cell, since Convert.ToString of Nothing or DBNull is "".
            If cellText = "any" Or IsNumeric(cellText) Then
                'all is well
            Else
                ' Setting the value raises this event again for column 5, and on that pass "any"
                ' is accepted. "12" stays as it is, while "abc" becomes "Any".
                aCell.Value = "Any"
            End If
        End If
        DataChanged()
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles DataGridView1.SelectionChanged
        EnableRowCommands()
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
        Handles DataGridView1.ColumnHeaderMouseClick
        ' Every header is reset to the plain shade, and the clicked one gets the base colour with
        ' white text.
        Dim tColumn As DataGridViewColumn
        For Each tColumn In DataGridView1.Columns
            tColumn.HeaderCell.Style.BackColor = FormWorkspace.MetroCanvasShadeLight
        Next
        DataGridView1.Columns(e.ColumnIndex).HeaderCell.Style.BackColor = FormWorkspace.MetroBaseColorLight1
        DataGridView1.Columns(e.ColumnIndex).HeaderCell.Style.ForeColor = Color.White
    End Sub

#End Region

#Region "Textbox"

    Private Sub CurrentCellAYTTextBoxBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles CurrentCellAYTTextBoxBase.KeyDown
        ' A key press or mouse action in the editing text box may change its text or selection, so
        ' the edit commands are recomputed after each one.
        UpdateEditCommands()
    End Sub

    Private Sub CurrentCellAYTTextBoxBase_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles CurrentCellAYTTextBoxBase.MouseClick
        UpdateEditCommands()
    End Sub

    Private Sub CurrentCellAYTTextBoxBase_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles CurrentCellAYTTextBoxBase.MouseDoubleClick
        UpdateEditCommands()
    End Sub

    Private Sub CurrentCellAYTTextBoxBase_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles CurrentCellAYTTextBoxBase.MouseUp
        UpdateEditCommands()
    End Sub

#End Region

#End Region

#Region "Spell Checking"

    ''' <summary>
    ''' Checks spelling from the current cell's row to the last item, then wraps to rows 0 through
    ''' the row above the start. With 10 rows and the current cell in row 4, the passes cover rows 4
    ''' to 8 (row 9 is the new row) and then rows 0 to 3; starting at row 0 gives a single pass. A
    ''' cancel in the first pass skips the second, and the completion message appears only when
    ''' neither pass was cancelled. A current cell must exist.
    ''' </summary>
    Public Sub CheckGridSpelling()
        Dim result As New SpellCheckResult
        Dim currentRowIndex As Integer
        Dim startRowIndex As Integer
        Dim endRowIndex As Integer
        Dim startColumnIndex As Integer

        currentRowIndex = DataGridView1.CurrentCell.RowIndex
        startColumnIndex = DataGridView1.CurrentCell.ColumnIndex
        startRowIndex = DataGridView1.CurrentCell.RowIndex
        endRowIndex = DataGridView1.Rows.Count - 1
        result = CheckSpelling(startRowIndex, endRowIndex)
        If Not result.Canceled Then
            If startRowIndex <> 0 Then
                endRowIndex = startRowIndex - 1
                startRowIndex = 0
                result = CheckSpelling(startRowIndex, endRowIndex)
            End If
        End If
        ' The original current cell is restored, since CheckSpelling makes each cell it checks
        ' current.
        DataGridView1.CurrentCell = DataGridView1.Rows(currentRowIndex).Cells(startColumnIndex)
        If Not result.Canceled Then
            Utilities.ShowInfoMessage(Me, "The spelling check is complete.")
        End If
    End Sub

    ''' <summary>
    ''' Checks columns 2 and 4 of each row (Step 2 skips the picture column 3) and returns the last
    ''' result. If no cell needed checking, the new SpellCheckResult made at the start is returned.
    ''' A cancel leaves both loops at once.
    ''' </summary>
    Private Function CheckSpelling(ByVal startRowIndex As Integer, ByVal endRowIndex As Integer) As SpellCheckResult
        Dim tCell As DataGridViewCell = Nothing
        Dim tResult As New SpellCheckResult
        ' Stops at endRowIndex, and before the last row, the uncommitted new row.
        For rowIndex As Integer = startRowIndex To Math.Min(endRowIndex, DataGridView1.Rows.Count - 2)
            For cellColumnIndex As Integer = 2 To 4 Step 2
                tCell = DataGridView1.Rows(rowIndex).Cells(cellColumnIndex)
                ' A cell in edit mode holds its live text in the editing control rather than in
                ' Value, so that text is checked and written back there.
                If tCell.IsInEditMode Then
                    tResult = SpellingUtilities.SpellCheckItem(CurrentCellAYTTextBoxBase.Text)
                    If tResult.Canceled Then
                        Exit For
                    Else
                        CurrentCellAYTTextBoxBase.Text = tResult.CheckedText
                    End If
                Else
                    ' PreSpellCheck decides whether a cell needs checking, and TryCast passes
                    ' Nothing for a value that is not a string. The cell is made current and
                    ' selected so the user sees which cell is being checked.
                    If SpellingUtilities.PreSpellCheck(TryCast(tCell.Value, String)) Then
                        DataGridView1.CurrentCell = tCell
                        tCell.Selected = True
                        tResult = SpellingUtilities.SpellCheckItem(CStr(tCell.Value))
                        If tResult.Canceled Then
                            Exit For
                        Else
                            tCell.Value = tResult.CheckedText
                        End If
                    End If
                End If
            Next
            If tResult.Canceled Then
                Exit For
            End If
        Next
        Return tResult
    End Function

    ''' <summary>
    ''' Sets up the as-you-type checker's dictionary, language parser, optional user dictionary and
    ''' menu flags. Then, according to AutoSpellCheck, it either turns checking on and rechecks the
    ''' refreshed grid, or detaches every text component and turns checking off.
    ''' </summary>
    Private Sub PrepareRapidSpell()
        'Set RapidSpell properties
        RapidSpellAsYouType1.ClearAllHighlights()
        RapidSpellAsYouType1.DictFilePath = SpellingUtilities.DictionaryFilePath
        RapidSpellAsYouType1.LanguageParser = SpellingUtilities.LanguageType
        Try
            RapidSpellAsYouType1.UserDictionaryFile = SpellingUtilities.UserDictionaryFilePath
        Catch ex As UnauthorizedAccessException
            'Failing to add the user dictionary is not critical at this time
        End Try
        RapidSpellAsYouType1.ContextMenuStripEnabled = True
        RapidSpellAsYouType1.ShowCutCopyPasteMenuOnTextBoxBase = False
        RapidSpellAsYouType1.ShowSuggestionsContextMenu = False
        RapidSpellAsYouType1.ShowSuggestionsWhenTextIsSelected = False
        If FormWorkspace.AppSettings.AutoSpellCheck Then
            RapidSpellAsYouType1.CheckAsYouType = True
            DataGridView1.Refresh()
            RapidSpellAsYouType1.ForceCheckAll()
        Else
            RapidSpellAsYouType1.RemoveAllTextComponents()
            RapidSpellAsYouType1.CheckAsYouType = False
        End If
    End Sub

    Public Sub ChangeSpellingDictionary(ByVal dictionaryName As String)
        'Used to make sure cell is aware of spelling dictionary change
        RapidSpellAsYouType1.DictFilePath = SpellingUtilities.GetDictionaryFilePath(dictionaryName)
        RapidSpellAsYouType1.LanguageParser = SpellingUtilities.GetLanguageParser(dictionaryName)
    End Sub

    Public Sub SetAutoSpellCheck(ByVal autoSpellCheck As Boolean)
        'Used to make sure cell is aware if auto spell check enabled
        If autoSpellCheck Then
            RapidSpellAsYouType1.CheckAsYouType = True
            DataGridView1.Refresh()
            RapidSpellAsYouType1.ForceCheckAll()
        Else
            RapidSpellAsYouType1.RemoveAllTextComponents()
            RapidSpellAsYouType1.CheckAsYouType = False
            DataGridView1.Refresh()
        End If
        RefreshGridColors()
    End Sub

#End Region

#Region "General"

    ''' <summary>
    ''' Opens the picture editor on a row's image. A removed or absent picture becomes the Image16
    ''' placeholder, so column 3 holds an image afterwards. The row grows to fit a taller image but
    ''' never shrinks: a 64 pixel image in a 28 pixel row makes it 64 high, while a 16 pixel image
    ''' leaves it unchanged.
    ''' </summary>
    Private Sub LoadPicture(ByVal rowIndex As Integer)
        Dim row As DataGridViewRow = DataGridView1.Rows(rowIndex)
        Dim cell As DataGridViewCell = row.Cells(3)
        Dim originalValue As Image = DirectCast(cell.Value, Image)
        Dim modifiedValue As Image = EditPicture(originalValue)
        If modifiedValue Is Nothing Then
            modifiedValue = My.Resources.Image16
        End If
        row.Cells(3).Value = modifiedValue
        If modifiedValue.Height > row.Height Then
            row.Height = modifiedValue.Height
        End If
    End Sub

    ''' <summary>
    ''' The editor works on a clone, so the grid's image is untouched until the result is stored. On
    ''' OK the result is a clone of ModifiedImage, or Nothing when the editor has no modified image.
    ''' On cancel, or if cloning raises ArgumentException, the image passed in is returned.
    ''' </summary>
    Private Function EditPicture(ByVal image As Image) As Image
        Using form As New FormPictureEditor
            If Not image Is Nothing Then
                form.OriginalImage = image.Clone()
            End If
            Dim result As DialogResult = form.ShowDialog
            If result = Windows.Forms.DialogResult.OK Then
                Try
                    If form.ModifiedImage Is Nothing Then
                        image = Nothing
                    Else
                        image = form.ModifiedImage.Clone()
                    End If
                Catch ex As ArgumentException
                End Try
            End If
            Return image
        End Using
    End Function

#End Region

#Region "XML"

    ''' <summary>
    ''' A null writer is returned unchanged. Otherwise it writes a DataView element holding this
    ''' control's properties and then GameData, with UpdateGameData run just before GameData is
    ''' serialized.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing Then Return writer
        writer.WriteStartElement("DataView", "http://www.bingomaker.example")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        UpdateGameData()
        writer = GameData.WriteProperties(writer)
        writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' Mirrors WriteProperties: this control's properties are read first, then the DataView child
    ''' of the iterator's current node is found and a cloned iterator is handed to GameData, leaving
    ''' the child iterator itself where it is. ShowData and UpdateRowsForeColor then redraw the grid
    ''' and colour rows from their loaded check boxes. Returns True on every path that completes.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "DataView")
        Dim child As XPathNodeIterator = iterator.Current.SelectChildren("DataView", "http://www.bingomaker.example")
        child.MoveNext()
        Dim descendent As XPathNodeIterator = child.Clone()
        GameData.ReadProperties(descendent)
        ShowData()
        UpdateRowsForeColor()
        Return True
    End Function

#End Region

End Class
