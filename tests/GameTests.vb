Imports System.Globalization
Imports System.Text.RegularExpressions
Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.Enumerations

''' <summary>
''' Every game of the new-game list, made through the main window's New command, fills
''' the data grid; the math games' options, changed in the options pane, change what Generate
''' produces.
''' </summary>
Public Class GameTests

    Private Const N As String = "[\d,.]+"

    ''' <summary>
    ''' Classic: 1 to 75. Blank word list: empty. Each built-in word list: enough items for the
    ''' cards, none blank (pictures where the list has them). Each math game on its
    ''' default options: 30 items of its own shape; the arithmetic ones give the right answer.
    ''' </summary>
    <Fact>
    Public Sub EveryGameOfTheNewGameListFillsTheDataGrid()
        Dim mathShapes As New Dictionary(Of String, String) From {
            {"Roman Numerals", "^[\d,]+ => [MDCLXVI]+$"}, {"Expanded Notation", "^[\d,]+ => [a-z -]+$"},
            {"Telling Time", "^(\d{1,2}):\d\d => \1:\d\d <clock>\1\|\d{1,2}\|1\|0</clock>$"},
            {"Fractions and Decimals", "^\d+/\d+ => 0?\.\d+$"}, {"Metric Measures", "^" & N & " [a-zA-Z]+ => " & N & " [a-zA-Z]+$"},
            {"Percent of Numbers", "^\d+% of " & N & " => " & N & "$"}, {"Rounding Numbers", "^" & N & " +round to nearest .+ => " & N & "$"}}
        Dim failures As New List(Of String)
        Ui.Run(Sub()
                   Dim names As New List(Of String) From {"Classic Bingo (1-75)", FormNewGame.BlankWordList}
                   names.AddRange(VocabularyGame.WordListNames)
                   names.AddRange(FormNewGame.MathGameNames)
                   For Each name As String In names
                       Dim doc As UGameDoc = Workspace.NewGame(name)
                       Dim items = GridItems(doc)
                       Dim shown As String() = items.Select(Function(i) (i.Clue & " => " & i.Answer & " " & i.Tag).Trim()).ToArray()
                       Dim bad As IEnumerable(Of String) = {}
                       If name.StartsWith("Classic") Then
                           If Not shown.SequenceEqual(Enumerable.Range(1, 75).Select(Function(v) v & " => " & v)) Then bad = shown
                       ElseIf name = FormNewGame.BlankWordList Then
                           bad = shown
                       ElseIf VocabularyGame.WordListNames.Contains(name) Then
                           If items.Count < doc.MyCardSheetView.AcquireMinimumDataItemsRequired() Then bad = {"only " & items.Count}
                           bad = bad.Concat(items.Where(Function(i) i.Answer.Trim() = "" OrElse i.Clue.Trim() = "" _
                               OrElse (i.Picture Is Nothing AndAlso (name = "Alphabet" OrElse name = "States and Capitals"))).Select(Function(i) i.Clue & " => " & i.Answer))
                       Else
                           If items.Count <> 30 Then bad = {"count " & items.Count}
                           bad = bad.Concat(shown.Where(Function(s) Not If(mathShapes.ContainsKey(name), Regex.IsMatch(s, mathShapes(name)), IsRightSum(s, name = "Doubles Addition"))))
                       End If
                       If bad.Any() Then failures.Add(name & ": " & String.Join(" / ", bad.Take(3)))
                       Workspace.Main().CloseGame(doc)
                   Next
               End Sub)
        Assert.Empty(failures)
    End Sub

    ''' <summary>
    ''' Options changed in the options pane regenerate the data: Basic Addition's number of items
    ''' and first addend's range; Telling Time's clock face, AM/PM and interval; Advanced
''' Subtraction's rounded minuend, which keeps the differences from going negative.
    ''' </summary>
    <Fact>
    Public Sub OptionsChangedInTheOptionsPaneChangeWhatGenerateProduces()
        Ui.Run(Sub()
                   Dim doc As UGameDoc = Workspace.NewGame("Basic Addition")
                   Dim grid As PropertyGrid = doc.MyDataView.MyPropertyGrid
                   SetOption(grid, 12, "Number of Data Items")
                   Assert.Equal(12, GridItems(doc).Count)
                   SetOption(grid, 30L, "Addend 1", "Range High")
                   SetOption(grid, 20L, "Addend 1", "Range Low")
                   Dim firstAddends = GridItems(doc).Select(Function(i) CInt(i.Clue.Split(" "c)(0))).ToList()
                   Assert.Equal(12, firstAddends.Count)
                   Assert.All(firstAddends, Sub(a) Assert.InRange(a, 20, 30))
                   CloseChangedGame(doc)

                   doc = Workspace.NewGame("Telling Time")
                   grid = doc.MyDataView.MyPropertyGrid
                   SetOption(grid, TimeClockEnumeration.Roman, "Clock Style")
                   SetOption(grid, True, "Show AM/PM")
                   SetOption(grid, "Quarter Hour", "Interval")
                   Dim items = GridItems(doc)
                   Assert.Equal(30, items.Count)
                   Assert.All(items, Sub(i) Assert.Matches("^<clock>(\d+)\|(0|15|30|45)\|4\|1</clock>$", i.Tag))
                   Assert.All(items, Sub(i) Assert.EndsWith(If(CInt(i.Tag.Substring(7).Split("|"c)(0)) < 12, " AM", " PM"), i.Answer))
                   CloseChangedGame(doc)

                   ' A rounded minuend of 100 to 149 shows 100, below every subtrahend of 120 to 130.
                   doc = Workspace.NewGame("Advanced Subtraction")
                   grid = doc.MyDataView.MyPropertyGrid
                   SetOption(grid, 149L, "Minuend", "Range High")
                   SetOption(grid, 100L, "Minuend", "Range Low")
                   SetOption(grid, True, "Minuend", "Round")
                   SetOption(grid, 130L, "Subtrahend", "Range High")
                   SetOption(grid, 120L, "Subtrahend", "Range Low")
                   Assert.All(GridItems(doc), Sub(i) Assert.Equal("100 - 100 = => 0", i.Clue & " => " & i.Answer))
                   CloseChangedGame(doc)
               End Sub)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' Lists chosen in an option's drop-down editor regenerate the data: the first values of
    ''' Quick Facts and the denominators of Fractions and Decimals.
    ''' </summary>
    <Fact>
    Public Sub ListsChosenInOptionEditorsChangeWhatGenerateProduces()
        Ui.Run(Sub()
                   Dim doc As UGameDoc = Workspace.NewGame("Quick Facts")
                   PickInEditor(doc.MyDataView.MyPropertyGrid, {"7", "8", "9", "10", "11", "12"}, "First Value")
                   Assert.Equal("7|8|9|10|11|12", DirectCast(doc.MyDataView.GameGenerator, QuickFactsGame).FirstValue)
                   Assert.All(GridItems(doc), Sub(i) Assert.InRange(CInt(i.Clue.Split(" "c)(0)), 7, 12))
                   CloseChangedGame(doc)

                   doc = Workspace.NewGame("Fractions and Decimals")
                   PickInEditor(doc.MyDataView.MyPropertyGrid, {"50", "100"}, "Denominators")
                   Dim items = GridItems(doc)
                   Assert.Equal(30, items.Count)
                   Assert.All(items, Sub(i) Assert.Matches("^\d+/(50|100)$", i.Clue))
                   CloseChangedGame(doc)
               End Sub)
        Assert.True(Ui.AllAnswered())
    End Sub

    ''' <summary>
    ''' The data grid's rows (without the new-entry row), as the user sees them.
    ''' </summary>
    Private Function GridItems(ByVal doc As UGameDoc) As List(Of GameDataItem)
        Return doc.MyDataView.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(
            Function(r) New GameDataItem With {.Answer = CStr(r.Cells(2).Value), .Picture = TryCast(r.Cells(3).Value, Image),
                                               .Clue = CStr(r.Cells(4).Value), .Tag = If(CStr(r.Cells(6).Value), "")}).ToList()
    End Function

    ''' <summary>
    ''' "a op b = => answer" with the right answer (a quotient to 3 decimals); doubles add a number
    ''' to itself.
    ''' </summary>
    Private Function IsRightSum(ByVal shown As String, ByVal doubles As Boolean) As Boolean
        Dim m As Match = Regex.Match(shown, "^(" & N & ") ([+\-×÷]) (" & N & ") = => (" & N & ")$")
        If Not m.Success OrElse (doubles AndAlso m.Groups(1).Value <> m.Groups(3).Value) Then Return False
        Dim v = Function(g As Integer) Decimal.Parse(m.Groups(g).Value, NumberStyles.Number, CultureInfo.CurrentCulture)
        Dim expected As Decimal = Calculate(m.Groups(2).Value, v(1), v(3))
        Return Math.Abs(expected - v(4)) < 0.001D
    End Function

    Private Function Calculate(ByVal op As String, ByVal a As Decimal, ByVal b As Decimal) As Decimal
        Return If(op = "+", a + b, If(op = "-", a - b, If(op = "×", a * b, a / b)))
    End Function

    ''' <summary>
    ''' Finds the option row by its path of display names (categories, then the row).
    ''' </summary>
    Private Function FindRow(ByVal rows As PropertyEnumerator, ByVal path As String()) As PropertyEnumerator
        Dim row As PropertyEnumerator = rows.GetSiblingEnumerator()
        While row <> row.RightBound
            If row.Property.DisplayName = path(0) AndAlso path.Length = 1 Then Return row
            Dim found As PropertyEnumerator = FindRow(row.Children, If(row.Property.DisplayName = path(0), path.Skip(1).ToArray(), path))
            If found IsNot Nothing Then Return found
            row.MoveNext()
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Edits the option's value in its row, as the options pane's controls do (which regenerates).
    ''' </summary>
    Private Sub SetOption(ByVal grid As PropertyGrid, ByVal value As Object, ByVal ParamArray path As String())
        Assert.True(FindRow(grid.FirstProperty, path).Property.Value.SetValue(value), String.Join(" > ", path))
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' Clicks the option row's button and, in the drop-down editor it opens, ticks just the picks
    ''' and presses OK.
    ''' </summary>
    Private Sub PickInEditor(ByVal grid As PropertyGrid, ByVal picks As String(), ByVal ParamArray path As String())
        Ui.Answer(Function(f As Form)
                      If f.Name <> PropertyGrid.DropDownFormName Then Return False
                      Dim list As CheckedListBox = Ui.AllControls(f).OfType(Of CheckedListBox)().First()
                      For i As Integer = 0 To list.Items.Count - 1
                          list.SetItemChecked(i, picks.Contains(CStr(list.Items(i))))
                      Next
                      Ui.AllControls(f).OfType(Of Button)().First(Function(b) b.Name = "ButtonOk").PerformClick()
                      Return True
                  End Function)
        grid.ClickPropertyButton(FindRow(grid.FirstProperty, path))
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' Closes a changed game without saving it or its options (so later games start from the
    ''' defaults), keeping the program's save-options setting as it was.
    ''' </summary>
    Private Sub CloseChangedGame(ByVal doc As UGameDoc)
        Dim ws As FormWorkspace = Workspace.Main()
        Dim saveOptions As Boolean = ws.AppSettings.DataViewSaveOptions
        doc.MyDataView.CheckBoxItemSaveOptions.Checked = False
        Ui.AnswerMessage("No")
        Assert.True(ws.CloseGame(doc))
        ws.AppSettings.DataViewSaveOptions = saveOptions
    End Sub

End Class
