''' <summary>
''' What the screens rest on from the DotNetBar stand-in: a game's view tabs and the data view's
''' commands run from their items.
''' </summary>
Public Class ScreenTests

    Private Shared Function ActiveFlags(ByVal game As UGameDoc) As Boolean()
        Return game.MyDataView.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow) _
            .Select(Function(r) CBool(r.Cells("ColumnActive").Value)).ToArray()
    End Function

    ''' <summary>
    ''' The main window's data command items run the active data view's commands, and follow
    ''' whether a data view is shown; Cut, Copy and Paste work on the cell being edited, which a click
    ''' on an item leaves in edit.
    ''' </summary>
    <Fact>
    Public Sub DataCommandItemsRunTheDataViewsHandlers()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Rhyming Words")
                   Workspace.ClickDataCommand("Deactivate All")
                   Assert.All(ActiveFlags(game), Sub(active) Assert.False(active))
                   Workspace.ClickDataCommand("Activate All")
                   Assert.All(ActiveFlags(game), Sub(active) Assert.True(active))

                   Dim grid As DataGridView = game.MyDataView.DataGridView1
                   Dim first As String = CStr(grid.Rows(0).Cells(2).Value), second As String = CStr(grid.Rows(1).Cells(2).Value)
                   Dim edit = Sub(row As Integer, start As Integer, length As Integer, command As String)
                                  If Not grid.IsCurrentCellInEditMode OrElse grid.CurrentCell.RowIndex <> row Then grid.CurrentCell = grid.Rows(row).Cells(2) : grid.BeginEdit(True)
                                  game.MyDataView.CurrentCellAYTTextBoxBase.Select(start, length)
                                  Workspace.ClickDataCommand(command)
                                  Assert.True(grid.IsCurrentCellInEditMode AndAlso game.MyDataView.CurrentCellAYTTextBoxBase.Focused)
                              End Sub
                   edit(0, 0, 2, "Cut")
                   edit(1, 0, 0, "Paste")
                   edit(1, second.Length + 1, 1, "Copy")
                   edit(1, 0, 0, "Paste")
                   grid.EndEdit()
                   Assert.Equal({first.Substring(2), second.Last() & first.Substring(0, 2) & second}, {CStr(grid.Rows(0).Cells(2).Value), CStr(grid.Rows(1).Cells(2).Value)})

                   game.TabControlViews.SelectedTabIndex = 1
                   Ui.Pump()
                   Assert.False(ws.ItemPanelDataCommands.Visible)
                   Assert.False(ws.ButtonItemActivateAll.Enabled)
               End Sub)
    End Sub

    ''' <summary>
    ''' Selecting the Card Sheet View tab after the data changed rebuilds the cards through
    ''' UGameDoc's SelectedTabChanging handler, from the active items only.
    ''' </summary>
    <Fact>
    Public Sub SelectingTheCardSheetTabBuildsTheCards()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Phonetic Alphabet")
                   Dim grid As DataGridView = game.MyDataView.DataGridView1
                   For i As Integer = 0 To grid.Rows.Count - 2
                       grid.Rows(i).Cells("ColumnActive").Value = i < 24
                   Next
                   Assert.True(game.MyDataView.CardSheetMustRedraw)
                   game.TabControlViews.SelectedTabIndex = 1
                   Ui.Pump()
                   Assert.Equal("Card Sheet View", game.CurrentView)
                   Assert.False(game.MyDataView.CardSheetMustRedraw)
                   Dim active As New HashSet(Of String)(grid.Rows.Cast(Of DataGridViewRow)().Take(24).Select(Function(r) CStr(r.Cells("ColumnAnswer").Value)))
                   Dim dealt As List(Of String) = Workspace.CardCells(game) _
                       .Where(Function(c) Not c.FreeCell AndAlso c.Answer <> String.Empty).Select(Function(c) c.Answer).ToList()
                   Assert.NotEmpty(dealt)
                   Assert.All(dealt, Sub(answer) Assert.Contains(answer, active))
               End Sub)
    End Sub

    ''' <summary>
    ''' Rows made by Insert Row Above and Insert Row Below, filled and ticked, go on the cards
    ''' (each gets the Column "Any" that the cards need).
    ''' </summary>
    <Fact>
    Public Sub InsertedRowsGoOnTheCards()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Phonetic Alphabet")
                   Dim grid As DataGridView = game.MyDataView.DataGridView1
                   For i As Integer = 0 To grid.Rows.Count - 2
                       grid.Rows(i).Cells("ColumnActive").Value = i < 22
                   Next
                   For Each insert In {Tuple.Create(ws.ButtonItemInsertRowAbove, 1, 1, "vimbal"), Tuple.Create(ws.ButtonItemInsertRowBelow, 3, 4, "wexlor")}
                       grid.Rows(insert.Item2).Selected = True
                       insert.Item1.RaiseClick()
                       grid.CurrentCell = grid.Rows(insert.Item3).Cells(2)
                       grid.BeginEdit(True)
                       grid.EditingControl.Text = insert.Item4
                       grid.EndEdit()
                       grid.Rows(insert.Item3).Cells("ColumnActive").Value = True
                   Next
                   Assert.Equal(29, grid.Rows.Count)
                   game.TabControlViews.SelectedTabIndex = 1
                   Ui.Pump()
                   Dim answers = Workspace.CardCells(game).Select(Function(c) c.Answer).ToList()
                   Assert.Contains("vimbal", answers)
                   Assert.Contains("wexlor", answers)
               End Sub)
    End Sub

    ''' <summary>
    ''' Typing into the grid of a second new game (a click in an Answer cell, keys, Tab and Enter:
    ''' over a row, then into the new row), ticking an Active box, Save As and Delete Row (one row,
    ''' then two) leave both item counts at what the grid holds; the Blank Word List counts none.
    ''' A Column cell cleared with Ctrl+0 goes back to "Any", and a game with an Answer so cleared
    ''' saves.
    ''' </summary>
    <Fact>
    Public Sub TypedRowsAndTickedBoxKeepTheItemCounts()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   AssertCountsMatchGrid(Workspace.NewGame("Blank Word List").MyDataView)
                   Dim view As UDataView = Workspace.NewGame("States and Capitals").MyDataView
                   Dim grid As DataGridView = view.DataGridView1
                   AssertCountsMatchGrid(view)
                   Ui.Click(grid, at:=Center(grid.GetCellDisplayRectangle(2, 0, False)))
                   Ui.Type("Maine" & vbCr)
                   Ui.Wheel(grid, -30)
                   For Each word As String In {"Utah", "Ohio"}
                       Ui.Click(grid, at:=Center(grid.GetCellDisplayRectangle(2, grid.NewRowIndex, False)))
                       Ui.Type(word & vbTab & vbCr)
                   Next
                   Ui.Click(grid, at:=Center(grid.GetCellDisplayRectangle(1, 49, False)))
                   Ui.AnswerFile(Workspace.TempFile("States.bng"))
                   ws.ButtonItemSaveAs.RaiseClick()
                   AssertCountsMatchGrid(view)
                   Assert.Equal({"Maine", "Utah", "Ohio", Nothing}, grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Index = 0 OrElse r.Index >= 50).Select(Function(r) CStr(r.Cells(2).Value)))
                   Assert.True(CBool(grid.Rows(49).Cells(1).Value))
                   For Each column As Integer In {5, 2}
                       grid.CurrentCell = grid.Rows(1).Cells(column)
                       Ui.PressControlZero(grid)
                   Next
                   Assert.Equal("Any", grid.Rows(1).Cells(5).Value)
                   ws.ButtonItemSave.RaiseClick()
                   For Each rows As Integer() In {({0}), ({1, 2})}
                       grid.ClearSelection()
                       Array.ForEach(rows, Sub(r) grid.Rows(r).Selected = True)
                       Workspace.ClickDataCommand("Delete Row")
                       AssertCountsMatchGrid(view)
                   Next
               End Sub)
    End Sub

    Private Shared Function Center(ByVal r As Rectangle) As Point
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    Private Shared Sub AssertCountsMatchGrid(ByVal view As UDataView)
        Dim rows As DataGridViewRow() = view.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToArray()
        Assert.Equal("Total Items:  " & rows.Length, view.LabelItemTotalItems.Text)
        Assert.Equal("Active Items:  " & rows.Count(Function(r) CBool(r.Cells(1).Value)), view.LabelItemActiveItems.Text)
    End Sub

End Class
