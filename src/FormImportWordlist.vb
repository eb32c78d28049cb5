Imports System.IO

Public Class FormImportWordlist

  Sub New()
    InitializeComponent()

    'Change fonts
    Dim fontBase As Font = System.Drawing.SystemFonts.MessageBoxFont
    ' This runs after InitializeComponent, so these fonts replace the designer's Segoe UI
    ' settings.
    Me.Font = New Font(fontBase.Name, 9.0!, fontBase.Style)
    LabelIntroTitle.Font = New Font(fontBase.Name, 12.0!, FontStyle.Bold)
    LabelIntroTitle.ForeColor = Color.FromArgb(86, 134, 184)
    LabelIntroText.Font = New Font(fontBase.Name, 10.0!, fontBase.Style)
  End Sub

  Private Sub FormImportWordlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    'Select "Clues 1" as default
    ComboBoxClues.SelectedIndex = 0
  End Sub

  Private Sub ButtonFile_Click(sender As Object, e As EventArgs) Handles ButtonFile.Click
    SelectFileForImport()
  End Sub

  ''' <summary>
  ''' Get the user to select a imports file and display it in the text box
  ''' </summary>
  Private Sub SelectFileForImport()
    'Get the file from the user
    Dim selectedFile As String = String.Empty
    Using openFiledialog As OpenFileDialog = New OpenFileDialog()
      openFiledialog.ValidateNames = True
      openFiledialog.InitialDirectory = FileUtilities.AcquireImportFolder()
      openFiledialog.Filter = "Word List (*.vwl)|*.vwl"
      ' If the picker is cancelled, selectedFile stays empty, so any path already in the box and
      ' its tooltip are cleared.
      If openFiledialog.ShowDialog = DialogResult.OK Then selectedFile = openFiledialog.FileName

      'Show the file and its path on the interface
      TextBoxFile.Text = selectedFile
      ToolTip1.SetToolTip(TextBoxFile, selectedFile)
    End Using
  End Sub

  Private Sub FormImportWordlist_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    ' Only OK is validated; Cancel and the close box skip both checks and close the dialog.
    If Me.DialogResult = Windows.Forms.DialogResult.OK Then
      Dim filePath As String = TextBoxFile.Text.Trim

      'Validation 1: Check that a file was selected
      If filePath.Trim = String.Empty Then
        Utilities.ShowWarningMessage("No import file path was selected.")
        ' Cancelling the close keeps the dialog open so the path can be corrected.
        e.Cancel = True
        Exit Sub
      End If

      'Validation 2: Check that a file exists
      If File.Exists(filePath) = False Then
        Utilities.ShowWarningMessage("No file could be found at this location: " & filePath)
        e.Cancel = True
        Exit Sub
      End If

      'Save the import path as default when hitting OK
      FormWorkspace.AppSettings.ImportFolder = Path.GetDirectoryName(filePath)
    End If
  End Sub

End Class
