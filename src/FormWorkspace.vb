Imports System.Drawing.Printing
Imports System.IO
Imports DevComponents.DotNetBar

''' <summary>
''' The main window. Its command bar works on the game in the selected tab; the start page has a
''' tab of its own, and every open game (a UGameDoc) gets one more. The recent games are listed on
''' the left. Start-up work runs in Load, because My.Forms creates this form while the constructor
''' runs.
''' </summary>
Public Class FormWorkspace

    ''' <summary>
    ''' The open games. AddGame puts each game here together with its tab, and CloseGame takes both
    ''' away again; ActiveGame looks a game up in this collection by the Long ID it reads back from
    ''' the selected tab's name.
    ''' </summary>
    Private m_games As New GameDocumentCollection

    ''' <summary>
    ''' Read once at the start of Load, before the font, theme, background, window bounds and
    ''' reminder are set from it, and written back in FormClosing unless BlockSaveAppSettings is
    ''' set.
    ''' </summary>
    Public Property AppSettings As New ApplicationSettings
    ''' <summary>
    ''' The printer the views clone for a new document, and that they print to.
    ''' </summary>
    Public Property CurrentPrinterSettings As PrinterSettings
    ''' <summary>
    ''' Path of the help file below Application.StartupPath, so it starts with a separator.
    ''' </summary>
    Public Property HelpFile As String = "\Help\Help.chm"
    ''' <summary>
    ''' Set by the options dialog's reset, so the deleted settings file is not written again on exit.
    ''' </summary>
    Public Property BlockSaveAppSettings As Boolean

#Region "Theme colours"
    ''' <summary>
    ''' Canvas and base colour of each theme, in the order of the options dialog's theme list.
    ''' </summary>
    Private Shared ReadOnly ThemeColors As Color(,) = {
        {Color.White, Color.FromArgb(43, 87, 154)},
        {Color.FromArgb(235, 235, 235), Color.FromArgb(43, 87, 154)},
        {Color.FromArgb(160, 160, 160), Color.FromArgb(0, 0, 0)},
        {Color.FloralWhite, Color.FromArgb(106, 76, 61)},
        {Color.White, Color.FromArgb(211, 115, 11)},
        {Color.FromArgb(240, 236, 246), Color.FromArgb(86, 36, 128)},
        {Color.FromArgb(242, 240, 230), Color.FromArgb(110, 99, 48)},
        {Color.White, Color.FromArgb(25, 143, 125)},
        {Color.White, Color.FromArgb(164, 55, 58)}}

    ''' <summary>
    ''' Six percent of the way from the canvas colour to black. For a white canvas each channel is
    ''' 255 + (0 - 255) * 0.06 = 239.7, which CInt rounds to 240.
    ''' </summary>
    Public ReadOnly Property MetroCanvasShadeLight As Color
        Get
            Return Blend(StyleManager1.MetroColorParameters.CanvasColor, Color.Black, 0.06)
        End Get
    End Property

    ''' <summary>
    ''' Three percent toward black. A white canvas gives 255 - 7.65 = 247.35, so each channel
    ''' becomes 247.
    ''' </summary>
    Public ReadOnly Property MetroCanvasShadeLighter As Color
        Get
            Return Blend(StyleManager1.MetroColorParameters.CanvasColor, Color.Black, 0.03)
        End Get
    End Property

    ''' <summary>
    ''' Sixty percent of the way from the base colour to white. The base colour (43, 87, 154)
    ''' becomes (170, 188, 215), because red is 43 + 212 * 0.6 = 170.2.
    ''' </summary>
    Public ReadOnly Property MetroBaseColorLight1 As Color
        Get
            Return Blend(StyleManager1.MetroColorParameters.BaseColor, Color.White, 0.6)
        End Get
    End Property

    ''' <summary>
    ''' Eighty percent toward white. The base colour (43, 87, 154) becomes (213, 221, 235).
    ''' </summary>
    Public ReadOnly Property MetroBaseColorLighter As Color
        Get
            Return Blend(StyleManager1.MetroColorParameters.BaseColor, Color.White, 0.8)
        End Get
    End Property

    ''' <summary>
    ''' Moves each RGB channel by the fraction amount from source toward target: amount 0 returns
    ''' source and 1 returns target. The result is always opaque, because the three-argument
    ''' FromArgb sets alpha to 255. Amounts from 0 to 1 keep every channel within 0 to 255, and
    ''' every caller here passes 0.03 to 0.8.
    ''' </summary>
    Private Shared Function Blend(ByVal source As Color, ByVal target As Color, ByVal amount As Double) As Color
        ' The CInt on the target channel makes the subtraction Integer arithmetic. Byte minus Byte
        ' stays a Byte, and with overflow checks it would throw as soon as the target is darker
        ' than the source.
        Return Color.FromArgb(CInt(source.R + (CInt(target.R) - source.R) * amount), _
            CInt(source.G + (CInt(target.G) - source.G) * amount), CInt(source.B + (CInt(target.B) - source.B) * amount))
    End Function

    Private Sub ApplyTheme()
        ' A stored index outside the table (0 to 8 for its nine rows) falls back to theme 0, the
        ' white canvas with the blue base.
        Dim theme As Integer = If(AppSettings.SelectedTheme >= 0 AndAlso AppSettings.SelectedTheme <= ThemeColors.GetUpperBound(0), AppSettings.SelectedTheme, 0)
        StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ThemeColors(theme, 0), ThemeColors(theme, 1))
        ItemPanelCommands.BackColor = ThemeColors(theme, 0)
        ItemPanelRecent.BackColor = MetroCanvasShadeLight
    End Sub

    ''' <summary>
    ''' The command bar shows the background picked in the options dialog (0 is none).
    ''' </summary>
    Private Sub ApplyBackground()
        ' Index 0 is Nothing, so that choice clears the picture. The array follows the order of
        ' the options list and is built anew on each call.
        Dim backgrounds As Image() = {Nothing, My.Resources.RibbonCalligraphy1, My.Resources.RibbonCalligraphy2, _
            My.Resources.RibbonCircleAndStripes, My.Resources.RibbonCircuit, My.Resources.RibbonClouds, _
            My.Resources.RibbonDoodleCircles, My.Resources.RibbonDoodleDiamonds, My.Resources.RibbonGeometry, _
            My.Resources.RibbonLunchBox, My.Resources.RibbonSchoolStuff, My.Resources.RibbonSpring, _
            My.Resources.RibbonStars, My.Resources.RibbonStraws, My.Resources.RibbonTreeRings, My.Resources.RibbonUnderwater}
        ' The valid indexes run from 0 to 15. Any other index gets RibbonSchoolStuff (index 10),
        ' not the empty background.
        If AppSettings.SelectedBackground >= 0 AndAlso AppSettings.SelectedBackground < backgrounds.Length Then
            ItemPanelCommands.BackgroundImage = backgrounds(AppSettings.SelectedBackground)
        Else
            ItemPanelCommands.BackgroundImage = My.Resources.RibbonSchoolStuff
        End If
    End Sub
#End Region

#Region "Start and exit"
    ''' <summary>
    ''' The Using block disposes the splash when Load ends, including when a step in it throws.
    ''' </summary>
    Private Sub FormWorkspace_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Using splash As New FormSplash
            splash.Show()
            splash.Refresh()

            ' Every later step in Load reads AppSettings, so the settings are read first.
            AppSettings.ReadProperties()
            CurrentPrinterSettings = New PrinterSettings
            Me.Font = AppSettings.DefaultControlFont
            ApplyTheme()
            ApplyBackground()
            ' A stored width or height of zero leaves the designer's bounds in place. FormClosing
            ' stores bounds only in the normal state, so a window that closed maximized gets its
            ' last normal bounds here before it is maximized again, and it returns to them when it
            ' is restored.
            With AppSettings.AppWindowLocationSize
                If .Width > 0 AndAlso .Height > 0 Then Me.Bounds = New Rectangle(.Left, .Top, .Width, .Height)
                If .WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Maximized
            End With

            FileUtilities.AcquireGamesFolder()
            RecentDocumentUtilities.CheckRecentDocuments()
            ' The list is built from AppSettings.RecentDocuments after the settings are read and
            ' the recent documents are checked.
            UpdateRecentDocuments()
            SetSaveReminderInterval(AppSettings.SaveReminder)

            ' The start page goes into the designer's start panel. When UpdateCommands runs, no
            ' game tab exists yet, so ActiveGame is Nothing: the game commands are disabled and
            ' the data bar is hidden.
            Dim startPage As New UStartPage
            startPage.Dock = DockStyle.Fill
            TabControlPanelStart.Controls.Add(startPage)
            UpdateCommands()
        End Using
    End Sub

    ''' <summary>
    ''' Shown runs once the window is on screen, so the notice and an opened game appear over it
    ''' rather than over the splash.
    ''' </summary>
    Private Sub FormWorkspace_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        If MyGlobalVariables.Evaluation AndAlso Not AppSettings.MyInfoPops.HideEvaluation Then
            Using infoPop As New FormInfoPop
                infoPop.LabelX1.Text = "This is the evaluation edition. Every page it prints carries an evaluation notice."
                infoPop.ShowDialog(Me)
                ' The "don't show again" choice is kept in the settings, which FormClosing writes
                ' out.
                AppSettings.MyInfoPops.HideEvaluation = infoPop.CheckBoxNoShow.Checked
            End Using
        End If
        ' A non-empty OpenWithFilePath opens through OpenGame with all of its checks, the same as
        ' a file picked from the open dialog.
        If MyGlobalVariables.OpenWithFilePath <> String.Empty Then
            OpenGame(MyGlobalVariables.OpenWithFilePath)
        End If
    End Sub

    ''' <summary>
    ''' Every game is asked first, so Cancel on any of them keeps the program open with all games.
    ''' </summary>
    Private Sub FormWorkspace_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        For Each doc As UGameDoc In m_games
            If doc.IsOkToClose() = DialogResult.Cancel Then
                e.Cancel = True
                Return
            End If
        Next
        ' Only after every game has agreed are they closed. They stay in m_games and keep their
        ' tabs, because the form itself is closing.
        For Each doc As UGameDoc In m_games
            doc.Close()
        Next
        ' The window state is always saved, but the bounds only in the normal state, so the size
        ' of a minimized or maximized window never replaces the last normal size.
        With AppSettings.AppWindowLocationSize
            .WindowState = Me.WindowState
            If Me.WindowState = FormWindowState.Normal Then
                .Left = Me.Left : .Top = Me.Top : .Width = Me.Width : .Height = Me.Height
            End If
        End With
        ' Stopped here so that no save reminder can ask about games that have just been closed.
        TimerSaveReminder.Stop()
        If Not BlockSaveAppSettings Then AppSettings.WriteProperties()
    End Sub
#End Region

#Region "Games"
    ''' <summary>
    ''' The game in the selected tab, or Nothing on the start page.
    ''' </summary>
    Public ReadOnly Property ActiveGame As UGameDoc
        Get
            Dim tab As SuperTabItem = TabControlDocuments.SelectedTab
            ' The start page's tab does not carry the prefix, so it yields Nothing, just like
            ' having no selected tab.
            If tab Is Nothing OrElse Not tab.Name.StartsWith(GameTabPrefix) Then Return Nothing
            ' For the tab "TabItemGame17", Substring(11) gives "17", which CLng turns into the ID
            ' 17.
            Return m_games(CLng(tab.Name.Substring(GameTabPrefix.Length)))
        End Get
    End Property

    ''' <summary>
    ''' A game's tab is named after the game's ID.
    ''' </summary>
    Private Const GameTabPrefix As String = "TabItemGame"

    Public Sub NewGame()
        Using picker As New FormNewGame
            ' Cancel creates no game. The new game's values are read from the picker before Using
            ' disposes it.
            If picker.ShowDialog(Me) <> DialogResult.OK Then Return
            Dim doc As New UGameDoc(picker.GameName, picker.GameType, picker.GameName)
            AddGame(doc)
        End Using
    End Sub

    Public Sub OpenGameDialog()
        Using fileDlg As New OpenFileDialog
            fileDlg.InitialDirectory = FileUtilities.AcquireGamesFolder()
            ' Only .bng files are offered, starting in the folder that AcquireGamesFolder returns.
            fileDlg.Filter = "Bingo Game (*.bng)|*.bng"
            If fileDlg.ShowDialog(Me) = DialogResult.OK Then OpenGame(fileDlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Files from 2.5.0.520 on open through UGameDoc.Open, older ones through OpenLegacy. A file
    ''' that is no game, or that cannot be read, opens nothing.
    ''' </summary>
    Public Sub OpenGame(ByVal path As String)
        ' A path that is already open, compared without regard to case, only selects that game's
        ' tab, so the same file never opens twice.
        For Each doc As UGameDoc In m_games
            If String.Equals(doc.MyFilePath, path, StringComparison.OrdinalIgnoreCase) Then
                TabControlDocuments.SelectedTab = FindTab(doc)
                Return
            End If
        Next
        ' A path that no longer exists is also dropped from the recent documents, after the
        ' warning.
        If Not File.Exists(path) Then
            Utilities.ShowWarningMessage(My.Resources.MessageFileCannotBeAccessed & " " & path)
            RecentDocumentUtilities.RemoveFromRecentDocuments(path)
            Return
        End If
        ' A result of 0 from IsCompatibleDocumentFile stops the open with a warning, before any
        ' UGameDoc is created.
        If FileUtilities.IsCompatibleDocumentFile(path) = 0 Then
            Utilities.ShowWarningMessage("The file could not be read. It is not a valid bingo file or it is damaged. " & path)
            Return
        End If
        Dim versionInfo As FileVersionInfo = FileUtilities.GetFileVersionInfo(path)
        ' The version is first built from the four number fields. A non-empty Version string that
        ' parses takes their place.
        Dim fileVersion As New Version(versionInfo.MajorVersion, versionInfo.MinorVersion, versionInfo.BuildVersion, versionInfo.RevisionVersion)
        If versionInfo.Version <> String.Empty Then Version.TryParse(versionInfo.Version, fileVersion)

        ' The new game is titled with the bare file name, for example "Animals.bng".
        Dim game As New UGameDoc(IO.Path.GetFileName(path))
        Dim opened As Boolean
        If fileVersion < New Version(2, 5, 0, 520) Then
            opened = game.OpenLegacy(path)
        Else
            opened = game.Open(path)
        End If
        If opened Then
            AddGame(game)
        Else
            ' A game that failed to open was never given a tab, so it is only disposed.
            game.Dispose()
        End If
    End Sub

    Private Sub AddGame(ByVal doc As UGameDoc)
        ' The game goes into m_games before its tab is selected, because ActiveGame, and so
        ' UpdateCommands at the end of this method, find it there through the tab's name.
        m_games.Add(doc)
        doc.Dock = DockStyle.Fill
        Dim panel As New SuperTabControlPanel
        Dim tab As New SuperTabItem
        panel.Dock = DockStyle.Fill
        panel.TabItem = tab
        tab.AttachedControl = panel
        ' The tab name carries the game's ID, and both FindTab and ActiveGame depend on that link.
        tab.Name = GameTabPrefix & doc.ID
        tab.Text = doc.Title
        panel.Controls.Add(doc)
        TabControlDocuments.Controls.Add(panel)
        TabControlDocuments.Tabs.Add(tab)
        doc.FormSetup()
        ' GameChangedEvent redraws the tab title with or without its asterisk; ViewChanged
        ' refreshes the command bar for the new view.
        AddHandler doc.GameChangedEvent, AddressOf Game_Changed
        AddHandler doc.ViewChanged, AddressOf Game_ViewChanged
        TabControlDocuments.SelectedTab = tab
        UpdateCommands()
    End Sub

    ''' <summary>
    ''' Matches a tab by the same prefix-plus-ID name that AddGame gave it, and returns Nothing when
    ''' no tab matches.
    ''' </summary>
    Private Function FindTab(ByVal doc As UGameDoc) As SuperTabItem
        For Each tab As SuperTabItem In TabControlDocuments.Tabs
            If tab.Name = GameTabPrefix & doc.ID Then Return tab
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The tab of a game with unsaved changes ends with an asterisk.
    ''' </summary>
    Private Sub ShowGameTitle(ByVal doc As UGameDoc)
        Dim tab As SuperTabItem = FindTab(doc)
        If tab IsNot Nothing Then tab.Text = doc.Title & If(doc.GameIsChanged, " *", String.Empty)
    End Sub

    Private Sub Game_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ShowGameTitle(DirectCast(sender, UGameDoc))
    End Sub

    Private Sub Game_ViewChanged(ByVal sender As Object, ByVal e As EventArguments.ViewChangedEventArgs)
        UpdateCommands()
    End Sub

    Private Sub SaveGame(ByVal saveAs As Boolean)
        Dim doc As UGameDoc = ActiveGame
        If doc Is Nothing Then Return
        ' The title is redrawn after saving, so the asterisk follows GameIsChanged as the save
        ' left it.
        If saveAs Then doc.SaveAs() Else doc.Save()
        ShowGameTitle(doc)
    End Sub

    ''' <summary>
    ''' Returns False, leaving the game and its tab untouched, when the user cancels the close
    ''' question.
    ''' </summary>
    Public Function CloseGame(ByVal doc As UGameDoc) As Boolean
        If doc.IsOkToClose() = DialogResult.Cancel Then Return False
        doc.Close()
        Dim tab As SuperTabItem = FindTab(doc)
        m_games.Remove(doc)
        TabControlDocuments.Tabs.Remove(tab)
        TabControlDocuments.Controls.Remove(tab.AttachedControl)
        ' Disposing the panel also disposes the UGameDoc inside it, because a control disposes its
        ' child controls along with itself.
        tab.AttachedControl.Dispose()
        ' The last tab that remains is selected; with two tabs left, that is index 1.
        TabControlDocuments.SelectedTabIndex = TabControlDocuments.Tabs.Count - 1
        UpdateCommands()
        Return True
    End Function

    Public Sub UpdateRecentDocuments()
        ' ToList takes a snapshot, because items are removed from the collection being read. Only
        ' ButtonItems go, so any other items in the panel stay.
        For Each item As BaseItem In ItemPanelRecent.Items.OfType(Of ButtonItem)().ToList()
            ItemPanelRecent.Items.Remove(item)
        Next
        For Each recent As RecentDocument In AppSettings.RecentDocuments
            ' Names come from the current item count, so with one other item left in the panel the
            ' first recent game is named ButtonItemRecent1.
            Dim item As New ButtonItem("ButtonItemRecent" & ItemPanelRecent.Items.Count, recent.FileName)
            ' The full path is kept only in the tooltip, which ButtonItemRecent_Click reads back
            ' to open the game.
            item.Tooltip = recent.FilePath
            AddHandler item.Click, AddressOf ButtonItemRecent_Click
            ItemPanelRecent.Items.Add(item)
        Next
        ItemPanelRecent.Refresh()
    End Sub

    Private Sub ButtonItemRecent_Click(ByVal sender As Object, ByVal e As EventArgs)
        OpenGame(DirectCast(sender, ButtonItem).Tooltip)
    End Sub

    ''' <summary>
    ''' The interval is the options dialog's list index: none, 5, 10 or 15 minutes.
    ''' </summary>
    Public Sub SetSaveReminderInterval(ByVal index As Integer)
        ' Stopping first makes a new interval count from zero. Index 0, or any index outside 1 to
        ' 3, leaves the timer stopped.
        TimerSaveReminder.Stop()
        If index > 0 AndAlso index <= 3 Then
            ' Index 2 gives 2 * 5 * 60000 = 600000 ms, which is ten minutes.
            TimerSaveReminder.Interval = index * 5 * 60000
            TimerSaveReminder.Start()
        End If
    End Sub

    Private Sub TimerSaveReminder_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerSaveReminder.Tick
        TimerSaveReminder.Stop()
        For Each doc As UGameDoc In m_games
            ' Only Yes saves. No and Cancel both skip just that game, and the loop goes on to the
            ' next one.
            If doc.GameIsChanged AndAlso Utilities.ShowQuestionMessageYesNoCancel(Me, "Do you want to save the changes to " & doc.Title & "?") = DialogResult.Yes Then
                doc.Save()
                ShowGameTitle(doc)
            End If
        Next
        SetSaveReminderInterval(AppSettings.SaveReminder)
    End Sub
#End Region

#Region "Commands"
    ''' <summary>
    ''' What the command bar offers follows the selected game and its view.
    ''' </summary>
    Private Sub UpdateCommands()
        Dim doc As UGameDoc = ActiveGame
        Dim isGame As Boolean = doc IsNot Nothing
        ' Any view other than "Data View" counts as a sheet, and the code elsewhere treats that as
        ' either the card sheet or the call sheet.
        Dim isSheet As Boolean = isGame AndAlso doc.CurrentView <> "Data View"
        ButtonItemSave.Enabled = isGame
        ButtonItemSaveAs.Enabled = isGame
        ButtonItemClose.Enabled = isGame
        ButtonItemPrint.Enabled = isGame
        ' Generate is offered only on the data view, and only while that view's IsGenerated is
        ' True.
        ButtonItemGenerate.Enabled = isGame AndAlso Not isSheet AndAlso doc.MyDataView.IsGenerated
        For Each item As ButtonItem In {ButtonItemPageSetup, ButtonItemHeader, ButtonItemFooter, ButtonItemReshuffle, _
                                        ButtonItemZoomPage, ButtonItemZoomWidth, ButtonItemZoomIn, ButtonItemZoomOut}
            item.Enabled = isSheet
        Next
        LabelItemZoom.Visible = isSheet
        ' The data view is passed only while it is the shown view; otherwise Nothing hides the
        ' data bar.
        BindDataCommands(If(isGame AndAlso Not isSheet, doc.MyDataView, Nothing))
        If isSheet Then
            ' Refreshes the zoom label from the shown sheet's own zoom, which also stores that
            ' zoom in AppSettings.
            If doc.CurrentView = "Card Sheet View" Then UpdateCardSheetZoom(doc.MyCardSheetView.MyProperties.Zoom) Else UpdateCallSheetZoom(doc.MyCallSheetView.MyProperties.Zoom)
        End If
        ItemPanelCommands.Refresh()
    End Sub

    ''' <summary>
    ''' The data command bar shows while a data view is active and runs that view's commands;
    ''' each item follows its command's Enabled.
    ''' </summary>
    Private Sub BindDataCommands(ByVal view As UDataView)
        Dim items As ButtonItem() = {ButtonItemSpelling, ButtonItemThesaurus, ButtonItemItemActivation, ButtonItemActivateAll, _
            ButtonItemDeactivateAll, ButtonItemInsertRowAbove, ButtonItemInsertRowBelow, ButtonItemDeleteRow, ButtonItemImportWordList, _
            ButtonItemImportText, ButtonItemSymbols, ButtonItemCopyToClues, ButtonItemCut, ButtonItemCopy, ButtonItemPaste}
        Dim commands As Command() = If(view Is Nothing, Nothing, {view.CommandSpelling, view.CommandThesaurus, _
            view.CommandItemActivation, view.CommandActivateAll, view.CommandDeactivateAll, view.CommandInsertRowAbove, _
            view.CommandInsertRowBelow, view.CommandDeleteRow, view.CommandImportVocabList, view.CommandImportText, _
            view.CommandQuickSymbols, view.CommandCopyAnswersToClues, view.CommandCut, view.CommandCopy, view.CommandPaste})
        For i As Integer = 0 To items.Length - 1
            items(i).Command = If(commands Is Nothing, Nothing, commands(i))
            ' With no command bound, the item is disabled explicitly, because it now follows no
            ' command's Enabled.
            If commands Is Nothing Then items(i).Enabled = False
        Next
        ItemPanelDataCommands.Visible = view IsNot Nothing
    End Sub

    Public Sub UpdateCardSheetZoom(ByVal zoom As Integer)
        LabelItemZoom.Text = "Zoom: " & zoom & "%"
        ' The zoom is also stored in AppSettings, so it is written out on exit.
        AppSettings.ZoomCardSheet = zoom
    End Sub

    Public Sub UpdateCallSheetZoom(ByVal zoom As Integer)
        LabelItemZoom.Text = "Zoom: " & zoom & "%"
        AppSettings.ZoomCallSheet = zoom
    End Sub

    ''' <summary>
    ''' "page" and "width" are worked out by the view; a number is a percent (10 to 400).
    ''' </summary>
    Private Sub Zoom(ByVal zoomValue As String)
        Dim doc As UGameDoc = ActiveGame
        If doc Is Nothing Then Return
        Dim percent As Integer
        If doc.CurrentView = "Card Sheet View" Then
            ' A number is a step added to the current zoom. "page" and "width" are not numeric, so
            ' they go to CalculateZoom.
            percent = If(IsNumeric(zoomValue), doc.MyCardSheetView.MyProperties.Zoom + CInt(zoomValue), doc.MyCardSheetView.CalculateZoom(zoomValue))
            ' Clamped to 10 to 400: Zoom In at 395 gives 400, and Zoom Out at 15 gives 10.
            percent = Math.Max(10, Math.Min(400, percent))
            doc.MyCardSheetView.ProcessZoom(percent)
            UpdateCardSheetZoom(percent)
        ElseIf doc.CurrentView = "Call Sheet View" Then
            percent = If(IsNumeric(zoomValue), doc.MyCallSheetView.MyProperties.Zoom + CInt(zoomValue), doc.MyCallSheetView.CalculateZoom(zoomValue))
            percent = Math.Max(10, Math.Min(400, percent))
            doc.MyCallSheetView.ProcessZoom(percent)
            UpdateCallSheetZoom(percent)
        End If
    End Sub

    Private Sub ButtonItemNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemNew.Click
        NewGame()
    End Sub

    Private Sub ButtonItemOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemOpen.Click
        OpenGameDialog()
    End Sub

    Private Sub ButtonItemSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemSave.Click
        SaveGame(False)
    End Sub

    Private Sub ButtonItemSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemSaveAs.Click
        SaveGame(True)
    End Sub

    Private Sub ButtonItemClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemClose.Click
        If ActiveGame IsNot Nothing Then CloseGame(ActiveGame)
    End Sub

    Private Sub ButtonItemExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemExit.Click
        Me.Close()
    End Sub

    Private Sub ButtonItemGenerate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemGenerate.Click
        If ActiveGame IsNot Nothing Then ActiveGame.MyDataView.CommandGenerate.Execute()
    End Sub

    Private Sub ButtonItemReshuffle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemReshuffle.Click
        Dim doc As UGameDoc = ActiveGame
        If doc Is Nothing Then Return
        ' Any view other than the card sheet is taken to be the call sheet. UpdateCommands enables
        ' Reshuffle only on the sheet views.
        If doc.CurrentView = "Card Sheet View" Then doc.MyCardSheetView.Generate() Else doc.MyCallSheetView.Generate()
    End Sub

    Private Sub HeaderFooter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemHeader.Click, ButtonItemFooter.Click
        Dim doc As UGameDoc = ActiveGame
        If doc Is Nothing Then Return
        ' The header and footer buttons share this handler, which tells them apart by the sender.
        Dim isHeader As Boolean = sender Is ButtonItemHeader
        If doc.CurrentView = "Card Sheet View" Then doc.MyCardSheetView.OpenHeaderFooterDialog(isHeader) Else doc.MyCallSheetView.OpenHeaderFooterDialog(isHeader)
    End Sub

    Private Sub ButtonItemPageSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemPageSetup.Click
        Dim doc As UGameDoc = ActiveGame
        If doc Is Nothing Then Return
        If doc.CurrentView = "Card Sheet View" Then doc.MyCardSheetView.ProcessPageSetup() Else doc.MyCallSheetView.ProcessPageSetup()
    End Sub

    Private Sub ZoomItems_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemZoomPage.Click, ButtonItemZoomWidth.Click, ButtonItemZoomIn.Click, ButtonItemZoomOut.Click
        If sender Is ButtonItemZoomPage Then Zoom("page")
        If sender Is ButtonItemZoomWidth Then Zoom("width")
        ' Zoom In and Zoom Out step by 10 percentage points through Zoom.
        If sender Is ButtonItemZoomIn Then Zoom("10")
        If sender Is ButtonItemZoomOut Then Zoom("-10")
    End Sub

    ''' <summary>
    ''' Printing goes through the print dialog; its printer changes reach both views before they
    ''' print the copies chosen. The evaluation notice is drawn by the pages themselves.
    ''' </summary>
    Private Sub ButtonItemPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemPrint.Click
        Dim doc As UGameDoc = ActiveGame
        If doc Is Nothing Then Return
        Using printDialog As New FormPrintDialog
            ' The handlers are added to the dialog, and the dialog is disposed when the Using
            ' block ends.
            AddHandler printDialog.OnCardSheetPrinterChanged, AddressOf doc.MyCardSheetView.OnPrinterChanged
            AddHandler printDialog.OnCallSheetPrinterChanged, AddressOf doc.MyCallSheetView.OnPrinterChanged
            printDialog.PrepareDialog(doc.MyCardSheetView.MyPrintDocument, doc.MyCallSheetView.MyPrintDocument)
            If printDialog.ShowDialog(Me) = DialogResult.OK Then
                ' Each OK prints both sheets, the card sheet first, each prepared before it prints
                ' and with its own number of copies.
                doc.MyCardSheetView.PreparePrintDocument()
                doc.MyCardSheetView.PrintDocument(printDialog.CardSheetCopies)
                doc.MyCallSheetView.PreparePrintDocument()
                doc.MyCallSheetView.PrintDocument(printDialog.CallSheetCopies)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shows the options dialog and applies what it changed to the open games.
    ''' </summary>
    Public Function ShowPreferences() As DialogResult
        Dim result As DialogResult
        Using options As New FormOptions
            ' The result is kept so it can be checked once the dialog has been disposed.
            result = options.ShowDialog(Me)
        End Using
        ' Only OK applies the options; Cancel changes nothing in the open games.
        If result = DialogResult.OK Then
            ApplyTheme()
            ApplyBackground()
            For Each doc As UGameDoc In m_games
                doc.MyDataView.RefreshGridColors()
                doc.ChangeSpellingDictionary(AppSettings.SpellingDictionaryName)
                doc.ChangeAutoSpellCheck(AppSettings.AutoSpellCheck)
            Next
        End If
        Return result
    End Function

    Private Sub ButtonItemOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemOptions.Click
        ShowPreferences()
    End Sub

    Private Sub ButtonItemCalendar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemCalendar.Click
        Using calendar As New FormCalendar
            calendar.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ButtonItemUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemUpdate.Click
        Using updateDialog As New FormUpdate
            updateDialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ButtonItemHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemHelp.Click
        Help.ShowHelp(Me, Application.StartupPath & HelpFile, HelpNavigator.TableOfContents)
    End Sub

    ''' <summary>
    ''' The testing dialog raises an error for the error report, or sizes the window for a screen
    ''' cast.
    ''' </summary>
    Private Sub ButtonItemTesting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItemTesting.Click
        Using testing As New FormApplicationTesting
            If testing.ShowDialog(Me) <> DialogResult.OK Then Return
            If testing.CheckBoxPositionApp.Checked Then
                Me.WindowState = FormWindowState.Normal
                ' Places the window at the top-left of the screen at 1280 by 720 pixels.
                Me.Bounds = New Rectangle(0, 0, 1280, 720)
            End If
            If testing.CheckBoxGenerateError.Checked Then
                Try
                    ' Throwing the exception, rather than only creating it, gives it a stack trace
                    ' before Exceptions.Handle receives it.
                    Throw New InvalidOperationException("This error was raised from the testing dialog.")
                Catch ex As InvalidOperationException
                    Exceptions.Handle(ex)
                End Try
            End If
        End Using
    End Sub

    Private Sub TabControlDocuments_SelectedTabChanged(ByVal sender As Object, ByVal e As SuperTabStripSelectedTabChangedEventArgs) Handles TabControlDocuments.SelectedTabChanged
        ' Each tab change rebuilds the command bar for the newly selected game, or for the start
        ' page.
        UpdateCommands()
    End Sub
#End Region

End Class
