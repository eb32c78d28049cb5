''' <summary>
''' Options window for the picture editor. The constructor sizes the form font and every
''' SuperTabControl1 tab font from the system message box font, keeping its name and style. Both the
''' title-bar help button and F1 open the same help topic.
''' </summary>
Public Class FormPictureEditorOptions

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim baseFont As Font = SystemFonts.MessageBoxFont
        ' Only the size is set here; the name and style still follow the user's system setting.
        Me.Font = New Font(baseFont.Name, 9.0F, baseFont.Style)

        ' Change the font size for the tabs.
        For Each tab As DevComponents.DotNetBar.SuperTabItem In Me.SuperTabControl1.Tabs
            tab.TabFont = New Font(baseFont.Name, 11.25F, baseFont.Style)
            tab.SelectedTabFont = New Font(baseFont.Name, 11.25F, baseFont.Style)
        Next
    End Sub

    Private Sub FormPictureEditorOptions_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default question-mark context-help mode, so only the help topic
        ' opens.
        e.Cancel = True
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "PictureEditorOptions.htm")
    End Sub

    Private Sub FormPictureEditorOptions_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "PictureEditorOptions.htm")
    End Sub
End Class
