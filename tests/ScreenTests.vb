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
    ''' whether a data view is shown.
    ''' </summary>
    <Fact>
    Public Sub DataCommandItemsRunTheDataViewsHandlers()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Rhyming Words")
                   ws.ButtonItemDeactivateAll.RaiseClick()
                   Assert.All(ActiveFlags(game), Sub(active) Assert.False(active))
                   ws.ButtonItemActivateAll.RaiseClick()
                   Assert.All(ActiveFlags(game), Sub(active) Assert.True(active))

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
                   Dim dealt As List(Of String) = game.MyCardSheetView.Pages.Cast(Of CardPage)().SelectMany(Function(p) p.CardTables.Cast(Of CardTable)()) _
                       .SelectMany(Function(t) t.Columns.Cast(Of CardTableColumn)()).SelectMany(Function(c) c.Cells.Cast(Of CardTableCell)()) _
                       .Where(Function(c) Not c.FreeCell AndAlso c.Answer <> String.Empty).Select(Function(c) c.Answer).ToList()
                   Assert.NotEmpty(dealt)
                   Assert.All(dealt, Sub(answer) Assert.Contains(answer, active))
               End Sub)
    End Sub

    ''' <summary>
    ''' Typing into the grid of a second new game (a click in an Answer cell, keys, Tab and Enter:
    ''' over a row, then into the new row), ticking an Active box and Save As leave both item counts
    ''' at what the grid holds.
    ''' </summary>
    <Fact>
    Public Sub TypedRowsAndTickedBoxKeepTheItemCounts()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Workspace.NewGame("Blank Word List")
                   Dim view As UDataView = Workspace.NewGame("States and Capitals").MyDataView
                   Dim grid As DataGridView = view.DataGridView1
                   AssertCountsMatchGrid(view)
                   Ui.Click(grid, Center(grid.GetCellDisplayRectangle(2, 0, False)))
                   Ui.Type("Maine" & vbCr)
                   Ui.Wheel(grid, -30)
                   For Each word As String In {"Utah", "Ohio"}
                       Ui.Click(grid, Center(grid.GetCellDisplayRectangle(2, grid.NewRowIndex, False)))
                       Ui.Type(word & vbTab & vbCr)
                   Next
                   Ui.Click(grid, Center(grid.GetCellDisplayRectangle(1, 49, False)))
                   Ui.AnswerFile(Workspace.TempFile("States.bng"))
                   ws.ButtonItemSaveAs.RaiseClick()
                   AssertCountsMatchGrid(view)
                   Assert.Equal({"Maine", "Utah", "Ohio", Nothing}, grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Index = 0 OrElse r.Index >= 50).Select(Function(r) CStr(r.Cells(2).Value)))
                   Assert.True(CBool(grid.Rows(49).Cells(1).Value))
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
