' Builds and edits a game's item list inside a docked user control. A generator chosen by game
' type and name produces a GameDataCollection. ShowData copies it into a seven-column grid
' (number, active, answer, picture, clue, column, tag), and UpdateGameData or
' AcquireActiveGameData read the grid back into new collections. The active-item count is shared
' by the constructors, Generate, ShowData and UpdateActiveCount, and is recounted from the grid
' after each refill. For math games a property grid raises generate and edit events that call
' Generate. Constructors run InitializeComponent before font and grid setup, and LoadForm last.
Imports DevComponents.DotNetBar
Imports ZallaLor.SchoolhouseBingo3.EventArguments
Imports ZallaLor.SchoolhouseBingo3.GameDataCollection
Imports System.ComponentModel

Partial Public Class UDataView
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Created for every instance, and LoadForm subscribes its generate and edit events for all
    ''' game types, but it is only placed on the panel and loaded with the generator for math games.
    ''' </summary>
    Public WithEvents MyPropertyGrid As New MyPropertyGridCollection
    Public WithEvents CurrentCellAYTTextBoxBase As TextBoxBase
    Public WithEvents CurrentComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx

    'Public event now passes sender to handler 7/29/2013

    Private m_blockControlEvents As Boolean = True
    ''' <summary>
    ''' This flag and the control-event flag above both start True, so everything done during
    ''' construction counts as loading. Both are cleared only in the Load handler, and ShowData
    ''' raises the event flag again while it rebuilds rows.
    ''' </summary>
    Private m_isLoading As Boolean = True
    Private m_gameType As String = String.Empty

    ''' <summary>
    ''' Default constructor: no generator is created, the options bar stays hidden, and the grid
    ''' holds only its placeholder row, whose number, default image and "Any" column are filled in
    ''' below.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.

        InitializeComponent()

        InitializeFonts()

        InitializeGrid()

        Bar1.Visible = False

        Dock = DockStyle.Fill

        ' Add any initialization after the InitializeComponent() call.
        DataGridView1.Rows(0).Cells(0).Value = "1"
        DataGridView1.Rows(0).Cells(3).Value = My.Resources.Image16
        DataGridView1.Rows(0).Cells(5).Value = "Any"
        UpdateRowActiveForeColor(False, 0)

        ' LoadForm runs last, after fonts and grid exist, and wires the property grid's events.
        LoadForm()

    End Sub

    ''' <summary>
    ''' Chooses the generator and first data set, then activates a starting number of items: 75 for
    ''' classic, otherwise five more than the required minimum. For example, a minimum of 24 gives
    ''' 29, so SetItemActivation marks the first 29 items of GameData active and the rest inactive.
    ''' </summary>
    Public Sub New(ByVal gameName As String, gameType As String, minActiveItemsRequired As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeFonts()

        InitializeGrid()

        Dock = DockStyle.Fill

        'Add any initialization after the InitializeComponent() call.
        AddGameGenerator(gameName, gameType)

        If gameType = "classic" Then
            m_activeItemCount = 75
        Else
            m_activeItemCount = minActiveItemsRequired + 5
        End If
        SetItemActivation(m_activeItemCount)
        ' Counted from the grid, which ShowData fills and recounts: a list with no items shows 0.
        m_activeItemCount = GetItemActivationCount()
        UpdateItemCounts()

        ' Only math games expose generator options: the workspace's Generate button is enabled and
        ' the options bar shows the property grid bound to the generator. Every other type hides
        ' the bar and disables the button.
        If gameType = "math" Then
            FormWorkspace.ButtonItemGenerate.Enabled = True
            Bar1.Visible = True
            Me.PanelPropertyGrid.Controls.Add(MyPropertyGrid)
            Me.MyPropertyGrid.LoadProperties(Me.GameGenerator)
        Else
            Bar1.Visible = False
            FormWorkspace.ButtonItemGenerate.Enabled = False
        End If

        LoadForm()

    End Sub

    ''' <summary>
    ''' Each font is a new instance built from the system message-box font's name, size and style;
    ''' the bar uses the same face at 14 points and the item panel at 11.
    ''' </summary>
    Private Sub InitializeFonts()
        Dim mboxFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(mboxFont.Name, mboxFont.Size, mboxFont.Style)
        MySuperTooltip1.DefaultFont = New Font(mboxFont.Name, mboxFont.Size, mboxFont.Style)
        Bar1.Font = New Font(Me.Font.Name, 14, FontStyle.Regular)
        Bar1.CaptionForeColor = FormWorkspace.StyleManager1.MetroColorParameters.BaseColor
        ItemPanelOptions.Font = Me.Font
        ItemPanel1.Font = New Font(Me.Font.Name, 11, FontStyle.Regular)
    End Sub


    ''' <summary>
    ''' Column 5 must be the DotNetBar combo column, or the DirectCast throws; its choices are "Any"
    ''' and 1 to 7. The 28-pixel minimum here reaches only rows present now, so ShowData sets it
    ''' again on every row it builds.
    ''' </summary>
    Private Sub InitializeGrid()

        Me.DataGridView1.Font = FormWorkspace.AppSettings.DefaultDataGridFont

        Dim colCombo As DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn = DirectCast(DataGridView1.Columns(5), DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn)
        colCombo.Items.AddRange(GetComboItems())

        RefreshGridColors()

        For Each row As DataGridViewRow In DataGridView1.Rows
            row.MinimumHeight = 28
        Next

    End Sub

    ''' <summary>
    ''' Shared tail of both constructors: hooks the property grid's events, sizes the dock panel,
    ''' loads the spelling dictionary and sets command states. The save-options checkbox mirrors the
    ''' stored application setting.
    ''' </summary>
    Private Sub LoadForm()

        AddHandler MyPropertyGrid.OnGenerate, AddressOf OnGenerate
        AddHandler MyPropertyGrid.OnEdit, AddressOf OnEdit
        MyPropertyGrid.Setup()

        LoadDocking()
        SpellingUtilities.LoadSpellCheckDictionary()
        PrepareRapidSpell()
        DisableEditCommands()
        EnableCommands()
        EnableRowCommands()
        CheckBoxItemSaveOptions.Checked = FormWorkspace.AppSettings.DataViewSaveOptions

    End Sub

    ''' <summary>
    ''' Load is the first point after construction, so both loading flags are cleared here rather
    ''' than in the constructors.
    ''' </summary>
    Private Sub UDataView_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_blockControlEvents = False
        m_isLoading = False
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Applies the workspace's Metro colours; header visual styles must be off or header back
    ''' colours are ignored. Column headers whose back colour is exactly RGB 240,240,240 keep their
    ''' own style, while all others get the canvas shade with black text.
    ''' </summary>
    Public Sub RefreshGridColors()

        DataGridView1.EnableHeadersVisualStyles = False
        DataGridView1.BorderStyle = Windows.Forms.BorderStyle.None
        DataGridView1.BackgroundColor = FormWorkspace.MetroCanvasShadeLight
        DataGridView1.RowsDefaultCellStyle.BackColor = Color.White
        DataGridView1.RowsDefaultCellStyle.SelectionBackColor = FormWorkspace.MetroBaseColorLighter
        DataGridView1.RowHeadersDefaultCellStyle.BackColor = FormWorkspace.MetroCanvasShadeLight
        DataGridView1.RowHeadersDefaultCellStyle.SelectionBackColor = FormWorkspace.MetroBaseColorLight1

        ' Each existing row header cell is coloured explicitly, since a cell's own style takes
        ' precedence over the grid's row-header default.
        For Each row As DataGridViewRow In DataGridView1.Rows
            row.HeaderCell.Style.BackColor = FormWorkspace.MetroCanvasShadeLight
            row.HeaderCell.Style.SelectionBackColor = FormWorkspace.MetroBaseColorLight1
        Next

        For Each col As DataGridViewColumn In DataGridView1.Columns
            If col.HeaderCell.Style.BackColor <> Color.FromArgb(240, 240, 240) Then
                col.HeaderCell.Style.BackColor = FormWorkspace.MetroCanvasShadeLight
                col.HeaderCell.Style.ForeColor = Color.Black
            End If
        Next

        DataGridView1.Refresh()

    End Sub

    ''' <summary>
    ''' Caps the dock panel at half the control's width and writes the cap back to the setting. With
    ''' a width of 800 and a stored 500, panel and setting both become 400; a stored 300 is used as
    ''' is.
    ''' </summary>
    Public Sub LoadDocking()
        Dim dockingHalf As Integer = CInt(Me.Width * 0.5)
        If FormWorkspace.AppSettings.DataOptionsWidth > dockingHalf Then
            Me.DockContainerItem1.Width = dockingHalf
            FormWorkspace.AppSettings.DataOptionsWidth = dockingHalf
        Else
            Me.DockContainerItem1.Width = FormWorkspace.AppSettings.DataOptionsWidth
        End If
    End Sub

    ''' <summary>
    ''' Only shrinks the panel on resize, never widens it. A width of 0 is skipped so the panel is
    ''' not forced down to 0 wide.
    ''' </summary>
    Private Sub AdjustDocking()
        If Me.Width > 0 Then
            Dim dockingHalf As Integer = CInt(Me.Width * 0.5)
            If Me.DockContainerItem1.Width > dockingHalf Then
                Me.DockContainerItem1.Width = dockingHalf
            End If
        End If
    End Sub

    ''' <summary>
    ''' Persists the user's panel width, but not while loading, so sizing during construction cannot
    ''' overwrite the stored width.
    ''' </summary>
    Private Sub Bar1_Resize(sender As Object, e As EventArgs) Handles Bar1.Resize
        If Not m_isLoading Then
            FormWorkspace.AppSettings.DataOptionsWidth = DockContainerItem1.Width
        End If
    End Sub

    Private Sub Bar1_MouseDown(sender As Object, e As MouseEventArgs) Handles Bar1.MouseDown
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub UDataView_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        AdjustDocking()
    End Sub

    ''' <summary>
    ''' Raises DataChangedEvent with this control as sender and marks the data and both sheets as
    ''' needing update and redraw.
    ''' </summary>
    Private Sub DataChanged()
        RaiseEvent DataChangedEvent(Me, New EventArgs)
        Me.DataRequiresUpdate = True
        Me.CardSheetMustRedraw = True
        Me.CallSheetMustRedraw = True
    End Sub

    Private Sub OnGenerate(sender As Object, e As MyEventArgs)
        Generate()
    End Sub

    ''' <summary>
    ''' Order matters here. The active count is read from the grid while it still shows the previous
    ''' data, applied to the first items of the new data, and only then is the grid refilled. For
    ''' example, 20 checked rows before generating make the first 20 new items active, unless the
    ''' generator locks the count to its number of questions.
    ''' </summary>
    Private Sub Generate()
        GameData = GameGenerator.AcquireData

        m_activeItemCount = GetItemActivation(m_gameType)
        SetItemActivation(m_activeItemCount)

        ShowData()
        DataChanged()
        CheckHasDuplicates()
    End Sub

    ''' <summary>
    ''' Classic gives 75. A generated game whose generator has options with LockActive set returns
    ''' its question count. Otherwise the function name in the ElseIf is its implicit return value,
    ''' still 0 there, so the last branch counts checked rows. The loop stops at RowCount - 2 to
    ''' leave out the new-row placeholder.
    ''' </summary>
    Private Function GetItemActivation(ByVal gameType As String) As Integer
        If gameType = "classic" Then
            Return 75
        ElseIf Me.IsGenerated AndAlso Me.GameGenerator.HasOptions AndAlso Me.GameGenerator.LockActive Then
            Return Me.GameGenerator.NumberOfQuestions
        ElseIf GetItemActivation = 0 Then
            Dim itemsAcivated As Integer = 0
            For row As Integer = 0 To Me.DataGridView1.RowCount - 2
                If CBool(Me.DataGridView1.Rows(row).Cells(1).FormattedValue) Then
                    itemsAcivated += 1
                End If
            Next
            Return itemsAcivated
        End If
    End Function

    ''' <summary>
    ''' Counts checked rows, skipping the last row, which is the new-row placeholder whenever
    ''' AllowUserToAddRows is on.
    ''' </summary>
    Private Function GetItemActivationCount() As Integer
        Dim itemsAcivated As Integer = 0
        For row As Integer = 0 To Me.DataGridView1.RowCount - 2
            If CBool(Me.DataGridView1.Rows(row).Cells(1).FormattedValue) Then
                itemsAcivated += 1
            End If
        Next
        Return itemsAcivated
    End Function

    ''' <summary>
    ''' Walks GameData in order and activates the first activeItemCount items. For example, 30 items
    ''' with a count of 25 leaves items 26 to 30 inactive, and a count of 0 or less deactivates all
    ''' of them.
    ''' </summary>
    Private Sub SetItemActivation(ByVal activeItemCount As Integer)
        Dim count As Integer

        For Each item As GameDataItem In Me.GameData
            count += 1
            If count <= activeItemCount Then
                item.Active = True
            Else
                item.Active = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the generator apply the edited options, then regenerates the data from them.
    ''' </summary>
    Private Sub OnEdit(ByVal sender As Object, ByVal e As ZallaLor.SchoolhouseBingo3.EventArguments.EditEventArgs)
        GameGenerator.OnEdit()
        Generate()
    End Sub

    ''' <summary>
    ''' Does nothing when no generator exists, as after the default constructor. Otherwise it
    ''' reports duplicates and returns focus to the grid.
    ''' </summary>
    Public Sub CheckHasDuplicates()
        If GameGenerator IsNot Nothing Then
            If GameGenerator.HasDuplicates Then
                Utilities.ShowInfoMessage(Me, "Generated question set has duplicates.")
                DataGridView1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Classic and math generators take no argument to AcquireData, while the vocabulary one is
    ''' given the game name. Math names must match one Case exactly; math games also set IsGenerated
    ''' and call LoadOptions before the first AcquireData. An unrecognised gameType leaves
    ''' GameGenerator unset and GameData at its empty default.
    ''' </summary>
    Private Sub AddGameGenerator(ByVal gameName As String, gameType As String)
        Select Case gameType
            Case "classic"
                GameGenerator = New ClassicBingoGame()
                GameData = GameGenerator.AcquireData()
                GameStyle = "classic"
            Case "vocab"
                GameGenerator = New VocabularyGame()
                GameGenerator.Name = gameName
                GameData = GameGenerator.AcquireData(gameName)
            Case "math"
                Me.IsGenerated = True
                Select Case gameName

                    '---------------------
                    ' math advanced, basic and telling time
                    '---------------------
                    Case "Telling Time"
                        GameGenerator = New TellingTimeGame()
                        GameGenerator.Name = "Telling Time"

                        '---------------------
                        ' math advanced
                        '---------------------
                    Case "Roman Numerals"
                        GameGenerator = New RomanNumeralsGame()
                        GameGenerator.Name = "Roman Numerals"

                    Case "Expanded Notation"
                        GameGenerator = New ExpandedNotationGame()
                        GameGenerator.Name = "Expanded Notation"

                    Case "Advanced Addition"
                        GameGenerator = New AdvancedAdditionGame()
                        GameGenerator.Name = "Advanced Addition"

                    Case "Advanced Subtraction"
                        GameGenerator = New AdvancedSubtractionGame()
                        GameGenerator.Name = "Advanced Subtraction"

                    Case "Advanced Multiplication"
                        GameGenerator = New AdvancedMultiplicationGame()
                        GameGenerator.Name = "Advanced Multiplication"

                    Case "Advanced Division"
                        GameGenerator = New AdvancedDivisionGame()
                        GameGenerator.Name = "Advanced Division"

                        '---------------------
                        ' math basic
                        '---------------------
                    Case "Basic Addition"
                        GameGenerator = New AdditionGame()
                        GameGenerator.Name = "Basic Addition"

                    Case "Doubles Addition"
                        GameGenerator = New AdditionDoublesGame()
                        GameGenerator.Name = "Doubles Addition"

                    Case "Basic Subtraction"
                        GameGenerator = New SubtractionGame()
                        GameGenerator.Name = "Basic Subtraction"

                    Case "Basic Multiplication"
                        GameGenerator = New MultiplicationGame()
                        GameGenerator.Name = "Basic Multiplication"

                    Case "Basic Division"
                        GameGenerator = New DivisionGame()
                        GameGenerator.Name = "Basic Division"

                        ' math facts
                    Case "Quick Facts"
                        GameGenerator = New QuickFactsGame()
                        GameGenerator.Name = "Quick Facts"

                        '---------------------------
                        'math extras
                        '---------------------------
                    Case "Fractions and Decimals"
                        GameGenerator = New FractionsDecimalsGame()
                        GameGenerator.Name = "Fractions and Decimals"

                    Case "Metric Measures"
                        GameGenerator = New MetricMeasuresGame()
                        GameGenerator.Name = "Metric Measures"

                    Case "Percent of Numbers"
                        GameGenerator = New PercentOfNumbersGame()
                        GameGenerator.Name = "Percent of Numbers"

                    Case "Rounding Numbers"
                        GameGenerator = New RoundingGame
                        GameGenerator.Name = "Rounding Numbers"

                End Select
                LoadOptions()
                GameData = GameGenerator.AcquireData()
        End Select
    End Sub

    ''' <summary>
    ''' An empty GameData leaves the grid untouched. Otherwise the grid is rebuilt row by row,
    ''' numbered from 1, with an image only where the item has one.
    ''' </summary>
    Public Sub ShowData()
        If GameData.Count > 0 Then
            Dim dataItem As GameDataItem
            Dim row As DataGridViewRow
            Dim count As Integer
            ' Raised while rows are cleared and added, and lowered once the placeholder row is
            ' filled.
            m_blockControlEvents = True
            Me.DataGridView1.Rows.Clear()
            ' Rows are added with the new-row placeholder disabled; it is turned back on
            ' afterwards so it becomes the last row.
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.SuspendLayout()
            For i As Integer = 0 To GameData.Count - 1
                dataItem = GameData(i)
                row = New DataGridViewRow()
                count += 1
                row.MinimumHeight = 28
                row.CreateCells(DataGridView1)
                row.Cells(0).Value = count
                row.Cells(1).Value = dataItem.Active
                row.Cells(2).Value = dataItem.Answer

                'Image
                If dataItem.Picture IsNot Nothing Then
                    row.Cells(3).Value = dataItem.Picture
                End If

                row.Cells(4).Value = dataItem.Clue
                row.Cells(5).Value = dataItem.SelectedColumn
                row.Cells(6).Value = dataItem.Tag

                Me.DataGridView1.Rows.Add(row)
            Next
            Me.DataGridView1.ResumeLayout()
            Me.DataGridView1.AllowUserToAddRows = True

            ' The placeholder is numbered one past the items: with 30 items Rows.Count is 31, so
            ' it shows 31. It also gets the default image and "Any" column, like the default
            ' constructor's first row.
            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count() - 1).Cells(0).Value = Me.DataGridView1.Rows.Count()
            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count() - 1).Cells(3).Value = My.Resources.Image16
            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count() - 1).Cells(5).Value = "Any"

            m_blockControlEvents = False
            UpdateRowsForeColor()

            ' Recounted from the rows just written, so the label reflects this data set.
            m_activeItemCount = GetItemActivationCount()
            UpdateItemCounts()
            EnableCommands()
        End If
    End Sub

    ''' <summary>
    ''' Only Yes copies; No and Cancel leave the grid alone. Every row, the placeholder included,
    ''' gets its answer as clue, and an answer that is not a String becomes Nothing.
    ''' </summary>
    Private Sub CopyAnswersToClues()
        If Utilities.ShowQuestionMessageYesNoCancel(Me, "Are you sure you want to copy the data in the answers column to the clues column? Any data in the clues column will be overwritten.") = DialogResult.Yes Then
            For Each row As DataGridViewRow In DataGridView1.Rows
                row.Cells(4).Value = TryCast(row.Cells(2).Value, String)
            Next
        End If
    End Sub

    Private Function GetComboItems() As String()
        Dim comboItems() As String = {"Any", "1", "2", "3", "4", "5", "6", "7"}
        Return comboItems
    End Function

    ''' <summary>
    ''' Builds a new collection from checked rows only, in grid order, without touching GameData.
    ''' The column value comes from the combo's displayed text.
    ''' </summary>
    Public Function AcquireActiveGameData() As GameDataCollection
        Dim data As New GameDataCollection
        Dim dataItem As GameDataItem
        For Each row As DataGridViewRow In DataGridView1.Rows
            If CBool(row.Cells(1).FormattedValue) Then
                dataItem = New GameDataItem()
                dataItem.Answer = TryCast(row.Cells(2).Value, String)
                dataItem.Clue = TryCast(row.Cells(4).Value, String)
                dataItem.Picture = ImageUtilities.CopyImage(CType(row.Cells(3).Value, Image))
                dataItem.SelectedColumn = CType(row.Cells(5).FormattedValue, String)
                dataItem.Tag = CType(row.Cells(6).Value, String)
                data.Add(dataItem)
            End If
        Next
        Return data
    End Function

    ''' <summary>
    ''' Commits any cell still being edited so the value being typed is included. Then it replaces
    ''' GameData with every non-placeholder row, active or not, keeping each row's Active flag.
    ''' </summary>
    Public Sub UpdateGameData()
        Dim data As New GameDataCollection
        Dim dataItem As GameDataItem

        Me.DataGridView1.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
        Me.DataGridView1.EndEdit()

        For Each row As DataGridViewRow In DataGridView1.Rows
            If Not row.IsNewRow Then
                dataItem = New GameDataItem()
                dataItem.Active = CBool(row.Cells(1).FormattedValue)
                dataItem.Answer = TryCast(row.Cells(2).Value, String)
                dataItem.Clue = TryCast(row.Cells(4).Value, String)
                dataItem.Picture = ImageUtilities.CopyImage(CType(row.Cells(3).Value, Image))
                dataItem.SelectedColumn = CType(row.Cells(5).FormattedValue, String)
                dataItem.Tag = CType(row.Cells(6).Value, String)
                data.Add(dataItem)
            End If
        Next
        GameData = data
    End Sub

    ''' <summary>
    ''' Adjusts the count by one for a single checkbox toggle instead of recounting the grid, so it
    ''' must be called exactly once per change with the new state.
    ''' </summary>
    Private Sub UpdateActiveCount(ByVal active As Boolean)
        If active Then
            m_activeItemCount += 1
        Else
            m_activeItemCount -= 1
        End If
        LabelItemActiveItems.Text = "Active Items:  " & m_activeItemCount
    End Sub

    ''' <summary>
    ''' The dialog starts at the current count and is capped at Rows.Count - 1, the item rows
    ''' without the placeholder. On OK the chosen count goes to random or ordered activation by
    ''' radio button; Cancel changes nothing.
    ''' </summary>
    Public Sub EditItemActivation()
        Using form As New FormDataSelection()
            form.NumericUpDownSelect.Value = m_activeItemCount
            form.NumericUpDownSelect.Maximum = DataGridView1.Rows.Count() - 1

            Dim result As DialogResult = form.ShowDialog()
            If result = DialogResult.OK Then
                Dim itemCount As Integer = Convert.ToInt32(form.NumericUpDownSelect.Value)
                If form.RadioButtonRandom.Checked Then
                    ItemActivationRandom(itemCount)
                Else
                    ItemActivationOrdered(itemCount)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Starts as an empty collection, so ShowData's Count check works before any generator has run.
    ''' </summary>
    Friend Property GameData() As GameDataCollection = New GameDataCollection
    Public Property GameGenerator As Game
    <Browsable(True)> Public Property GameStyle As String = String.Empty
    Public Property IsGenerated As Boolean
    Public Property DataRequiresUpdate As Boolean
    ''' <summary>
    ''' Both sheets start flagged for redraw, and DataChanged sets them again.
    ''' </summary>
    Public Property CardSheetMustRedraw As Boolean = True
    Public Property CallSheetMustRedraw As Boolean = True


End Class
