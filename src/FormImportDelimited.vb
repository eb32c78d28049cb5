''' <summary>
''' Import Text: the user picks a text file and the separator between answer and clue. The data
''' view reads TextBoxFile and Delimiter after OK, then reads the file itself.
''' </summary>
Public Class FormImportDelimited

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim f As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(f.Name, 9, f.Style)
    End Sub

    ''' <summary>
    ''' The separator chosen: a tab, a comma, a semicolon, or the text typed under Other.
    ''' </summary>
    Public ReadOnly Property Delimiter() As String
        Get
            If RadioButtonTab.Checked Then Return vbTab
            If RadioButtonComma.Checked Then Return ","
            If RadioButtonSemicolon.Checked Then Return ";"
            Return TextBoxOther.Text
        End Get
    End Property

    Private Sub ButtonFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFile.Click
        Using openFiledialog As New OpenFileDialog()
            openFiledialog.InitialDirectory = FileUtilities.AcquireImportFolder()
            openFiledialog.Filter = "Text Files (*.txt;*.csv)|*.txt;*.csv|All Files (*.*)|*.*"
            If openFiledialog.ShowDialog(Me) = DialogResult.OK Then TextBoxFile.Text = openFiledialog.FileName
        End Using
    End Sub

    Private Sub TextBoxOther_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxOther.TextChanged
        ' Typing a separator chooses Other.
        If TextBoxOther.Text <> String.Empty Then RadioButtonOther.Checked = True
    End Sub

    Private Sub FormImportDelimited_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "ImportText.htm")
    End Sub

    Private Sub FormImportDelimited_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "ImportText.htm")
    End Sub
End Class
