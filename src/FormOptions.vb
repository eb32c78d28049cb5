' Options dialog that loads the current application settings into its controls on Load, shows live
' previews for the chosen background and theme, and writes the choices back to
' FormWorkspace.AppSettings only in ButtonOk_Click. Combo box positions are stored as plain
' integers, so the order of items added in Load must match both the saved setting values and the
' Case numbers of the preview handlers. On OK, any requested resets run first by deleting XML
' files in the application data folder, and then every control value is copied into the settings.
Imports System.IO
Imports System.Xml

Public Class FormOptions
   ''' <summary>
   ''' Working copy of the grid font while the dialog is open; settings only receive it, as a clone,
   ''' in ButtonOk_Click.
   ''' </summary>
   Private _defaultDataGridFont As Font
    Public Property DefaultDataGridFont() As Font
        Get
            Return _defaultDataGridFont
        End Get
        Set(ByVal value As Font)
            _defaultDataGridFont = value
        End Set
    End Property
   Public Sub New()

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Dim stdFont As System.Drawing.Font = SystemFonts.MessageBoxFont
      ' The dialog font takes the family and style of the system message box font but a fixed 9
      ' points, so it follows the system font while keeping layout sizes predictable.
      Me.Font = New System.Drawing.Font(stdFont.Name, 9, stdFont.Style)
      ' Each tab gets the same 9.75 pt font for normal and selected states, so tab text does not
      ' change size when a tab is selected.
      For Each SuperTabItemTheme As DevComponents.DotNetBar.SuperTabItem In SuperTabControl1.Tabs
         SuperTabItemTheme.TabFont = New System.Drawing.Font(stdFont.Name, 9.75!, stdFont.Style)
         SuperTabItemTheme.SelectedTabFont = New System.Drawing.Font(stdFont.Name, 9.75!, stdFont.Style)
      Next
   End Sub

   Private Sub FormOptions_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
      ' Cancelling the event stops the default help-button behaviour, so the help file opens
      ' directly instead.
      e.Cancel = True
      Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "ProgramOptions.htm")
   End Sub

   Private Sub FormOptions_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
      ' F1 opens the same ProgramOptions.htm topic as the title-bar help button.
      Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "ProgramOptions.htm")
   End Sub

   Private Sub FormOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      'Save Reminder 
      ComboBoxBackupInterval.Items.Add("No Reminder")
      ComboBoxBackupInterval.Items.Add("5 Minutes")
      ComboBoxBackupInterval.Items.Add("10 Minutes")
      ComboBoxBackupInterval.Items.Add("15 Minutes")
      ' The stored integer is used directly as the index: 0 is no reminder and 1 to 3 are 5, 10
      ' and 15 minutes. A stored value outside -1 to 3 makes the combo box throw
      ' ArgumentOutOfRangeException.
      ComboBoxBackupInterval.SelectedIndex = FormWorkspace.AppSettings.SaveReminder

      'Background 
      ComboBoxBackground.Items.Add("No Background")
      ComboBoxBackground.Items.Add("Calligraphy 1")
      ComboBoxBackground.Items.Add("Calligraphy 2")
      ComboBoxBackground.Items.Add("Circles and Stripes")
      ComboBoxBackground.Items.Add("Circuit")
      ComboBoxBackground.Items.Add("Clouds")
      ComboBoxBackground.Items.Add("Doodle Circles")
      ComboBoxBackground.Items.Add("Doodle Diamonds")
      ComboBoxBackground.Items.Add("Geometry")
      ComboBoxBackground.Items.Add("Lunchbox")
      ComboBoxBackground.Items.Add("School Supplies")
      ComboBoxBackground.Items.Add("Spring")
      ComboBoxBackground.Items.Add("Stars")
      ComboBoxBackground.Items.Add("Straws")
      ComboBoxBackground.Items.Add("Tree Rings")
      ComboBoxBackground.Items.Add("Underwater")
      ' Setting SelectedIndex raises ComboBoxBackground_SelectedIndexChanged, which fills the
      ' preview at once. Item order must match its Cases; for example, index 9 is "Lunchbox" and
      ' shows RibbonLunchBox.
      ComboBoxBackground.SelectedIndex = FormWorkspace.AppSettings.SelectedBackground

      'Theme 
      ComboBoxTheme.Items.Add("White")
      ComboBoxTheme.Items.Add("Light Gray")
      ComboBoxTheme.Items.Add("Dark Gray")
      ComboBoxTheme.Items.Add("Antique")
      ComboBoxTheme.Items.Add("Creamsicle")
      ComboBoxTheme.Items.Add("Provence")
      ComboBoxTheme.Items.Add("Olive")
      ComboBoxTheme.Items.Add("Mint")
      ComboBoxTheme.Items.Add("Rhubarb")
      ' The nine themes map to Cases 0 to 8 in ComboBoxTheme_SelectedIndexChanged, and the change
      ' event paints the preview panels.
      ComboBoxTheme.SelectedIndex = FormWorkspace.AppSettings.SelectedTheme

      'Spelling 
      CheckBoxAutoCheck.Checked = FormWorkspace.AppSettings.AutoSpellCheck
      ' The dictionary list is filled after the auto-check flag, and the saved dictionary name is
      ' selected only if it is still valid.
      LoadDictionaries()

      'Fonts for dataview
      DefaultDataGridFont = FormWorkspace.AppSettings.DefaultDataGridFont
      ' The display text is "Name, Size", for example "Segoe UI, 9"; the font button handler
      ' repeats the same format after a change.
      TextBoxDataGridFont.Text = DefaultDataGridFont.Name & ", " & DefaultDataGridFont.Size

      'Folders
      TextBoxDocuments.Text = FileUtilities.AcquireGamesFolder
      ToolTip1.SetToolTip(TextBoxDocuments, TextBoxDocuments.Text)
      TextBoxClipart.Text = FileUtilities.AcquireClipartFolder
      ToolTip1.SetToolTip(TextBoxClipart, TextBoxClipart.Text)
   End Sub

   ''' <summary>
   ''' Binds the available dictionary names as the combo data source, then selects the saved name
   ''' only when IsValidDictionary accepts it. Otherwise the selection stays wherever the binding
   ''' leaves it.
   ''' </summary>
   Public Sub LoadDictionaries()
      Dim Dictionaries As ArrayList = SpellingUtilities.GetAvailableSpellCheckDictionaries
      ComboBoxDictionaries.DataSource = Dictionaries

      If SpellingUtilities.IsValidDictionary(FormWorkspace.AppSettings.SpellingDictionaryName) Then
         ComboBoxDictionaries.Text = FormWorkspace.AppSettings.SpellingDictionaryName
      End If
   End Sub

   Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
      Try
         ' The Finally block restores the normal cursor even if a reset or setting assignment
         ' throws.
         Cursor.Current = Cursors.WaitCursor
         'reset if user requested
         If CheckBoxResetApplication.Checked = True Then
            ' Resets run before the new values are assigned, so the values chosen in this dialog
            ' are still written to the in-memory settings afterwards.
            ResetApplicationOptions()
         End If

         If CheckBoxResetDataOptions.Checked = True Then
            ResetGameOptions()
         End If

         If CheckBoxResetCardCallOptions.Checked = True Then
            ResetCardCallSheetOptions()
         End If

         If CheckBoxResetMessages.Checked = True Then
            Call FormWorkspace.AppSettings.MyInfoPops.ResetInfoPops()
         End If

         'Save Reminder 
         FormWorkspace.AppSettings.SaveReminder = ComboBoxBackupInterval.SelectedIndex
         ' The interval is both stored and applied to the running workspace immediately, using the
         ' same index.
         FormWorkspace.SetSaveReminderInterval(ComboBoxBackupInterval.SelectedIndex)

         'Spelling 
         FormWorkspace.AppSettings.AutoSpellCheck = CheckBoxAutoCheck.Checked
         ' The dictionary is saved by its displayed name, which LoadDictionaries later validates
         ' before selecting it again.
         FormWorkspace.AppSettings.SpellingDictionaryName = ComboBoxDictionaries.Text

         'Background 
         FormWorkspace.AppSettings.SelectedBackground = ComboBoxBackground.SelectedIndex

         'Theme 
         FormWorkspace.AppSettings.SelectedTheme = ComboBoxTheme.SelectedIndex

         'Datgrid font
         FormWorkspace.AppSettings.DefaultDataGridFont = DefaultDataGridFont.Clone

         'Folders
         If TextBoxDocuments.Text.Trim <> String.Empty AndAlso IO.Directory.Exists(TextBoxDocuments.Text) Then
            ' A folder replaces the saved one only if the text is not blank and the directory
            ' exists; otherwise the previous setting is kept without a message.
            FormWorkspace.AppSettings.GamesFolder = TextBoxDocuments.Text
         End If
         If TextBoxClipart.Text.Trim <> String.Empty AndAlso IO.Directory.Exists(TextBoxClipart.Text) Then
            FormWorkspace.AppSettings.ClipartFolder = TextBoxClipart.Text
         End If
      Finally
         Cursor.Current = Cursors.Default
      End Try

   End Sub

   ''' <summary>
   ''' Deletes appsettings.xml from the application data folder and then sets
   ''' FormWorkspace.BlockSaveAppSettings. The flag is set even when the file did not exist.
   ''' </summary>
   Private Sub ResetApplicationOptions()
      Dim AppDataPath As String = FileUtilities.AcquireApplicationDataPath
      Dim TargetFileName As String = String.Empty

      TargetFileName = AppDataPath & "\appsettings.xml"
      If IO.File.Exists(TargetFileName) Then
         IO.File.Delete(TargetFileName)
      End If

      FormWorkspace.BlockSaveAppSettings = True
   End Sub

   ''' <summary>
   ''' Deletes the card sheet and call sheet option files; each is checked first, so a missing file
   ''' is simply skipped.
   ''' </summary>
   Private Sub ResetCardCallSheetOptions()
      Dim AppDataPath As String = FileUtilities.AcquireApplicationDataPath
      Dim TargetFileName As String = String.Empty

      TargetFileName = AppDataPath & "\cardsheetoptions.xml"
      If IO.File.Exists(TargetFileName) Then
         IO.File.Delete(TargetFileName)
      End If

      TargetFileName = AppDataPath & "\callsheetoptions.xml"
      If IO.File.Exists(TargetFileName) Then
         IO.File.Delete(TargetFileName)
      End If
   End Sub

   ''' <summary>
   ''' Deletes every .xml file in the application data folder except the three files owned by the
   ''' other reset routines, so each reset checkbox affects only its own files. Both the extension
   ''' and the name comparisons are case-sensitive.
   ''' </summary>
   Private Sub ResetGameOptions()
      Dim AppDataPath As String = FileUtilities.AcquireApplicationDataPath
      Dim DirInfo As New DirectoryInfo(AppDataPath)
      Dim Files As FileInfo()

      Try
         ' If the folder cannot be listed for one of these reasons, nothing is deleted and the
         ' method returns quietly. Other exceptions reach ButtonOk_Click, where the Finally block
         ' still restores the cursor.
         Files = DirInfo.GetFiles
      Catch ex As ArgumentNullException
         Return
      Catch ex As System.IO.DirectoryNotFoundException
         Return
      Catch ex As System.Security.SecurityException
         Return
      Catch ex As NotSupportedException
         Return
      End Try

      For Each CurrentFile As FileInfo In Files
         If CurrentFile.Extension = ".xml" AndAlso CurrentFile.Name <> "appsettings.xml" _
             AndAlso CurrentFile.Name <> "cardsheetoptions.xml" AndAlso CurrentFile.Name <> "callsheetoptions.xml" Then
            'whack it
            Try
               ' A file that cannot be deleted is skipped, and the loop carries on with the
               ' remaining files.
               CurrentFile.Delete()
            Catch ex As System.IO.IOException
               Continue For
            Catch ex As System.Security.SecurityException
               Continue For
            Catch ex As UnauthorizedAccessException
               Continue For
            End Try
         End If
      Next
   End Sub

   Private Sub ComboBoxBackground_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxBackground.SelectedIndexChanged
      ' Case 0 clears the preview. Case Else also covers -1, when nothing is selected, and shows
      ' the School Supplies image.
      Select Case ComboBoxBackground.SelectedIndex
         Case 0
            PictureBoxBackgroundPreview.Image = Nothing
         Case 1
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonCalligraphy1
         Case 2
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonCalligraphy2
         Case 3
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonCircleAndStripes
         Case 4
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonCircuit
         Case 5
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonClouds
         Case 6
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonDoodleCircles
         Case 7
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonDoodleDiamonds
         Case 8
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonGeometry
         Case 9
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonLunchBox
         Case 10
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonSchoolStuff
         Case 11
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonSpring
         Case 12
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonStars
         Case 13
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonStraws
         Case 14
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonTreeRings
         Case 15
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonUnderwater
         Case Else
            PictureBoxBackgroundPreview.Image = My.Resources.RibbonSchoolStuff
      End Select
   End Sub

   Private Sub ComboBoxTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxTheme.SelectedIndexChanged
      ' PanelThemePreview1 shows the theme's background colour and PanelThemePreview2 its accent
      ' colour. Case Else repeats the White theme.
      Select Case ComboBoxTheme.SelectedIndex
         Case 0
            PanelThemePreview1.Style.BackColor1.Color = Color.White
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(43, 87, 154)
         Case 1
            PanelThemePreview1.Style.BackColor1.Color = Color.FromArgb(235, 235, 235)
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(43, 87, 154)
         Case 2
            PanelThemePreview1.Style.BackColor1.Color = Color.FromArgb(160, 160, 160)
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(0, 0, 0)
         Case 3
            PanelThemePreview1.Style.BackColor1.Color = Color.FloralWhite
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(106, 76, 61)
         Case 4
            PanelThemePreview1.Style.BackColor1.Color = Color.White
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(211, 115, 11)
         Case 5
            PanelThemePreview1.Style.BackColor1.Color = Color.FromArgb(240, 236, 246)
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(86, 36, 128)
         Case 6
            PanelThemePreview1.Style.BackColor1.Color = Color.FromArgb(242, 240, 230)
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(110, 99, 48)
         Case 7
            PanelThemePreview1.Style.BackColor1.Color = Color.White
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(25, 143, 125)
         Case 8
            PanelThemePreview1.Style.BackColor1.Color = Color.White
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(164, 55, 58)
         Case Else
            PanelThemePreview1.Style.BackColor1.Color = Color.White
            PanelThemePreview2.Style.BackColor1.Color = Color.FromArgb(43, 87, 154)
      End Select
   End Sub

   Private Sub ButtonFontDialog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFontDialog.Click
      ' The font dialog works on the current working font, and the font and its label change only
      ' when the user confirms with OK.
      Using FD As New FormFontDialog
         FD.HideColorOption = True
         FD.MyFont = DefaultDataGridFont

         If FD.ShowDialog = DialogResult.OK Then
            DefaultDataGridFont = FD.MyFont
            TextBoxDataGridFont.Text = DefaultDataGridFont.Name & ", " & DefaultDataGridFont.Size
         End If
      End Using
   End Sub

   Private Sub ButtonDocuments_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDocuments.Click
      Using FBD As New FolderBrowserDialog
         ' The browser starts at the folder in the text box, and cancelling leaves the text
         ' unchanged.
         FBD.SelectedPath = TextBoxDocuments.Text

         If FBD.ShowDialog = DialogResult.OK Then
            TextBoxDocuments.Text = FBD.SelectedPath
         End If
      End Using
   End Sub

   Private Sub ButtonClipart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClipart.Click
      Using FBD As New FolderBrowserDialog
         ' Same as the documents folder button, but for the clipart folder text box.
         FBD.SelectedPath = TextBoxClipart.Text

         If FBD.ShowDialog = DialogResult.OK Then
            TextBoxClipart.Text = FBD.SelectedPath
         End If
      End Using
   End Sub

   Private Sub ButtonReplaceSamples_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonReplaceSamples.Click
      ' Runs as soon as the button is clicked, independent of OK and of the folder text boxes.
      FileUtilities.RefreshGamesFolder()
   End Sub
End Class
