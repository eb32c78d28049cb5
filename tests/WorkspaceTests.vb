Imports System.IO
Imports ZallaLor.SchoolhouseBingo3.My

''' <summary>
''' The main window's jobs, each driven through FormWorkspace as a user starts it.
''' </summary>
Public Class WorkspaceTests

    ''' <summary>
    ''' Start-up reads the settings (theme, save reminder, recent games) and opens the game named on
    ''' the command line.
    ''' </summary>
    <Fact>
    Public Sub StartUpAppliesSettingsAndOpensCommandLineGame()
        Ui.Run(Sub()
                   Dim gamePath As String = Workspace.TempFile("Antonyms.bng")
                   Using fs As New FileStream(gamePath, FileMode.Create)
                       Workspace.NewGame("Antonyms").SaveData(fs)
                   End Using
                   Workspace.Close()

                   Dim settings As New ApplicationSettings
                   settings.SelectedTheme = 7
                   settings.SaveReminder = 1
                   settings.WriteProperties()
                   MyGlobalVariables.OpenWithFilePath = gamePath
                   Try
                       Dim ws As FormWorkspace = Workspace.Main()
                       Assert.Equal(Color.FromArgb(25, 143, 125).ToArgb(), ws.StyleManager1.MetroColorParameters.BaseColor.ToArgb())
                       Assert.True(ws.TimerSaveReminder.Enabled)
                       Assert.Equal(5 * 60000, ws.TimerSaveReminder.Interval)
                       Assert.Equal("Antonyms.bng", ws.TabControlDocuments.SelectedTab.Text)
                       Assert.Contains(ws.ItemPanelRecent.Items.OfType(Of DevComponents.DotNetBar.ButtonItem)(), Function(item) item.Text = "Antonyms.bng")
                       Assert.True(Directory.Exists(FileUtilities.AcquireGamesFolder()))
                   Finally
                       MyGlobalVariables.OpenWithFilePath = String.Empty
                       Workspace.Close()
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' New opens the chosen game in its own tab; Generate is offered for a math game only.
    ''' </summary>
    <Fact>
    Public Sub NewGameOpensInItsOwnTab()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim tabs As Integer = ws.TabControlDocuments.Tabs.Count
                   Dim game As UGameDoc = Workspace.NewGame("Basic Addition")
                   Assert.Equal(tabs + 1, ws.TabControlDocuments.Tabs.Count)
                   Assert.Equal("Basic Addition", ws.TabControlDocuments.SelectedTab.Text)
                   Assert.Equal(31, game.MyDataView.DataGridView1.Rows.Count)
                   Assert.True(ws.ButtonItemGenerate.Enabled)
                   Workspace.NewGame("Antonyms")
                   Assert.False(ws.ButtonItemGenerate.Enabled)
               End Sub)
    End Sub

    ''' <summary>
    ''' Save As names the file and clears the changed mark; a change marks the tab; Open from the
    ''' recent list selects a game that is already open; a missing recent game is refused and
    ''' dropped from the list.
    ''' </summary>
    <Fact>
    Public Sub SaveMarksAndOpenFromRecentList()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Plurals")
                   Dim gamePath As String = Workspace.TempFile("My Plurals.bng")
                   Ui.AnswerFile(gamePath)
                   ws.ButtonItemSaveAs.RaiseClick()
                   Assert.True(File.Exists(gamePath))
                   Assert.Equal("My Plurals.bng", ws.TabControlDocuments.SelectedTab.Text)

                   game.MyDataView.DataGridView1.Rows(0).Cells("ColumnAnswer").Value = "changed"
                   Ui.Pump()
                   Assert.Equal("My Plurals.bng *", ws.TabControlDocuments.SelectedTab.Text)
                   ws.ButtonItemSave.RaiseClick()
                   Assert.Equal("My Plurals.bng", ws.TabControlDocuments.SelectedTab.Text)
                   Assert.Contains("changed", File.ReadAllText(gamePath))

                   ws.TabControlDocuments.SelectedTabIndex = 0
                   Dim tabs As Integer = ws.TabControlDocuments.Tabs.Count
                   RecentItem(ws, "My Plurals.bng").RaiseClick()
                   Assert.Same(game, ws.ActiveGame)
                   Assert.Equal(tabs, ws.TabControlDocuments.Tabs.Count)

                   File.Move(gamePath, gamePath & ".old")
                   ws.CloseGame(game)
                   Dim seen As New List(Of String)
                   Ui.AnswerMessage("OK", seen)
                   RecentItem(ws, "My Plurals.bng").RaiseClick()
                   Assert.Single(seen)
                   Assert.Null(RecentItem(ws, "My Plurals.bng"))
                   Assert.True(Ui.AllAnswered())
               End Sub)
    End Sub

    ''' <summary>
    ''' A game saved by name in the games folder that the Save dialog opens in, then opened by the
    ''' file's plain path, is one recent game with one tab.
    ''' </summary>
    <Fact>
    Public Sub GameSavedInGamesFolderOpensAsTheSameFile()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Antonyms")
                   Dim name As String = Guid.NewGuid().ToString("N") & ".bng"
                   ws.AppSettings.GamesFolder = String.Empty ' as on a new profile, not the folder of the last save
                   Ui.AnswerFile(name)
                   ws.ButtonItemSaveAs.RaiseClick()
                   Dim tabs As Integer = ws.TabControlDocuments.Tabs.Count
                   ws.OpenGame(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Schoolhouse Technologies", "Schoolhouse Bingo", "Games", name))
                   Assert.Same(game, ws.ActiveGame)
                   Assert.Equal(tabs, ws.TabControlDocuments.Tabs.Count)
                   Assert.Single(ws.ItemPanelRecent.Items.OfType(Of DevComponents.DotNetBar.ButtonItem)().Where(Function(item) item.Text = name))
               End Sub)
    End Sub

    Private Shared Function RecentItem(ByVal ws As FormWorkspace, ByVal name As String) As DevComponents.DotNetBar.ButtonItem
        Return ws.ItemPanelRecent.Items.OfType(Of DevComponents.DotNetBar.ButtonItem)().FirstOrDefault(Function(item) item.Text = name)
    End Function

    ''' <summary>
    ''' Closing asks for every changed game: Cancel keeps the program open; otherwise the games
    ''' close and the settings are written, unless the options dialog's reset blocked them.
    ''' </summary>
    <Fact>
    Public Sub ExitAsksForChangedGamesAndWritesSettings()
        Ui.Run(Sub()
                   Workspace.Close()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim first As UGameDoc = Workspace.NewGame("French")
                   Dim second As UGameDoc = Workspace.NewGame("Synonyms")
                   ws.CloseGame(first)
                   Assert.Same(second, ws.ActiveGame)
                   second.MyDataView.DataGridView1.Rows(0).Cells("ColumnAnswer").Value = "changed"
                   Ui.Pump()

                   Ui.AnswerMessage("Cancel")
                   ws.ButtonItemExit.RaiseClick()
                   Ui.Pump()
                   Assert.True(ws.Visible)
                   Assert.Same(second, ws.ActiveGame)

                   Dim settingsFile As String = FileUtilities.AcquireApplicationDataPath() & "/appsettings.xml"
                   File.Delete(settingsFile)
                   ws.AppSettings.ZoomCallSheet = 55
                   Ui.AnswerMessage("No")
                   ws.ButtonItemExit.RaiseClick()
                   Ui.Pump()
                   Assert.False(ws.Visible)
                   Assert.Contains("<ZoomCallSheet>55</ZoomCallSheet>", File.ReadAllText(settingsFile))

                   ws = Workspace.Main()
                   File.Delete(settingsFile)
                   ws.BlockSaveAppSettings = True
                   ws.Close()
                   Ui.Pump()
                   Assert.False(File.Exists(settingsFile))
                   Assert.True(Ui.AllAnswered())
               End Sub)
    End Sub

    ''' <summary>
    ''' The commands follow the view: Generate on the data view makes new items; on the card sheet
    ''' Reshuffle deals new cards, zoom changes and is kept, and the header dialog opens.
    ''' </summary>
    <Fact>
    Public Sub CommandsFollowTheActiveView()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Advanced Multiplication")
                   Dim before As String = ItemsText(game)
                   ws.ButtonItemGenerate.RaiseClick()
                   Assert.NotEqual(before, ItemsText(game))
                   Assert.False(ws.ButtonItemReshuffle.Enabled)

                   game.TabControlViews.SelectedTabIndex = 1
                   Ui.Pump()
                   Assert.True(ws.ButtonItemReshuffle.Enabled)
                   Assert.False(ws.ButtonItemGenerate.Enabled)
                   Dim cards As String = CardsText(game)
                   ws.ButtonItemReshuffle.RaiseClick()
                   Assert.NotEqual(cards, CardsText(game))

                   Dim zoom As Integer = game.MyCardSheetView.MyProperties.Zoom
                   ws.ButtonItemZoomIn.RaiseClick()
                   Assert.Equal(zoom + 10, game.MyCardSheetView.MyProperties.Zoom)
                   Assert.Equal(zoom + 10, ws.AppSettings.ZoomCardSheet)
                   Assert.Equal("Zoom: " & (zoom + 10) & "%", ws.LabelItemZoom.Text)
                   ws.ButtonItemZoomPage.RaiseClick()
                   Assert.Equal(game.MyCardSheetView.CalculateZoom("page"), game.MyCardSheetView.MyProperties.Zoom)

                   Dim opened As New List(Of String)
                   Ui.Answer(Of FormHeaderFooter)((Sub(header) opened.Add(header.Text)), DialogResult.Cancel)
                   ws.ButtonItemHeader.RaiseClick()
                   Assert.Equal({"Header"}, opened)
                   Assert.True(Ui.AllAnswered())
               End Sub)
    End Sub

    Private Shared Function ItemsText(ByVal game As UGameDoc) As String
        Return String.Join("|", game.MyDataView.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("ColumnAnswer").Value)))
    End Function

    Private Shared Function CardsText(ByVal game As UGameDoc) As String
        Return String.Join("|", Workspace.CardCells(game).Select(Function(c) c.Answer))
    End Function

    ''' <summary>
    ''' Print sends the card and call sheets to the printer chosen in the print dialog (CUPS' PDF
    ''' printer, which writes ~root/PDF), each card page carrying the evaluation notice: every
    ''' call, free cell and card number on the paper, a number inside its card's column.
    ''' </summary>
    <Fact>
    Public Sub PrintSendsCardAndCallSheetsToThePrinter()
        Dim started As Date = Now.AddSeconds(-1)
        Dim cells As CardTableCell() = Nothing
        Dim column As RectangleF
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Classic Bingo (1-75)")
                   cells = Workspace.CardCells(game).ToArray()
                   ' The first card's first column, in points (a page unit is a hundredth of an inch).
                   Dim card As CardTable = game.MyCardSheetView.Pages(0).CardTables(0)
                   column = New RectangleF(card.Columns(0).Left * 0.72F, card.Top * 0.72F, card.Columns(0).Width * 0.72F, card.Height * 0.72F)
                   Ui.Answer(Of FormPrintDialog)(Sub(dialog)
                                                     Assert.Equal("PDF", dialog.ComboBoxCardSheetPrinters.Text)
                                                     dialog.NumericUpDownCardSheets.Value = 1
                                                     dialog.NumericUpDownCallSheets.Value = 1
                                                     dialog.ButtonPrint.PerformClick()
                                                 End Sub, DialogResult.OK)
                   ws.ButtonItemPrint.RaiseClick()
                   Assert.True(Ui.AllAnswered())
               End Sub)
        Dim pdfs As String() = {}
        For i As Integer = 1 To 120
            If Directory.Exists("/root/PDF") Then pdfs = Directory.GetFiles("/root/PDF", "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= started).ToArray()
            If pdfs.Length >= 2 Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.True(pdfs.Length >= 2)
        Threading.Thread.Sleep(1000)
        ' Each PDF's words with their boxes in points, as pdftotext -bbox finds them.
        Dim words = pdfs.Select(Function(f) Text.RegularExpressions.Regex.Matches(Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & f & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd(), "xMin=""(\S+)"" yMin=""(\S+)"" xMax=""(\S+)"" yMax=""(\S+)"">([^<]*)<").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) (Box:=RectangleF.FromLTRB(Val(m.Groups(1).Value), Val(m.Groups(2).Value), Val(m.Groups(3).Value), Val(m.Groups(4).Value)), Text:=m.Groups(5).Value)).ToArray()).ToArray()
        Dim cardWords = words.First(Function(w) w.Any(Function(c) c.Text = "FREE"))
        Dim calls As String = String.Join(" ", words.First(Function(w) w.Any(Function(c) c.Text = "CALL")).Select(Function(c) c.Text))
        Assert.Contains(cardWords, Function(c) c.Text = "SCHOOLHOUSE")
        Assert.All(Enumerable.Range(1, 75), Sub(n) Assert.Matches("\b" & "BINGO"((n - 1) \ 15) & " ?- ?" & n & "\b", calls))
        Assert.Equal(cells.Count(Function(c) c.FreeCell), cardWords.Count(Function(c) c.Text = "FREE"))
        Assert.All(cells.Where(Function(c) Not c.FreeCell).GroupBy(Function(c) c.Answer), Sub(g) Assert.True(cardWords.Count(Function(c) c.Text = g.Key) >= g.Count(), g.Key))
        Assert.Contains(cardWords, Function(c) c.Text = cells(0).Answer AndAlso column.Contains(c.Box))
    End Sub

    ''' <summary>
    ''' Preferences apply the theme, save reminder and spelling choices to the open games; a new
    ''' game's grid shows its cells in the data font chosen.
    ''' </summary>
    <Fact>
    Public Sub PreferencesApplyToOpenGames()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Alphabet")
                   Ui.Answer(Of FormFontDialog)(Sub(dialog) dialog.ComboBoxExSizes.SelectedItem = 20, DialogResult.OK)
                   Ui.Answer(Function(f)
                                 Dim options As FormOptions = TryCast(f, FormOptions)
                                 If options Is Nothing Then Return False
                                 ' Run from the dialog's own loop, so the font dialog it opens is answered too.
                                 options.BeginInvoke(Sub()
                                                         options.ComboBoxTheme.SelectedIndex = 8
                                                         options.ComboBoxBackupInterval.SelectedIndex = 3
                                                         options.SuperTabControl1.SelectedTab = options.SuperTabItemFont
                                                         options.ButtonFontDialog.PerformClick()
                                                         options.ButtonOk.PerformClick()
                                                         options.DialogResult = DialogResult.OK
                                                     End Sub)
                                 Return True
                             End Function)
                   ws.ButtonItemOptions.RaiseClick()
                   Assert.Equal(Color.FromArgb(164, 55, 58).ToArgb(), ws.StyleManager1.MetroColorParameters.BaseColor.ToArgb())
                   Assert.Equal(ws.MetroCanvasShadeLight, game.MyDataView.DataGridView1.BackgroundColor)
                   Assert.Equal(15 * 60000, ws.TimerSaveReminder.Interval)
                   Assert.Equal(3, ws.AppSettings.SaveReminder)
                   Dim cell As DataGridViewCell = Workspace.NewGame("Alphabet").MyDataView.DataGridView1.Rows(0).Cells("ColumnAnswer")
                   Assert.Equal(ws.AppSettings.DefaultDataGridFont, cell.InheritedStyle.Font)
                   Assert.Equal(20.0F, cell.InheritedStyle.Font.Size)
               End Sub)
    End Sub

    ''' <summary>
    ''' The calendar shows this month; the testing dialog places the window for a screen cast and
    ''' its error reaches the error report.
    ''' </summary>
    <Fact>
    Public Sub CalendarAndTestingDialog()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim month As Date
                   Ui.Answer(Of FormCalendar)((Sub(calendar) month = Ui.AllControls(calendar).OfType(Of DevComponents.Editors.DateTimeAdv.MonthCalendarAdv)().First().DisplayMonth), DialogResult.OK)
                   ws.ButtonItemCalendar.RaiseClick()
                   Assert.Equal(Today.Month, month.Month)

                   Dim reported As Boolean
                   Ui.Answer(Of FormApplicationTesting)(Sub(testing)
                                                            testing.CheckBoxPositionApp.Checked = True
                                                            testing.CheckBoxGenerateError.Checked = True
                                                        End Sub, DialogResult.OK)
                   Ui.Answer(Of FormExceptions)((Sub(report) reported = True), DialogResult.Cancel)
                   ws.ButtonItemTesting.RaiseClick()
                   Assert.True(reported)
                   Assert.Equal(New Size(1280, 720), ws.Size)
                   Assert.True(Ui.AllAnswered())
               End Sub)
    End Sub

    ''' <summary>
    ''' Page Setup on the card and call sheets opens once and the view keeps the margin and orientation
    ''' set in the dialog; a second opening shows them as they are, and Cancel changes nothing. The
    ''' suite runs in a metric locale (C.UTF-8), where Mono's dialog shows whole millimetres.
    ''' </summary>
    <Fact>
    Public Sub PageSetupOpensOnceAndKeepsTheDialogsSettings()
        Ui.Run(Sub()
                   Dim ws As FormWorkspace = Workspace.Main()
                   Dim game As UGameDoc = Workspace.NewGame("Alphabet")
                   Dim documents As Printing.PrintDocument() = {game.MyCardSheetView.MyPrintDocument, game.MyCallSheetView.MyPrintDocument}
                   For tab As Integer = 1 To 2
                       game.TabControlViews.SelectedTabIndex = tab
                       Ui.Pump()
                       Dim page As Printing.PageSettings = documents(tab - 1).DefaultPageSettings
                       Dim shown As New List(Of String)
                       Ui.Answer(PageSetupAnswer(shown, "30", True, "button_ok"))
                       Ui.Answer(PageSetupAnswer(shown, "5", False, "button_cancel"))
                       ws.ButtonItemPageSetup.RaiseClick()
                       Assert.Equal({"25 False"}, shown)
                       Assert.Equal(118, page.Margins.Left)
                       Assert.True(page.Landscape)
                       Dim margins As String = page.Margins.ToString()
                       ws.ButtonItemPageSetup.RaiseClick()
                       Assert.Equal({"25 False", "30 True"}, shown)
                       Assert.Equal(margins, page.Margins.ToString())
                       Assert.True(page.Landscape)
                   Next
                   Assert.True(Ui.AllAnswered())
               End Sub)
    End Sub

    ''' <summary>
    ''' Answers Mono's page setup dialog (a form of named controls): notes the left margin and
    ''' orientation it shows, sets them and clicks the named button.
    ''' </summary>
    Private Shared Function PageSetupAnswer(ByVal shown As List(Of String), ByVal left As String, ByVal landscape As Boolean, ByVal button As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.Text <> "Page Setup" Then Return False
                   Dim named As Dictionary(Of String, Control) = Ui.AllControls(f).ToDictionary(Function(c) c.Name)
                   shown.Add(named("textbox_left").Text & " " & CType(named("radio_landscape"), RadioButton).Checked)
                   named("textbox_left").Text = left
                   CType(named(If(landscape, "radio_landscape", "radio_portrait")), RadioButton).Checked = True
                   CType(named(button), Button).PerformClick()
                   Return True
               End Function
    End Function

End Class
