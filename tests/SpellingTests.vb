Imports Keyoti.RapidSpell.Grid
Imports Keyoti.Thesaurus.Windows

''' <summary>
''' The spelling check, check-as-you-type and thesaurus of a word list's data view, as a
''' user reaches them from a blank word list made in the main window.
''' </summary>
Public Class SpellingTests

    ''' <summary>
    ''' A blank word list made in the main window, the answers and clues typed into its grid (a
    ''' Nothing leaves that cell empty).
    ''' </summary>
    Private Shared Function NewWordList(ByVal ParamArray answersAndClues As String()) As UGameDoc
        Dim ws As FormWorkspace = Workspace.Main()
        Ui.Answer(Of FormNewGame)(Sub(f)
                                      f.TreeViewGames.SelectedNode = f.TreeViewGames.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Word Lists").Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Blank Word List")
                                      f.ButtonOk.PerformClick()
                                  End Sub, DialogResult.OK)
        ws.NewGame()
        Ui.Pump()
        For i As Integer = 0 To answersAndClues.Length - 1
            If answersAndClues(i) IsNot Nothing Then TypeInto(ws.ActiveGame.MyDataView, i \ 2, If(i Mod 2 = 0, 2, 4), answersAndClues(i))
        Next
        Return ws.ActiveGame
    End Function

    Private Shared Sub TypeInto(ByVal dv As UDataView, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        Dim grid As DataGridView = dv.DataGridView1
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>
    ''' The answers and clues of the grid, as UpdateGameData puts them in the game's data.
    ''' </summary>
    Private Shared Function GridTexts(ByVal dv As UDataView) As String()
        dv.UpdateGameData()
        Return dv.GameData.Cast(Of GameDataItem).SelectMany(Function(d) {d.Answer, d.Clue}).ToArray()
    End Function

    ''' <summary>
    ''' Queues the answer for one spelling dialog: records its text, picks a suggestion (when
    ''' given) and clicks the button.
    ''' </summary>
    Private Shared Sub AnswerSpelling(ByVal seen As List(Of String), ByVal button As String, Optional ByVal suggestion As String = Nothing)
        Ui.Answer(Function(f)
                      Dim dialog As FormSpellCheck = TryCast(f, FormSpellCheck)
                      If dialog Is Nothing Then Return False
                      seen.Add(dialog.TextBoxCheck.Text)
                      If suggestion IsNot Nothing Then dialog.ListBoxSuggestions.SelectedItem = suggestion
                      CType(dialog.Controls.Find(button, True)(0), Button).PerformClick()
                      Return True
                  End Function)
    End Sub

    Private Shared Sub Close(ByVal doc As UGameDoc)
        Ui.AnswerMessage("No")
        Workspace.Main().CloseGame(doc)
    End Sub

    ''' <summary>
    ''' The Spelling command walks each bad word of the answers and clues in order: Change All also
    ''' mends a later cell without asking, Change, Ignore and Add leave the rest alone, a cell
    ''' cleared with Ctrl+0 is passed over, and the closing message ends the walk.
    ''' </summary>
    <Fact>
    Public Sub SpellingCommandWalksAnswersAndClues()
        Dim seen As New List(Of String)
        Dim texts As String() = Nothing
        Ui.Run(Sub()
                   Dim doc As UGameDoc = NewWordList("recieve", "to get somthing", "zorbly", "recieve the ball", "qwxplk", "qwxplk too", "gone", "fine")
                   doc.MyDataView.DataGridView1.CurrentCell = doc.MyDataView.DataGridView1.Rows(3).Cells(2)
                   Ui.PressControlZero(doc.MyDataView.DataGridView1)
                   AnswerSpelling(seen, "ButtonChangeAll", "receive")
                   AnswerSpelling(seen, "ButtonChange", "something")
                   AnswerSpelling(seen, "ButtonIgnore")
                   AnswerSpelling(seen, "ButtonAdd")
                   Ui.AnswerMessage("OK", seen)
                   doc.MyDataView.DataGridView1.CurrentCell = doc.MyDataView.DataGridView1.Rows(0).Cells(2)
                   Workspace.Main().ButtonItemSpelling.RaiseClick()
                   texts = GridTexts(doc.MyDataView)
                   Close(doc)
               End Sub)
        Assert.Equal({"recieve", "to get somthing", "zorbly", "qwxplk", "The spelling check is complete."}, seen)
        Assert.Equal({"receive", "to get something", "zorbly", "receive the ball", "qwxplk", "qwxplk too", Nothing, "fine"}, texts)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' Cancel in the spelling dialog stops the walk: the rest is not checked, nothing changes and
    ''' no closing message shows.
    ''' </summary>
    <Fact>
    Public Sub CancelStopsTheSpellingCheck()
        Dim seen As New List(Of String)
        Dim texts As String() = Nothing
        Ui.Run(Sub()
                   Dim doc As UGameDoc = NewWordList("thier", "wrold")
                   AnswerSpelling(seen, "ButtonCancel")
                   Ui.AnswerMessage("OK", seen)
                   doc.MyDataView.DataGridView1.CurrentCell = doc.MyDataView.DataGridView1.Rows(0).Cells(2)
                   doc.MyDataView.CheckGridSpelling()
                   Assert.False(Ui.AllAnswered()) ' the closing message was never shown
                   texts = GridTexts(doc.MyDataView)
                   Close(doc)
               End Sub)
        Assert.Equal({"thier"}, seen)
        Assert.Equal({"thier", "wrold"}, texts)
    End Sub

    ''' <summary>
    ''' A check started below row 0 covers the rows from the start to the end, then only the rows
    ''' above the start: each row once.
    ''' </summary>
    <Fact>
    Public Sub CheckFromLowerRowWrapsToTheRowsAbove()
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   Dim doc As UGameDoc = NewWordList("frobnak", Nothing, "glorpin", Nothing, "snarfel", Nothing)
                   For i As Integer = 1 To 5
                       AnswerSpelling(seen, "ButtonIgnore")
                   Next
                   Ui.AnswerMessage("OK", seen)
                   doc.MyDataView.DataGridView1.CurrentCell = doc.MyDataView.DataGridView1.Rows(1).Cells(2)
                   doc.MyDataView.CheckGridSpelling()
                   Close(doc)
               End Sub)
        Ui.AllAnswered()
        Assert.Equal({"glorpin", "snarfel", "frobnak", "The spelling check is complete."}, seen)
    End Sub

    ''' <summary>
    ''' Options turn on the check as you type: the misspelt words of the grid are marked and the
    ''' cell's context menu offers suggestions that mend the word. The dictionary kept in the
    ''' settings is used: a name not installed falls back to the default's file, Options offer only
    ''' the installed dictionaries and save the one chosen, and the data view checks with its file.
    ''' </summary>
    <Fact>
    Public Sub OptionsTurnOnCheckAsYouTypeWithTheChosenDictionary()
        Const UsDictionary As String = "/usr/share/hunspell/en_US.dic"
        Const UkDictionary As String = "/usr/share/hunspell/en_GB.dic"
        Dim offered As String = Nothing
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim doc As UGameDoc = NewWordList("gerbil", "the colour wrold map")
                   Dim grid As DataGridView = doc.MyDataView.DataGridView1
                   Dim cell = CType(grid.Rows(0).Cells(4), AYTDataGridViewTextBoxCell)
                   Assert.Empty(cell.MarkedWords)

                   ws.AppSettings.SpellingDictionaryName = "Klingon"
                   Assert.Equal(UsDictionary, SpellingUtilities.DictionaryFilePath)
                   Assert.Equal({"English (U.S.)", "English (U.K.)"}, SpellingUtilities.GetAvailableSpellCheckDictionaries().Cast(Of String))
                   Ui.Answer(Of FormOptions)(Sub(o)
                                                 offered = o.ComboBoxDictionaries.Text
                                                 o.ComboBoxDictionaries.Text = "English (U.K.)"
                                                 o.CheckBoxAutoCheck.Checked = True
                                                 o.ButtonOk.PerformClick()
                                             End Sub, DialogResult.OK)
                   Dim clipart As String = ws.AppSettings.ClipartFolder
                   ws.AppSettings.ClipartFolder = IO.Path.GetTempPath() ' Options warn when there is no clipart folder
                   ws.ShowPreferences()
                   ws.AppSettings.ClipartFolder = clipart
                   Assert.Equal("English (U.K.)", ws.AppSettings.SpellingDictionaryName)
                   Assert.Equal(UkDictionary, doc.MyDataView.RapidSpellAsYouType1.DictFilePath)
                   Assert.Equal({"wrold"}, cell.MarkedWords.Select(Function(w) w.GetWord))
                   Assert.Empty(CType(grid.Rows(0).Cells(2), AYTDataGridViewTextBoxCell).MarkedWords)

                   grid.CurrentCell = cell
                   grid.BeginEdit(True)
                   Dim box = CType(grid.EditingControl, AYTTextEditingControl)
                   box.SelectionStart = 13
                   Assert.Equal({"wrold"}, box.MarkedWords.Select(Function(w) w.GetWord))
                   doc.MyDataView.ContextMenuStripTextItemSetup(doc.MyDataView.ContextMenuStripText)
                   Dim autoCorrect = doc.MyDataView.ContextMenuStripText.Items.OfType(Of ToolStripMenuItem).Single(Function(m) m.Text = "Auto Correct")
                   autoCorrect.DropDownItems.Cast(Of ToolStripItem).First(Function(m) m.Text = "world").PerformClick()
                   Assert.Equal("the colour world map", box.Text)
                   Assert.Empty(box.MarkedWords)
                   grid.EndEdit()

                   ws.AppSettings.AutoSpellCheck = False
                   doc.ChangeAutoSpellCheck(False)
                   Assert.Empty(cell.MarkedWords)
                   ws.AppSettings.SpellingDictionaryName = "English (U.S.)"
                   Close(doc)
               End Sub)
        Assert.Equal("English (U.S.)", offered)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' In a cell being edited, a right click on a word opens the context menu with the word's synonyms,
    ''' and the data command bar's Thesaurus item shows the meanings and synonyms of the word; Replace
    ''' puts the chosen one in its place.
    ''' </summary>
    <Fact>
    Public Sub ThesaurusReplacesTheCellsWord()
        Dim synonyms As New List(Of String)
        Dim texts As String() = Nothing
        Ui.Run(Sub()
                   Dim doc As UGameDoc = NewWordList("happy", "a happy dog")
                   Dim dv As UDataView = doc.MyDataView
                   dv.DataGridView1.CurrentCell = dv.DataGridView1.Rows(0).Cells(4)
                   dv.DataGridView1.BeginEdit(True)
                   dv.CurrentCellAYTTextBoxBase.SelectionStart = 4
                   Ui.Click(dv.CurrentCellAYTTextBoxBase, True, dv.CurrentCellAYTTextBoxBase.GetPositionFromCharIndex(4) + New Size(2, 2))
                   Assert.True(dv.ContextMenuStripText.Visible)
                   Dim synonymsMenu = dv.ContextMenuStripText.Items.OfType(Of ToolStripMenuItem).Single(Function(m) m.Text = "Synonyms")
                   Assert.Contains("glad", synonymsMenu.DropDownItems.Cast(Of ToolStripItem).Select(Function(m) m.Text))
                   Ui.Answer(Function(f)
                                 If Not TypeOf f Is ThesaurusDialog Then Return False
                                 Dim dialog = dv.Thesaurus1.DialogForm
                                 synonyms.Add(dialog.TextBoxLookUp.Text & " " & dialog.ListBoxMeanings.Items.Count)
                                 synonyms.AddRange(dialog.ListBoxSynonyms.Items.Cast(Of String))
                                 dialog.ListBoxSynonyms.SelectedItem = "glad"
                                 dialog.ButtonReplace.PerformClick()
                                 Return True
                             End Function)
                   dv.ContextMenuStripText.Close()
                   Workspace.ClickDataCommand("Thesaurus")
                   dv.DataGridView1.EndEdit()
                   texts = GridTexts(dv)
                   Close(doc)
               End Sub)
        Assert.Equal("happy 4", synonyms(0))
        Assert.Contains("glad", synonyms)
        Assert.Equal({"happy", "a glad dog"}, texts)
        Assert.True(Ui.AllAnswered())
    End Sub

End Class
