Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.PropertyEditors

''' <summary>
''' The options panes (MyPropertyGridCollection on the SmartPropertyGrid stand-in) of a math game's
''' data view, the card sheet and the call sheet, used as a user uses them in the main window.
''' </summary>
Public Class OptionsPaneTests

    ''' <summary>
    ''' A math game's pane lists its options with their shown values and comments; a range, a
    ''' distribution and the number of items (typed and by up/down) each regenerate the data grid.
    ''' </summary>
    <Fact>
    Public Sub MathOptionsListAndRegenerateTheDataGrid()
        Ui.Run(Sub()
                   Dim game As UGameDoc = NewGame("Basic Addition")
                   Dim view As UDataView = game.MyDataView
                   Dim grid As MyPropertyGridCollection = view.MyPropertyGrid
                   Assert.Equal({"Basic Addition Options"}, Names(grid.FirstProperty))
                   Assert.Equal({"Number of Data Items", "Active Data Item Lock", "Addend 1", "Addend 2", "Limit Sums"}, Names(Row(grid, "Basic Addition Options").Children))
                   Assert.Equal({"Range High", "Range Low", "Distribution"}, Names(Row(grid, "Basic Addition Options", "Addend 1").Children))
                   Dim distribution As PropertyEnumerator = Row(grid, "Basic Addition Options", "Addend 1", "Distribution")
                   Assert.Equal({"Normal", "Balanced"}, distribution.Property.Value.GetDisplayedValues())
                   Assert.Equal("Normal", distribution.Property.Value.DisplayString)
                   Dim count As PropertyEnumerator = Row(grid, "Basic Addition Options", "Number of Data Items")
                   grid.SelectProperty(count)
                   Assert.Contains("Range 10 to 100.", grid.CommentText)

                   Assert.True(count.Property.Value.SetValue("12"))
                   Assert.Equal(12, Clues(view).Count)
                   grid.PressPropertyUpDown(count, PropertyUpDownEventArgs.UpDownButtons.up)
                   Assert.Equal("13", count.Property.Value.DisplayString)
                   Assert.Equal(13, Clues(view).Count)

                   ' Each edit is written to the game and regenerates the grid (the mark is gone).
                   Dim generator As AdditionGame = CType(view.GameGenerator, AdditionGame)
                   For Each edit As Tuple(Of String, Object) In {Tuple.Create("Range Low", CObj("7")), Tuple.Create("Range High", CObj(8L)), Tuple.Create("Distribution", CObj("Balanced"))}
                       MarkFirstRow(view)
                       Assert.True(Row(grid, "Basic Addition Options", "Addend 1", edit.Item1).Property.Value.SetValue(edit.Item2))
                       Assert.NotEqual("mark", view.DataGridView1.Rows(0).Cells(2).Value)
                   Next
                   Assert.Equal(7L, generator.Addend1.RangeLow)
                   Assert.Equal(Enumerations.DistributionEnumeration.Balanced, generator.Addend1.Distribution)
                   Assert.All(Clues(view), Sub(clue) Assert.Contains(clue.Split(" "c)(0), {"7", "8"}))
                   Assert.Equal(13, Clues(view).Count)
                   Discard(game)
               End Sub)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' Quick Facts: the operations flags row and the values' drop-down editor (ticked in its list,
    ''' then OK) change what is generated; too few values to fill the set warn of duplicates.
    ''' </summary>
    <Fact>
    Public Sub EditorAndFlagsOptionsChangeWhatIsGenerated()
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   Dim game As UGameDoc = NewGame("Quick Facts")
                   Dim view As UDataView = game.MyDataView
                   Dim grid As MyPropertyGridCollection = view.MyPropertyGrid
                   Dim operation As PropertyEnumerator = Row(grid, "Quick Facts Options", "Operation")
                   Assert.True(operation.Property.Value.SetValue(Enumerations.QuickFactsOperationEnumeration.Multiplication))
                   Assert.Equal("Multiplication", operation.Property.Value.DisplayString)
                   Assert.All(Clues(view), Sub(clue) Assert.Contains(" " & Global.ZallaLor.SchoolhouseBingo3.My.Resources.SymbolMultiplication & " ", clue))

                   ' 3 first values x 9 second values give 27 problems for 30 items.
                   Dim first As PropertyEnumerator = Row(grid, "Quick Facts Options", "First Value")
                   WhenDropDownOpens(Sub(control)
                                         Dim editor As EditorQuickFactsControl = CType(control, EditorQuickFactsControl)
                                         For i As Integer = 0 To editor.checkList.Items.Count - 1
                                             editor.checkList.SetItemChecked(i, {"2", "3", "4"}.Contains(CStr(editor.checkList.Items(i))))
                                         Next
                                         editor.ButtonOk.PerformClick()
                                     End Sub)
                   Ui.AnswerMessage("OK", seen)
                   grid.ClickPropertyButton(first)
                   Assert.Equal("2|3|4", CType(view.GameGenerator, QuickFactsGame).FirstValue)
                   Assert.Equal("2|3|4", first.Property.Value.DisplayString)
                   Assert.All(Clues(view), Sub(clue) Assert.Contains(clue.Split(" "c)(0), {"2", "3", "4"}))
                   Discard(game)
               End Sub)
        Assert.True(Ui.AllAnswered())
        Assert.Equal({"Generated question set has duplicates."}, seen)
    End Sub

    ''' <summary>
    ''' The card sheet's options: card size by up/down, free cell, visible elements and the item
    ''' font through its edit button (the font dialog) change the cards and rebuild the pages.
    ''' </summary>
    <Fact>
    Public Sub CardSheetOptionsRedrawTheCards()
        Ui.Run(Sub()
                   Dim game As UGameDoc = NewGame("Classic Bingo (1-75)")
                   game.TabControlViews.SelectedTabIndex = 1
                   Dim card As UCardView = game.MyCardSheetView
                   Dim grid As MyPropertyGridCollection = card.MyPropertyGrid
                   Assert.Equal({"Card Sheets", "Card Size", "Card Items", "Free Cell", "Column Headers", "Card Grid", "Card Header"}, Names(grid.FirstProperty))
                   Assert.Equal(5, Table(card).Columns.Count)
                   Assert.Single(Cells(card), Function(c) c.FreeCell)

                   grid.PressPropertyUpDown(Row(grid, "Card Size", "Card Columns"), PropertyUpDownEventArgs.UpDownButtons.down)
                   Assert.Equal(4, card.MyProperties.CardSize.CardColumns)
                   Assert.Equal(4, Table(card).Columns.Count)

                   Assert.True(Row(grid, "Free Cell", "Visible").Property.Value.SetValue(False))
                   Assert.DoesNotContain(Cells(card), Function(c) c.FreeCell)

                   Assert.True(Row(grid, "Card Items", "Visible Elements").Property.Value.SetValue("Clues"))
                   Assert.Equal(Enumerations.VisibleElementEnumeration.Clues, card.MyProperties.CardItems.VisibleElements)
                   Assert.All(Cells(card).Where(Function(c) c.Clue <> ""), Sub(c) Assert.Equal(Enumerations.VisibleElementEnumeration.Clues, c.VisibleElement))

                   Dim page As CardPage = card.Pages(0)
                   Ui.Answer(Of FormFontDialog)(Sub(dialog) dialog.ComboBoxExSizes.SelectedItem = 20, DialogResult.OK)
                   Dim font As PropertyEnumerator = Row(grid, "Card Items", "Font")
                   grid.ClickPropertyButton(font)
                   Assert.Equal(20.0F, card.MyProperties.CardItems.ItemFont.Size)
                   Assert.Contains(", 20, ", font.Property.Value.DisplayString)
                   Assert.NotSame(page, card.Pages(0))
                   Discard(game)
               End Sub)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' The call sheet's options (number of call items from its list, sorted order, columns by up/down)
''' redraw it.
    ''' </summary>
    <Fact>
    Public Sub CallSheetOptionsRedrawTheCallSheet()
        Ui.Run(Sub()
                   Dim game As UGameDoc = NewGame("Basic Multiplication")
                   game.TabControlViews.SelectedTabIndex = 1
                   Assert.True(Row(game.MyCardSheetView.MyPropertyGrid, "Card Items", "Visible Elements").Property.Value.SetValue("Clues"))
                   game.TabControlViews.SelectedTabIndex = 2
                   Dim calls As UCallView = game.MyCallSheetView
                   Dim grid As MyPropertyGridCollection = calls.MyPropertyGrid
                   Dim active As Integer = calls.CallItems.Count
                   Assert.Equal(2, calls.Pages(0).Columns.Count)

                   Assert.True(Row(grid, "Call Sheet", "Number of Call Items").Property.Value.SetValue("2 x Active"))
                   Assert.Equal(2 * active, calls.CallItems.Count)

                   ' With clues on the cards, the calls are sorted by answer; products such as 12
                   ' stand for more than one fact, and each fact is called once per set.
                   Assert.True(Row(grid, "Call Sheet", "Call Item Order").Property.Value.SetValue("Alphabetical"))
                   Assert.Equal(2 * active, calls.CallItems.Count)
                   Assert.All(calls.CallItems.GroupBy(Function(c) c.Clue), Sub(g) Assert.Equal(2, g.Count()))

                   grid.PressPropertyUpDown(Row(grid, "Call Sheet", "Number of Columns"), PropertyUpDownEventArgs.UpDownButtons.up)
                   Assert.Equal(3, calls.MyProperties.Columns)
                   Assert.Equal(3, calls.Pages(0).Columns.Count)
                   Discard(game)
               End Sub)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' A value outside a validator's bounds, or text that is no number, is refused: the option
    ''' keeps its value and nothing is regenerated; an up/down press past the bound is refused too.
    ''' </summary>
    <Fact>
    Public Sub ValuesOutsideTheBoundsAreRefused()
        Ui.Run(Sub()
                   Dim game As UGameDoc = NewGame("Basic Division")
                   Dim view As UDataView = game.MyDataView
                   Dim count As PropertyEnumerator = Row(view.MyPropertyGrid, "Basic Division Options", "Number of Data Items")
                   MarkFirstRow(view)
                   For Each refused As Object In {"101", 9, "ten"}
                       Assert.False(count.Property.Value.SetValue(refused))
                   Next
                   Assert.Equal(30, view.GameGenerator.NumberOfQuestions)
                   Assert.Equal("mark", view.DataGridView1.Rows(0).Cells(2).Value)

                   Dim grid As MyPropertyGridCollection = game.MyCardSheetView.MyPropertyGrid
                   Dim rows As PropertyEnumerator = Row(grid, "Card Size", "Card Rows")
                   Assert.True(rows.Property.Value.SetValue(7))
                   grid.PressPropertyUpDown(rows, PropertyUpDownEventArgs.UpDownButtons.up)
                   Assert.Equal(7, game.MyCardSheetView.MyProperties.CardSize.CardRows)
                   Discard(game)
               End Sub)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' Collapsed options stay collapsed in the next game: the data view saves them with its
    ''' options file and the card sheet in the settings when the game closes, and a new game's
    ''' panes apply them (nested categories too); the rest stay expanded.
    ''' </summary>
    <Fact>
    Public Sub OptionsExpansionIsSavedAndRestored()
        Ui.Run(Sub()
                   Dim game As UGameDoc = NewGame("Basic Subtraction")
                   Dim dataGrid As MyPropertyGridCollection = game.MyDataView.MyPropertyGrid
                   dataGrid.ExpandProperty(Row(dataGrid, "Basic Subtraction Options", "Subtrahend"), False)
                   Dim cardGrid As MyPropertyGridCollection = game.MyCardSheetView.MyPropertyGrid
                   cardGrid.ExpandProperty(Row(cardGrid, "Free Cell"), False)
                   cardGrid.ExpandProperty(Row(cardGrid, "Card Grid", "Border"), False)
                   Discard(game, True)

                   game = NewGame("Basic Subtraction")
                   dataGrid = game.MyDataView.MyPropertyGrid
                   Assert.False(Row(dataGrid, "Basic Subtraction Options", "Subtrahend").Property.Expanded)
                   Assert.True(Row(dataGrid, "Basic Subtraction Options", "Minuend").Property.Expanded)
                   Assert.True(Row(dataGrid, "Basic Subtraction Options", "Limit Differences").Property.Expanded)
                   cardGrid = game.MyCardSheetView.MyPropertyGrid
                   Assert.False(Row(cardGrid, "Free Cell").Property.Expanded)
                   Assert.False(Row(cardGrid, "Card Grid", "Border").Property.Expanded)
                   Assert.True(Row(cardGrid, "Card Grid").Property.Expanded)
                   Assert.True(Row(cardGrid, "Card Grid", "Grid Lines").Property.Expanded)
                   cardGrid.ExpandAllProperties(True)
                   Discard(game)
               End Sub)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' The top row of each view's options pane shows all its items: the "Save options on close"
    ''' tick box is visible and inside the pane. An item without a picture shows the picture column's
    ''' blank placeholder.
    ''' </summary>
    <Fact>
    Public Sub SaveOptionsOnCloseShowsInEachPane()
        Ui.Run(Sub()
                   Dim game As UGameDoc = NewGame("Basic Addition")
                   Dim panes As DevComponents.DotNetBar.ItemPanel() = {game.MyDataView.ItemPanelOptions, game.MyCardSheetView.ItemPanelOptions, game.MyCallSheetView.ItemPanelOptions}
                   For i As Integer = 0 To 2
                       game.TabControlViews.SelectedTabIndex = i
                       Ui.Pump()
                       Dim box As Control = Ui.AllControls(panes(i)).First(Function(c) c.Text = "Save options on close")
                       Assert.True(box.Visible)
                       Assert.True(panes(i).ClientRectangle.Contains(panes(i).RectangleToClient(box.RectangleToScreen(box.ClientRectangle))))
                   Next
                   Dim picture As DataGridViewCell = game.MyDataView.DataGridView1.Rows(0).Cells("ColumnPicture")
                   Assert.Null(picture.Value)
                   Assert.IsAssignableFrom(Of Image)(picture.FormattedValue)
                   Discard(game)
               End Sub)
        Assert.True(Ui.AllAnswered())
    End Sub

#Region " Helpers "

    ''' <summary>Makes a game through the main window's New command.</summary>
    Private Shared Function NewGame(ByVal name As String) As UGameDoc
        Dim ws As FormWorkspace = Workspace.Main()
        Ui.Answer(Of FormNewGame)(Sub(f)
                                      f.TreeViewGames.SelectedNode = f.TreeViewGames.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(n.Nodes.Cast(Of TreeNode)())).First(Function(n) n.Text = name)
                                      f.ButtonOk.PerformClick()
                                  End Sub, DialogResult.OK)
        ws.NewGame()
        Return ws.ActiveGame
    End Function

    ''' <summary>
    ''' Closes a game unsaved, and without saving its options unless asked for the data view's (the
    ''' options' expansion is saved either way), so later games start from the defaults.
    ''' </summary>
    Private Shared Sub Discard(ByVal game As UGameDoc, Optional ByVal saveDataOptions As Boolean = False)
        game.MyDataView.CheckBoxItemSaveOptions.Checked = saveDataOptions
        game.MyCardSheetView.CheckBoxItemSaveOptions.Checked = False
        game.MyCallSheetView.CheckBoxItemSaveOptions.Checked = False
        If game.GameIsChanged Then Ui.AnswerMessage("No")
        Workspace.Main().CloseGame(game)
        Workspace.Main().AppSettings.DataViewSaveOptions = True
        Workspace.Main().AppSettings.CardSheetSaveOptions = True
        Workspace.Main().AppSettings.CallSheetSaveOptions = True
    End Sub

    ''' <summary>The row reached by following display names down from the top level.</summary>
    Private Shared Function Row(ByVal grid As MyPropertyGridCollection, ByVal ParamArray path As String()) As PropertyEnumerator
        Dim e As PropertyEnumerator = grid.FirstProperty.GetSiblingEnumerator()
        For i As Integer = 0 To path.Length - 1
            If i > 0 Then e = e.Children
            While e <> e.RightBound AndAlso e.Property.DisplayName <> path(i)
                e.MoveNext()
            End While
            Assert.True(e <> e.RightBound, "No option " & path(i))
        Next
        Return e
    End Function

    ''' <summary>The display names of a row and its following siblings.</summary>
    Private Shared Function Names(ByVal start As PropertyEnumerator) As String()
        Dim result As New List(Of String)
        Dim e As PropertyEnumerator = start.GetSiblingEnumerator()
        While e <> e.RightBound
            result.Add(e.Property.DisplayName)
            e.MoveNext()
        End While
        Return result.ToArray()
    End Function

    Private Shared Sub MarkFirstRow(ByVal view As UDataView)
        view.DataGridView1.Rows(0).Cells(2).Value = "mark"
    End Sub

    Private Shared Function Clues(ByVal view As UDataView) As List(Of String)
        Return view.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(4).Value)).ToList()
    End Function

    Private Shared Function Table(ByVal card As UCardView) As CardTable
        Return card.Pages(0).CardTables(0)
    End Function

    Private Shared Function Cells(ByVal card As UCardView) As List(Of CardTableCell)
        Return Table(card).Columns.Cast(Of CardTableColumn)().SelectMany(Function(c) c.Cells.Cast(Of CardTableCell)()).ToList()
    End Function

    ''' <summary>
    ''' Works the control of the editor's drop-down once it is open (the call that opens it blocks).
    ''' </summary>
    Private Shared Sub WhenDropDownOpens(ByVal work As Action(Of Control))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms(MyPropertyGridCollection.DropDownFormName)
                               If f Is Nothing OrElse Not f.Visible Then Return
                               t.Stop()
                               work(f.Controls(0))
                           End Sub
        t.Start()
    End Sub

#End Region

End Class
