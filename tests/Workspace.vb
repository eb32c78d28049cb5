Imports ProgramForms = ZallaLor.SchoolhouseBingo3.My.MyProject

''' <summary>
''' The program's main window as its own code reaches it (the My.Forms default instance), shown
''' and loaded once for the tests that work through it.
''' </summary>
Friend Module Workspace

    Public Function Main() As FormWorkspace
        Dim ws As FormWorkspace = ProgramForms.Forms.FormWorkspace
        If Not ws.Visible Then
            MyGlobalVariables.Evaluation = True
            ' The evaluation notice shows while the window is shown, unless it was hidden before.
            Ui.Answer(Of FormInfoPop)((Sub(pop) pop.CheckBoxNoShow.Checked = False), DialogResult.OK)
            ws.Show()
            Ui.Pump(20)
            Ui.AllAnswered()
            ' The tests run from the test runner's folder, which has no Clipart folder beside it.
            ws.AppSettings.ClipartFolder = IO.Path.GetTempPath()
        End If
        Return ws
    End Function

    ''' <summary>
    ''' Closes the main window (its games unsaved), so the next Main() starts it afresh.
    ''' </summary>
    Public Sub Close()
        Dim ws As FormWorkspace = ProgramForms.Forms.FormWorkspace
        If Not ws.Visible Then Return
        For Each tab As DevComponents.DotNetBar.SuperTabItem In ws.TabControlDocuments.Tabs
            For Each game As UGameDoc In tab.AttachedControl.Controls.OfType(Of UGameDoc)()
                KeepOptions(game)
            Next
        Next
        For i As Integer = 1 To 10
            Ui.AnswerMessage("No")
        Next
        ws.Close()
        Ui.Pump()
        Ui.AllAnswered()
    End Sub

    ''' <summary>
    ''' Keeps a test's option changes out of the saved default options when the game closes.
    ''' </summary>
    Public Sub KeepOptions(ByVal game As UGameDoc)
        game.MyDataView.CheckBoxItemSaveOptions.Checked = False
        game.MyCardSheetView.CheckBoxItemSaveOptions.Checked = False
        game.MyCallSheetView.CheckBoxItemSaveOptions.Checked = False
    End Sub

    ''' <summary>
    ''' Makes a new game through the main window's New command, picking it by its text in the
    ''' new-game list ("Classic Bingo (1-75)", a word list, "Blank Word List" or a math game).
    ''' </summary>
    Public Function NewGame(ByVal name As String) As UGameDoc
        Dim ws As FormWorkspace = Main()
        Ui.Answer(Of FormNewGame)(Sub(picker)
                                      picker.TreeViewGames.SelectedNode = AllNodes(picker.TreeViewGames.Nodes).First(Function(n) n.Text = name)
                                      picker.ButtonOk.PerformClick()
                                  End Sub, DialogResult.OK)
        ws.ButtonItemNew.RaiseClick()
        Ui.Pump(10)
        Return ws.ActiveGame
    End Function

    ''' <summary>
    ''' Clicks the item of the main window's data command bar that has the text, as a user does.
    ''' </summary>
    Public Sub ClickDataCommand(ByVal text As String)
        Ui.Click(Ui.AllControls(Main().ItemPanelDataCommands).Single(Function(c) c.Text = text))
    End Sub

    ''' <summary>
    ''' A path for the named file in a new folder of its own under the temp folder.
    ''' </summary>
    Public Function TempFile(ByVal name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function

    ''' <summary>
    ''' Every cell of every card on the game's card sheet pages.
    ''' </summary>
    Public Function CardCells(ByVal game As UGameDoc) As IEnumerable(Of CardTableCell)
        Return game.MyCardSheetView.Pages.Cast(Of CardPage)().SelectMany(Function(p) p.CardTables.Cast(Of CardTable)()) _
            .SelectMany(Function(t) t.Columns.Cast(Of CardTableColumn)()).SelectMany(Function(c) c.Cells.Cast(Of CardTableCell)())
    End Function

    Private Function AllNodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

End Module
