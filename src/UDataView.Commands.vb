' Wires the data grid's commands, text context menu and import routines to helpers defined
' elsewhere in the class, and defines two serializable property holders for a page footer. Both
' imports read a file into memory, build one DataGridViewRow per entry (column 1 active flag, 2
' answer, 4 clue, 5 "Any") and add them under m_blockControlEvents; they then refresh indexing,
' counts, command states and DataChanged. The context menu is rebuilt on every opening, keeping
' its first six items and appending synonym and spelling submenus. The enable helpers set command
' and menu state from the selection, row count, edit mode and clipboard. PageFooterProperties
' writes and reads its nested FieldProperties inside its own XML element.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath
Imports Keyoti.RapidSpell

Partial Public Class UDataView
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Converts each legacy item whose answer is not blank after trimming into an active
    ''' GameDataItem, with the legacy question as its clue, and appends it to GameData. Items with
    ''' blank answers are skipped. The grid is then redrawn from GameData and recolored.
    ''' </summary>
    Public Sub LoadLegacyData(ByVal dataColumns As LegacyDataColumnCollection)
        Dim dataItem As GameDataItem = Nothing

        For Each dataColumn As LegacyDataColumn In dataColumns
            For Each item As LegacyDataItem In dataColumn.DataItems
                If item.Answer.Trim <> String.Empty Then
                    ' A new instance is created per item, so each entry added to GameData is a
                    ' separate object even though the variable is declared outside the loops.
                    dataItem = New GameDataItem
                    dataItem.Answer = item.Answer
                    dataItem.Clue = item.Question
                    dataItem.Active = True

                    GameData.Add(dataItem)

                End If
            Next
        Next

        ShowData()
        UpdateRowsForeColor()
    End Sub

#Region "ContextMenuStrip"

    Private Sub ContextMenuStripText_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ContextMenuStripText.Opening
        ' Rebuilt on each opening so that the synonym and auto-correct suggestions match the
        ' current text box contents and caret.
        ContextMenuStripText = ContextMenuStripTextItemSetup(ContextMenuStripText)
    End Sub

    ''' <summary>
    ''' Keeps the Undo menu item in step with whether the current cell's text box can undo after
    ''' every text change.
    ''' </summary>
    Private Sub CurrentCellTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentCellAYTTextBoxBase.TextChanged
        If CurrentCellAYTTextBoxBase.CanUndo = True Then
            UndoToolStripMenuItem.Enabled = True
        Else
            UndoToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Items from index 6 onward were appended by the previous call, so they are removed before
    ''' appending again. For example, the first opening leaves 8 items; the next removes indices 6
    ''' and 7, then adds two new submenus, giving 8 again rather than 10.
    ''' </summary>
    Public Function ContextMenuStripTextItemSetup(ByVal menuStrip As ContextMenuStrip) As ContextMenuStrip
        If menuStrip.Items.Count > 6 Then
            While menuStrip.Items.Count > 6
                menuStrip.Items.RemoveAt(6)
            End While
        End If

        Dim menuItemSynonyms As New ToolStripMenuItem("Synonyms")

        ' The thesaurus is bound to the current cell's text box before suggestions are requested,
        ' so the suggestions come from that box's text.
        Thesaurus1.TextBoxBase = CurrentCellAYTTextBoxBase

        ' A null result, an ArgumentOutOfRangeException and a NullReferenceException all produce
        ' the same single "No suggestions" entry.
        Try
            Dim items As ToolStripItem() = Thesaurus1.GetSuggestionToolStripItems()

            If items IsNot Nothing Then
                menuItemSynonyms.DropDownItems.AddRange(items)
            Else
                Dim menuItemMessage As New ToolStripMenuItem("No suggestions")
                menuItemSynonyms.DropDownItems.Add(menuItemMessage)
            End If

        Catch ex As ArgumentOutOfRangeException
            Dim menuItemMessage As New ToolStripMenuItem("No suggestions")
            menuItemSynonyms.DropDownItems.Add(menuItemMessage)
        Catch ex As NullReferenceException
            Dim menuItemMessage As New ToolStripMenuItem("No suggestions")
            menuItemSynonyms.DropDownItems.Add(menuItemMessage)
        End Try

        menuItemSynonyms.DropDownItems.Add(New ToolStripSeparator)

        Dim menuItemThesaurus As New ToolStripMenuItem("&Thesaurus...", Nothing, AddressOf ContextMenuThesaurusClick)
        menuItemThesaurus.Image = My.Resources.Resources.Thesaurus16
        Try
            ' If the lookup at the caret position yields an empty first element, or throws
            ' ArgumentOutOfRangeException, the Thesaurus item is still added but disabled.
            Dim word() As Object = Thesaurus1.GetWord(CurrentCellAYTTextBoxBase.SelectionStart, CurrentCellAYTTextBoxBase.Text)
            If word(0).ToString = String.Empty Then
                menuItemThesaurus.Enabled = False
            End If
        Catch ex As ArgumentOutOfRangeException
            menuItemThesaurus.Enabled = False
        End Try
        menuItemSynonyms.DropDownItems.Add(menuItemThesaurus)
        menuStrip.Items.Add(menuItemSynonyms)

        Dim mnuItemAutoCorrect As New ToolStripMenuItem("Auto Correct")

        Try
            ' Only NullReferenceException is caught here. Any other exception from the spelling
            ' component propagates out of the menu setup.
            Dim items As ToolStripItem() = RapidSpellAsYouType1.GetSuggestionsToolStripItems()
            If items IsNot Nothing Then
                mnuItemAutoCorrect.DropDownItems.AddRange(items)
            Else
                Dim mnuItemMessage As New ToolStripMenuItem("No suggestions")
                mnuItemAutoCorrect.DropDownItems.Add(mnuItemMessage)
            End If
        Catch ex As NullReferenceException
            Dim mnuItemMessage As New ToolStripMenuItem("No suggestions")
            mnuItemAutoCorrect.DropDownItems.Add(mnuItemMessage)
        End Try

        mnuItemAutoCorrect.DropDownItems.Add(New ToolStripSeparator)

        ' The Spelling item runs the grid-wide check, not a check of the current cell only.
        Dim menuItemSpell As New ToolStripMenuItem("&Spelling...", Nothing, AddressOf ContextMenuSpellingClick)
        menuItemSpell.Image = My.Resources.Resources.Spell_Check16

        mnuItemAutoCorrect.DropDownItems.Add(menuItemSpell)
        menuStrip.Items.Add(mnuItemAutoCorrect)

        Return menuStrip
    End Function

    ''' <summary>
    ''' In edit mode the thesaurus dialog is attached to the cell's text box. Otherwise a standalone
    ''' FormThesaurus is shown modally and disposed by the Using block.
    ''' </summary>
    Private Sub ContextMenuThesaurusClick(ByVal sender As Object, ByVal e As EventArgs)
        If DataGridView1.IsCurrentCellInEditMode Then
            ShowThesaurus()
        Else
            Using thesaurusForm As New FormThesaurus
                thesaurusForm.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when no cell text box exists. When one does, the dialog is centered on its
    ''' parent and takes the workspace form's font.
    ''' </summary>
    Private Sub ShowThesaurus()
        If CurrentCellAYTTextBoxBase IsNot Nothing Then
            Thesaurus1.TextBoxBase = CurrentCellAYTTextBoxBase
            Thesaurus1.DialogForm.StartPosition = FormStartPosition.CenterParent
            Thesaurus1.DialogForm.Font = FormWorkspace.Font
            Thesaurus1.ShowDialog()
        End If
    End Sub

    Private Sub ContextMenuSpellingClick(ByVal sender As Object, ByVal e As EventArgs)
        CheckGridSpelling()
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        If CurrentCellAYTTextBoxBase.CanUndo = True Then
            CurrentCellAYTTextBoxBase.Undo()
        End If
    End Sub

    ''' <summary>
    ''' Cut and Copy change the clipboard, so the paste state is refreshed afterwards. Paste does
    ''' not change the clipboard, so its handler skips the refresh.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        CurrentCellAYTTextBoxBase.Cut()
        UpdatePasteCommand()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CurrentCellAYTTextBoxBase.Copy()
        UpdatePasteCommand()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        CurrentCellAYTTextBoxBase.Paste()
    End Sub

#End Region

#Region "Enable/Disable Document Commands"

    ''' <summary>
    ''' enabledState starts False, so the row commands are enabled only while at least one whole row
    ''' is selected.
    ''' </summary>
    Private Sub EnableRowCommands()
        Dim enabledState As Boolean

        If DataGridView1.SelectedRows.Count > 0 Then
            enabledState = True
        End If

        CommandInsertRowAbove.Enabled = enabledState
        CommandInsertRowBelow.Enabled = enabledState
        CommandDeleteRow.Enabled = enabledState
    End Sub

    Private Sub EnableCommands()
        Dim enabledState As Boolean
        ' At least two grid rows are required; a grid holding a single row leaves these commands
        ' disabled. This matches the Rows.Count - 1 item count used after imports.
        If DataGridView1.Rows.Count > 1 Then
            enabledState = True
        End If

        CommandSpelling.Enabled = enabledState
        CommandThesaurus.Enabled = enabledState
        CommandItemActivation.Enabled = enabledState
        CommandActivateAll.Enabled = enabledState
        CommandDeactivateAll.Enabled = enabledState

        ' The Generate button simply mirrors IsGenerated.
        If IsGenerated = True Then
            FormWorkspace.ButtonItemGenerate.Enabled = True
        Else
            FormWorkspace.ButtonItemGenerate.Enabled = False
        End If

    End Sub

    Private Sub DisableEditCommands()
        ' If any referenced item is Nothing, the exception is swallowed and every assignment after
        ' it is skipped, leaving those items in their previous state.
        Try
            CommandCut.Enabled = False
            CutToolStripMenuItem.Enabled = False

            CommandCopy.Enabled = False
            CopyToolStripMenuItem.Enabled = False

            CommandPaste.Enabled = False
            PasteToolStripMenuItem.Enabled = False

            CommandQuickSymbols.Enabled = False
            CommandCharacterMap.Enabled = False

        Catch ex As NullReferenceException

        End Try
    End Sub

    ''' <summary>
    ''' Cut and Copy are enabled unconditionally here, while Paste still depends on the clipboard
    ''' check.
    ''' </summary>
    Private Sub EnableEditCommands()
        CommandCut.Enabled = True
        CutToolStripMenuItem.Enabled = True

        CommandCopy.Enabled = True
        CopyToolStripMenuItem.Enabled = True

        EnableSymbolAndPasteCommands()
    End Sub

    Private Sub EnableSymbolAndPasteCommands()
        CommandQuickSymbols.Enabled = True
        CommandCharacterMap.Enabled = True

        UpdatePasteCommand()
    End Sub

    ''' <summary>
    ''' The toolbar command and the context menu item always get the same state.
    ''' </summary>
    Private Sub UpdatePasteCommand()
        If ClipboardWrapper.ContainsAnyText() Then
            CommandPaste.Enabled = True
            PasteToolStripMenuItem.Enabled = True
        Else
            CommandPaste.Enabled = False
            PasteToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Cut and Copy are first disabled and each guard returns early, so they end up enabled only in
    ''' one case. The current cell must be the answer (2) or clue (4) column, in edit mode, with a
    ''' TextBox as the active control and a non-empty selection. For example, a caret in a clue cell
    ''' with nothing selected has SelectionLength 0, so both stay disabled. Paste is refreshed
    ''' independently of all of these guards.
    ''' </summary>
    Private Sub UpdateEditCommands()
        UpdatePasteCommand()
        CommandCut.Enabled = False
        CutToolStripMenuItem.Enabled = False
        CommandCopy.Enabled = False
        CopyToolStripMenuItem.Enabled = False

        Dim currentCell As DataGridViewCell = DataGridView1.CurrentCell

        If currentCell Is Nothing Then
            Return
        End If

        If currentCell.ColumnIndex <> 2 AndAlso currentCell.ColumnIndex <> 4 Then
            Return
        End If

        If currentCell.IsInEditMode = False Then
            Return
        End If

        ' If focus is on any control other than a TextBox, the method returns with Cut and Copy
        ' disabled.
        Dim tb As TextBox = TryCast(Me.ActiveControl, TextBox)

        If tb Is Nothing Then
            Return
        End If

        If tb.SelectionLength <> 0 Then
            CommandCut.Enabled = True
            CutToolStripMenuItem.Enabled = True
            CommandCopy.Enabled = True
            CopyToolStripMenuItem.Enabled = True
        End If
    End Sub

#End Region

#Region "Edit Commands"
    Private Sub CommandCut_Executed(ByVal sender As Object, ByVal e As EventArgs) _
     Handles CommandCut.Executed
        ' An ObjectDisposedException from the cell text box is swallowed, so the command then does
        ' nothing. The same applies to Copy and Paste below.
        Try
            CurrentCellAYTTextBoxBase.Cut()
            UpdatePasteCommand()
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub CommandCopy_Executed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles CommandCopy.Executed
        Try
            CurrentCellAYTTextBoxBase.Copy()
            UpdatePasteCommand()
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub CommandPaste_Executed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles CommandPaste.Executed
        Try
            CurrentCellAYTTextBoxBase.Paste()
        Catch ex As ObjectDisposedException
        End Try
    End Sub
#End Region

#Region "Document Commands"
    Private Sub CommandGenerate_Executed(ByVal sender As Object, ByVal e As EventArgs) _
        Handles CommandGenerate.Executed
        Generate()
    End Sub

    Private Sub CommandSpelling_Executed(ByVal sender As Object, ByVal e As EventArgs) _
     Handles CommandSpelling.Executed
        CheckGridSpelling()
    End Sub

    Private Sub CommandThesaurus_Executed(ByVal sender As Object, ByVal e As EventArgs) _
     Handles CommandThesaurus.Executed
        ' Same branching as the context-menu Thesaurus item: the attached dialog in edit mode,
        ' otherwise a standalone form.
        If DataGridView1.IsCurrentCellInEditMode Then
            ShowThesaurus()
        Else
            Using thesaurusForm As New FormThesaurus
                thesaurusForm.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub CommandItemActivation_Executed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles CommandItemActivation.Executed
        EditItemActivation()
    End Sub

    Private Sub CommandActivateAll_Executed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles CommandActivateAll.Executed
        ItemActivation(True)
    End Sub

    Private Sub CommandDeactivateAll_Executed(ByVal sender As Object, ByVal e As EventArgs) _
     Handles CommandDeactivateAll.Executed
        ItemActivation(False)
    End Sub

#End Region

#Region "Row Commands"
    Private Sub CommandInsertRowAbove_Executed(ByVal sender As Object, ByVal e As EventArgs) _
        Handles CommandInsertRowAbove.Executed
        InsertRowAbove()
    End Sub

    Private Sub CommandInsertRowBelow_Executed(ByVal sender As Object, ByVal e As EventArgs) _
     Handles CommandInsertRowBelow.Executed
        InsertRowBelow()
    End Sub

    Private Sub CommandDeleteRow_Executed(ByVal sender As Object, ByVal e As EventArgs) _
      Handles CommandDeleteRow.Executed
        DeleteRow()
    End Sub
#End Region

#Region "Import Commands"
    Private Sub CommandImportText_Executed(ByVal sender As Object, ByVal e As EventArgs) _
     Handles CommandImportText.Executed
        ImportDelimitedTextFile()
    End Sub

    Private Sub CommandImportVocabList_Executed(ByVal sender As Object, ByVal e As EventArgs) _
   Handles CommandImportVocabList.Executed
        ImportWordList()
    End Sub
#End Region

#Region "Symbol Commands"
    Private Sub CommandQuickSymbols_Executed(ByVal sender As Object, ByVal e As EventArgs) _
  Handles CommandQuickSymbols.Executed
        InsertSymbol()
    End Sub

    Private Sub CommandCharacterMap_Executed(ByVal sender As Object, ByVal e As EventArgs) _
 Handles CommandCharacterMap.Executed
        LaunchCharacterMap()
    End Sub

    Private Sub CommandCopyAnswersToClues_Executed(ByVal sender As Object, ByVal e As EventArgs) _
Handles CommandCopyAnswersToClues.Executed
        CopyAnswersToClues()
    End Sub
#End Region

    ''' <summary>
    ''' Cancelling the dialog returns before anything changes. Otherwise the chosen file and clue
    ''' set are parsed, and a Nothing result shows a warning and stops. Each entry becomes an active
    ''' row whose missing word or clue is stored as an empty string.
    ''' </summary>
    Private Sub ImportWordList()
        Dim filePath As String = String.Empty
        Dim clueSet As String = String.Empty

        Using fileImporter As New FormImportWordlist
            fileImporter.ShowDialog(Me)

            If fileImporter.DialogResult = DialogResult.OK Then
                filePath = fileImporter.TextBoxFile.Text.Trim
                clueSet = fileImporter.ComboBoxClues.Text
            Else
                Return
            End If
        End Using

        Dim wordListCollection As ArrayList = GetWordListCollection(filePath, clueSet)

        If wordListCollection Is Nothing Then
            Utilities.ShowWarningMessage("Unable to open " & filePath & ". It may be corrupt or in the wrong format.")
            Return
        End If

        Cursor.Current = Cursors.WaitCursor
        m_blockControlEvents = True

        Try
            DataGridView1.SuspendLayout()

            For i As Integer = 0 To wordListCollection.Count - 1
                ' Each entry holds the values in element order, normally the word at position 0
                ' and the selected clue at position 1.
                Dim wordClue As ArrayList = DirectCast(wordListCollection(i), ArrayList)

                Dim dataRow As New DataGridViewRow
                dataRow.MinimumHeight = 28
                dataRow.CreateCells(DataGridView1)
                ' CBool("True") evaluates to True, so every imported row starts active.
                dataRow.Cells(1).Value = CBool("True")

                Try
                    ' The ArrayList indexer throws ArgumentOutOfRangeException when the entry is
                    ' too short. For example, an entry with a word but no clue from the chosen set
                    ' has Count 1, so reading position 1 fails and the clue cell gets an empty
                    ' string.
                    dataRow.Cells(2).Value = CStr(wordClue(0)).Trim
                Catch e As ArgumentOutOfRangeException
                    dataRow.Cells(2).Value = String.Empty
                End Try

                Try
                    dataRow.Cells(4).Value = CStr(wordClue(1)).Trim
                Catch e As ArgumentOutOfRangeException
                    dataRow.Cells(4).Value = String.Empty
                End Try

                dataRow.Cells(5).Value = "Any"
                DataGridView1.Rows.Add(dataRow)
            Next

            ' Only the grid's last row, not each imported row, gets its number set to Rows.Count,
            ' the image in column 3 and "Any" in column 5.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = My.Resources.Resources.Image16
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(5).Value = "Any"

            DataGridView1.ResumeLayout()
            UpdateRowsForeColor()

            UpdateIndexing()
            ' The active count is reset to Rows.Count - 1 rather than incremented by the number of
            ' imported rows.
            m_activeItemCount = DataGridView1.Rows.Count - 1
            UpdateItemCounts()
            EnableCommands()
            DataChanged()
        Finally
            ' Runs even when an exception escapes, so the event block and wait cursor are never
            ' left on.
            m_blockControlEvents = False
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when the file cannot be opened, is not well-formed XML, or has no list
    ''' element. Otherwise it returns one ArrayList per child element of the first list element
    ''' found. WORD children are always added; CLUE, CLUE2 and CLUE3 are added only when clueSet is
    ''' "Clues 1", "Clues 2" or "Clues 3" respectively. For example, an item with Word "cat", Clue
    ''' "pet" and Clue2 "feline" read with "Clues 2" yields ["cat", "feline"]. An item with no
    ''' matching children still yields an empty entry.
    ''' </summary>
    Public Function GetWordListCollection(ByVal filePath As String, ByVal clueSet As String) As ArrayList
        Dim wordListCollection As ArrayList = Nothing

        Using fileStream As IO.FileStream = FileUtilities.OpenFileStreamReadOnly(filePath, False)
            If fileStream Is Nothing Then
                Return wordListCollection
            End If

            Dim document As XmlDocument = New XmlDocument
            ' With no resolver, external DTDs and entities referenced by the file are not fetched
            ' while loading.
            document.XmlResolver = Nothing

            Try
                document.Load(fileStream)
            Catch ex As XmlException
                Return wordListCollection

            Catch ex As ArgumentNullException
                Return wordListCollection
            End Try

            Dim nav As XPathNavigator = document.CreateNavigator
            If nav Is Nothing Then
                Return wordListCollection

            End If

            ' Four lookups cover the "Wordlist" and "WordList" spellings under two namespace URIs;
            ' the first lookup with any match wins.
            Dim nodes As XPathNodeIterator = nav.SelectDescendants("Wordlist", "ValriTec", False)

            If (nodes.Count = 0) Then
                nodes = nav.SelectDescendants("WordList", "ValriTec", False)
            End If

            If (nodes.Count = 0) Then
                nodes = nav.SelectDescendants("WordList", "http://www.zallalor.com", False)
            End If

            If (nodes.Count = 0) Then
                nodes = nav.SelectDescendants("Wordlist", "http://www.zallalor.com", False)
            End If

            ' Only the first matching list element is read; any later ones are ignored.
            If Not nodes.MoveNext() Then
                Return wordListCollection
            End If

            Dim cParent As XPathNavigator = nodes.Current

            Dim childNodes As XPathNodeIterator = cParent.SelectChildren(XPathNodeType.Element)

            wordListCollection = New ArrayList
            Dim wordClue As ArrayList

            Dim fieldName As String = String.Empty

            While childNodes.MoveNext
                fieldName = childNodes.Current.Name
                Dim cChild As XPathNavigator = childNodes.Current
                fieldName = cChild.LocalName
                Dim wordNodes As XPathNodeIterator = cChild.SelectChildren(XPathNodeType.Element)
                wordClue = New ArrayList

                While wordNodes.MoveNext
                    ' The test uses the qualified Name upper-cased, so case differences match but
                    ' a prefixed element such as x:Word does not.
                    fieldName = wordNodes.Current.Name
                    Select Case fieldName.ToUpper
                        Case "WORD"
                            wordClue.Add(wordNodes.Current.Value)
                        Case "CLUE"
                            If clueSet = "Clues 1" Then
                                wordClue.Add(wordNodes.Current.Value)
                            End If
                        Case "CLUE2"
                            If clueSet = "Clues 2" Then
                                wordClue.Add(wordNodes.Current.Value)
                            End If
                        Case "CLUE3"
                            If clueSet = "Clues 3" Then
                                wordClue.Add(wordNodes.Current.Value)
                            End If
                    End Select

                End While

                wordListCollection.Add(wordClue)

            End While

        End Using

        Return wordListCollection
    End Function

    ''' <summary>
    ''' Reads every non-empty line, splits each by the chosen delimiter and puts the first field in
    ''' the answer column and the second in the clue column; further fields are ignored. For
    ''' example, "apple,a red fruit,extra" with "," gives answer "apple" and clue "a red fruit". If
    ''' the reader cannot be opened, the method returns silently.
    ''' </summary>
    Private Sub ImportDelimitedTextFile()
        Dim importDelimiter As String = String.Empty
        Dim importFile As String = String.Empty

        Using fileImporter As New FormImportDelimited
            fileImporter.ShowDialog(Me)

            If fileImporter.DialogResult = DialogResult.OK Then
                importFile = fileImporter.TextBoxFile.Text.Trim
                importDelimiter = fileImporter.Delimiter
            Else
                Return
            End If
        End Using

        Dim streamReader As IO.StreamReader = FileUtilities.OpenStreamReader(importFile, True)
        If streamReader Is Nothing Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        m_blockControlEvents = True

        Try
            Dim numLines As Integer
            Dim strLine As String = String.Empty
            Dim dataLines() As String = Nothing

            Do
                Try
                    strLine = streamReader.ReadLine()
                    ' VB's string comparison treats Nothing as equal to String.Empty, so neither
                    ' blank lines nor the Nothing that ends the file are stored. ReDim Preserve
                    ' grows the array by one slot for each kept line.
                    If strLine <> String.Empty Then
                        ReDim Preserve dataLines(numLines)
                        dataLines(numLines) = strLine
                        numLines = numLines + 1
                    End If

                Catch ex As IO.IOException
                    ' Setting strLine to Nothing ends the loop, and the cleared array then
                    ' triggers the "no readable data" warning. An empty file reaches the same
                    ' warning because the array was never allocated.
                    strLine = Nothing
                    dataLines = Nothing

                Catch ex As OutOfMemoryException

                End Try

            Loop Until strLine Is Nothing

            ' All lines are buffered before the reader is closed, so the grid is only touched
            ' after the file has been read.
            streamReader.Close()

            If dataLines Is Nothing Then
                Utilities.ShowWarningMessage("File has no readable data.")
                Return
            End If

            DataGridView1.SuspendLayout()

            For u As Integer = 0 To dataLines.Length - 1
                ' A line without the delimiter splits into a single element, so only the answer
                ' cell is set and the clue cell stays unset.
                Dim dataItems() As String = Split(dataLines(u), importDelimiter)

                Dim dataRow As New DataGridViewRow
                dataRow.MinimumHeight = 28
                dataRow.CreateCells(DataGridView1)

                Dim numItems As Integer = dataItems.Length

                For x As Integer = 0 To dataItems.Length - 1
                    Select Case x
                        Case 0
                            dataRow.Cells(2).Value = dataItems(x).Trim
                            Continue For
                        Case 1
                            dataRow.Cells(4).Value = dataItems(x).Trim
                            Continue For
                    End Select
                Next

                dataRow.Cells(1).Value = CBool("True")
                dataRow.Cells(5).Value = "Any"
                DataGridView1.Rows.Add(dataRow)
            Next

            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = My.Resources.Resources.Image16
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(5).Value = "Any"

            DataGridView1.ResumeLayout()
            UpdateRowsForeColor()

            UpdateIndexing()
            m_activeItemCount = DataGridView1.Rows.Count - 1
            UpdateItemCounts()
            EnableCommands()
            DataChanged()
        Finally
            m_blockControlEvents = False
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lets through only A, N and Y in either case and the digits 1 to 7. Every other key,
    ''' Backspace included, is suppressed by setting Handled.
    ''' </summary>
    Private Sub CurrentComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CurrentComboBox.KeyPress
        If Char.ToUpper(e.KeyChar) = "A"c Or Char.ToUpper(e.KeyChar) = "N"c Or Char.ToUpper(e.KeyChar) = "Y"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The exact text "any" and numeric text are kept, with numeric text cut to its first
    ''' character; for example "35" becomes "3". Any other text is replaced by "Any".
    ''' </summary>
    Private Sub CurrentComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurrentComboBox.Leave
        Dim numText As String = CurrentComboBox.Text

        If numText = "any" Or IsNumeric(numText) Then
            If IsNumeric(numText) Then
                If numText.Length > 1 Then
                    CurrentComboBox.Text = numText.Substring(0, 1)
                End If
            End If
        Else
            CurrentComboBox.Text = "Any"
        End If
    End Sub

End Class

''' <summary>
''' Holds three text fields, a font and a color, and is written and read through XmlUtilities under
''' the name "Fields". Each instance creates its own 12-point default font in the constructor and
''' disposes it when disposed. ReadProperties returns True regardless of what was read.
''' </summary>
<System.Serializable()> Public Class FieldProperties
    Implements IDisposable

    Private _field1 As String = String.Empty
    Private _field2 As String = String.Empty
    Private _field3 As String = String.Empty
    Private _fieldfont As System.Drawing.Font
    Private _fieldColor As System.Drawing.Color = System.Drawing.Color.Black

    <Browsable(True)> Public Property Field1() As String
        Get
            Return Me._field1
        End Get
        Set(ByVal Value As String)
            Me._field1 = Value
        End Set
    End Property

    <Browsable(True)> Public Property Field2() As String
        Get
            Return Me._field2
        End Get
        Set(ByVal Value As String)
            Me._field2 = Value
        End Set
    End Property

    <Browsable(True)> Public Property Field3() As String
        Get
            Return Me._field3
        End Get
        Set(ByVal Value As String)
            Me._field3 = Value
        End Set
    End Property

    <Browsable(True)> Public Property FieldFont() As System.Drawing.Font
        Get
            Return Me._fieldfont
        End Get
        Set(ByVal Value As System.Drawing.Font)
            Me._fieldfont = Value
        End Set
    End Property

    <Browsable(True)> Public Property FieldColor() As System.Drawing.Color
        Get
            Return Me._fieldColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me._fieldColor = Value
        End Set
    End Property

    Public Sub New()
        ' Assigning FieldFont later simply replaces the reference; the setter does not dispose the
        ' font it replaces.
        FieldFont = FontUtilities.GetDefaultTextFont(12.0F)
    End Sub

    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer IsNot Nothing Then
            ' The writer returned by XmlUtilities replaces the caller's reference and is handed
            ' back for chaining.
            writer = XmlUtilities.WriteProperties(writer, Me, "Fields")
        End If

        Return writer
    End Function

    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "Fields")
        Return True
    End Function

    Private disposedValue As Boolean = False 'To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' disposedValue keeps the font from being disposed twice. The font is released only on the
        ' explicit Dispose path, not when disposing is False.
        If Not Me.disposedValue Then
            If disposing Then
                If FieldFont IsNot Nothing Then
                    FieldFont.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This Class implements IDisposable.  This code correctly implements the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class

''' <summary>
''' Holds the footer's visibility, its padding (default 20) and a nested FieldProperties. Writing
''' wraps the footer's own properties and the nested fields in one element named by the prefix.
''' Reading takes the footer's properties first, then finds that element below the current node to
''' read the fields. Disposing the footer also disposes its fields and their font.
''' </summary>
<System.Serializable()> Public Class PageFooterProperties
    Implements IDisposable

    Private _visible As Boolean
    Private _padding As Integer = 20
    Private _fields As New FieldProperties

    Public Sub New()

    End Sub

    <Browsable(True)> Public Property Visible() As Boolean
        Get
            Return Me._visible
        End Get
        Set(ByVal Value As Boolean)
            Me._visible = Value
        End Set
    End Property

    <Browsable(True)> Public Property Padding() As Integer
        Get
            Return Me._padding
        End Get
        Set(ByVal Value As Integer)
            Me._padding = Value
        End Set
    End Property

    Public Property Fields() As FieldProperties
        Get
            Return Me._fields
        End Get
        Set(ByVal Value As FieldProperties)
            Me._fields = Value
        End Set
    End Property

    Public Function WriteProperties(ByVal writer As XmlTextWriter, ByVal prefix As String) As XmlTextWriter
        If writer IsNot Nothing Then
            ' The element uses the same namespace URI that GetWordListCollection also searches,
            ' and ReadProperties looks for its children in that namespace.
            writer.WriteStartElement(prefix, "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Me.Fields.WriteProperties(writer)
            writer.WriteEndElement()
        End If

        Return writer
    End Function

    Public Function ReadProperties(ByVal iterator As XPathNodeIterator, ByVal prefix As String) As Boolean
        ' A clone is passed so that XmlUtilities cannot move the caller's iterator, which is still
        ' needed to locate the child element below.
        XmlUtilities.ReadProperties(iterator.Clone, Me, prefix)
        ' Expects the iterator's current node to be the parent of the element named by prefix; the
        ' first such child is handed to Fields.
        Dim nodeIterator As XPathNodeIterator = iterator.Current.SelectChildren(prefix, "http://www.zallalor.com")
        nodeIterator.MoveNext()

        Dim fieldIterator As XPathNodeIterator = nodeIterator.Clone
        Me.Fields.ReadProperties(fieldIterator)

        Return True
    End Function

    Private disposedValue As Boolean = False 'To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Disposing the footer cascades to its FieldProperties, which in turn disposes its
                ' font.
                If _fields IsNot Nothing Then
                    _fields.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This Class implements IDisposable.  This code correctly implements the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
