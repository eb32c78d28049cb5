''' <summary>
''' The data view's dialogs (Quick Symbols, Import Text, the picture editor) used from the data view
''' of a word-list game made in the main window.
''' </summary>
Public Class DataDialogTests

    ''' <summary>
    ''' Symbols picked in Quick Symbols, opened by the data command bar's Symbols item while an answer
    ''' is being edited, land at the caret.
    ''' </summary>
    <Fact>
    Public Sub QuickSymbolsLandInEditedCell()
        Dim answer As String = Nothing
        Ui.Run(Sub()
                   Dim view As UDataView = Workspace.NewGame("Blank Word List").MyDataView
                   Dim grid = view.DataGridView1
                   grid.Focus()
                   grid.CurrentCell = grid.Rows(0).Cells(2)
                   grid.BeginEdit(True)
                   grid.EditingControl.Text = "5 3"
                   ' The caret goes after "5 " in "5 3". The two symbols are inserted there,
                   ' giving "5 " & "÷½" & "3" = "5 ÷½3", the value checked after the run.
                   view.CurrentCellAYTTextBoxBase.SelectionStart = 2
                   Ui.Pump()
                   ' The dialog's answer is set up before the Symbols command that opens it. Each
                   ' listed button is clicked once, in list order, so ÷ lands before ½.
                   Ui.Answer(Of FormSymbols)(Sub(d)
                                                 For Each symbol As String In {"÷", "½"}
                                                     d.FlowLayoutPanelSymbols.Controls.Cast(Of Button)().First(Function(b) b.Text = symbol).PerformClick()
                                                 Next
                                             End Sub, DialogResult.OK)
                   Workspace.ClickDataCommand("Symbols")
                   ' EndEdit commits the editing control's text to the cell, so Value below holds
                   ' the inserted symbols.
                   grid.EndEdit()
                   answer = CStr(grid.Rows(0).Cells(2).Value)
               End Sub)
        Assert.True(Ui.AllAnswered())
        Assert.Equal("5 ÷½3", answer)
    End Sub

    ''' <summary>
    ''' Import Text reads a comma- and a tab-separated file into answers and clues (blank lines skipped,
    ''' fields trimmed, a third field ignored); an empty file name gets the program's message and
    ''' imports nothing.
    ''' </summary>
    <Fact>
    Public Sub ImportTextFillsAnswersAndClues()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        ' The blank line, the spaces around "dog " and the third field "extra" are what the
        ' expected rows show skipped, trimmed and dropped.
        IO.File.WriteAllText(IO.Path.Combine(folder, "comma.csv"), "cat,a small pet" & vbCrLf & vbCrLf & "dog , a loyal pet,extra" & vbCrLf)
        ' The tab file uses bare line feeds, while the comma file uses CR LF.
        IO.File.WriteAllText(IO.Path.Combine(folder, "tab.txt"), "sun" & vbTab & "the star we orbit" & vbLf & "moon" & vbTab & "it circles the earth" & vbLf)
        Dim rows As New List(Of String)
        Dim messages As New List(Of String)
        Ui.Run(Sub()
                   Dim view As UDataView = Workspace.NewGame("Blank Word List").MyDataView
                   ' Each pair is a file name and the delimiter radio button's name. The order
                   ' matters because rows are numbered in import order: comma rows 1–2, tab rows
                   ' 3–4. The empty name adds none.
                   For Each import In {({"comma.csv", "RadioButtonComma"}), ({"tab.txt", "RadioButtonTab"}), ({"", "RadioButtonComma"})}
                       Ui.Answer(Of FormImportDelimited)(Sub(d)
                                                             ' An empty name stays empty rather than being
                                                             ' combined with the folder, so the dialog is given a
                                                             ' blank file name.
                                                             d.TextBoxFile.Text = If(import(0) = "", "", IO.Path.Combine(folder, import(0)))
                                                             CType(d.GroupBoxDelimiter.Controls(import(1)), RadioButton).Checked = True
                                                         End Sub, DialogResult.OK)
                       ' Only the empty-name pass expects a message box; its text is collected so
                       ' that exactly one message can be checked at the end.
                       If import(0) = "" Then Ui.AnswerMessage("OK", messages)
                       view.CommandImportText.Execute()
                       Ui.Pump()
                   Next
                   For Each row As DataGridViewRow In view.DataGridView1.Rows
                       ' Each row becomes e.g. "1 cat|a small pet|True", built from cells 0, 2, 4
                       ' and 1, matching the expected list below.
                       If Not row.IsNewRow Then rows.Add(row.Cells(0).Value & " " & CStr(row.Cells(2).Value) & "|" & CStr(row.Cells(4).Value) & "|" & CBool(row.Cells(1).Value))
                   Next
               End Sub)
        IO.Directory.Delete(folder, True)
        Assert.True(Ui.AllAnswered())
        Assert.Equal({"1 cat|a small pet|True", "2 dog|a loyal pet|True", "3 sun|the star we orbit|True", "4 moon|it circles the earth|True"}, rows)
        Assert.StartsWith("File cannot be opened.", Assert.Single(messages))
    End Sub

    ''' <summary>
    ''' A PNG loaded in the picture editor (a double-click on the picture cell), then resized through
    ''' FormImageResize, then cleared, shows in the grid's picture cell and on the cards, and leaves them.
    ''' </summary>
    <Fact>
    Public Sub PictureEditorSetsCellAndCards()
        ' A 40x20 all-red PNG in the temp folder; its centre pixel is what IsRed tests.
        Dim png As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".png")
        Using red As New Bitmap(40, 20), g As Graphics = Graphics.FromImage(red)
            g.Clear(Color.Red)
            red.Save(png, Imaging.ImageFormat.Png)
        End Using
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   Dim doc As UGameDoc = Workspace.NewGame("Blank Word List")
                   Dim grid = doc.MyDataView.DataGridView1
                   grid.CurrentCell = grid.Rows(0).Cells(2)
                   grid.BeginEdit(True)
                   grid.EditingControl.Text = "apple"
                   ' Marking the cell dirty before EndEdit commits "apple", so the cards can be
                   ' picked out by that answer below.
                   grid.NotifyCurrentCellDirty(True)
                   grid.EndEdit()
                   ' Cards are set to show pictures, so a card's Picture follows the data item's
                   ' picture.
                   doc.MyCardSheetView.MyProperties.CardItems.VisibleElements = Enumerations.VisibleElementEnumeration.Pictures
                   ' One edit per opening of the editor, in order: load the PNG, resize to width
                   ' 80 (the expected 80x40 keeps the 2:1 shape), then clear.
                   Dim edits As New List(Of Action(Of FormPictureEditor)) From {
                       Sub(editor) editor.LoadImageFile(png),
                       Sub(editor)
                           Ui.Answer(Of FormImageResize)(Sub(resizer) resizer.NumericUpDownWidth.Value = 80, DialogResult.OK)
                           editor.ButtonResize.PerformClick()
                       End Sub,
                       Sub(editor) editor.ButtonClear.PerformClick()}
                   For Each edit In edits
                       ' The predicate returns False for any other form, leaving it to other
                       ' answers, and True once it has queued the edit on the editor.
                       Ui.Answer(Function(f)
                                     Dim editor = TryCast(f, FormPictureEditor)
                                     If editor Is Nothing Then Return False
                                     ' The edit runs from the editor's own loop, so a dialog it opens is answered too.
                                     editor.BeginInvoke(Sub()
                                                            edit(editor)
                                                            ' Setting DialogResult to OK closes the editor and
                                                            ' accepts the edit.
                                                            editor.DialogResult = DialogResult.OK
                                                        End Sub)
                                     Return True
                                 End Function)
                       ' The grid's non-public OnCellDoubleClick is invoked for column 3, row 0,
                       ' the picture cell, just as a user's double-click would, to open the
                       ' editor.
                       grid.GetType().GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(3, 0)})
                       ' Showing the card tab and pumping lets the cards pick up the new picture;
                       ' returning to tab 0 afterwards puts the grid back for the next
                       ' double-click.
                       doc.TabControlViews.SelectedTabIndex = 1
                       Ui.Pump()
                       Dim cards = Workspace.CardCells(doc).Where(Function(c) c.Answer = "apple")
                       ' Records cell size, cell redness and the cards' redness. Single fails if
                       ' the "apple" cards disagree, so e.g. "40x20 True True" means the cell and
                       ' all matching cards are red.
                       seen.Add(Describe(CType(grid.Rows(0).Cells(3).Value, Image)) & " " & cards.Select(Function(c) IsRed(c.Picture)).Distinct().Single())
                       doc.TabControlViews.SelectedTabIndex = 0
                       Ui.Pump()
                   Next
               End Sub)
        IO.File.Delete(png)
        Assert.True(Ui.AllAnswered())
        ' Once cleared, the cell shows this resource, so its size, not red, is the last expected
        ' entry.
        Dim blank As Image = ZallaLor.SchoolhouseBingo3.My.Resources.Image16
        Assert.Equal({"40x20 True True", "80x40 True True", blank.Width & "x" & blank.Height & " False False"}, seen)
    End Sub

    Private Function Describe(ByVal img As Image) As String
        Return img.Width & "x" & img.Height & " " & IsRed(img)
    End Function

    Private Function IsRed(ByVal img As Image) As Boolean
        ' Nothing counts as not red. The centre uses integer halves, e.g. 40x20 samples (20,10).
        Return img IsNot Nothing AndAlso CType(img, Bitmap).GetPixel(img.Width \ 2, img.Height \ 2).ToArgb() = Color.Red.ToArgb()
    End Function

End Class
