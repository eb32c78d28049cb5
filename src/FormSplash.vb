Public Class FormSplash

    '#Region "Methods"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim f As Font
        f = SystemFonts.MessageBoxFont
        Me.Font = New Font(f.Name, 9, f.Style)
    End Sub

    '#End Region

    Private Sub FormSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set fonts
        LabelApplicationName.Font = FontUtilities.GetSafeFont("Microsoft Sans Serif", 22, FontStyle.Regular)
        LabelVersion.Font = FontUtilities.GetSafeFont("Segoe UI", 9.75, FontStyle.Regular)
        LabelCopyright.Font = FontUtilities.GetSafeFont("Segoe UI", 8.25, FontStyle.Regular)
        LabelCopyright.ForeColor = Color.Gray

        Dim strName As String = My.Application.Info.ProductName & vbCrLf
        ' Select Case True takes the first flag that is True, so if several are set only the
        ' earliest listed edition is added; if none is, the name ends with a bare line break.
        Select Case True
            Case MyGlobalVariables.Evaluation
                strName &= "Evaluation"
            Case MyGlobalVariables.Starter
                strName &= "Starter"
            Case MyGlobalVariables.Basic
                strName &= "Basic"
            Case MyGlobalVariables.Professional
                strName &= "Professional"
        End Select
        LabelApplicationName.Text = strName

        LabelVersion.Text = String.Format(System.Globalization.CultureInfo.CurrentCulture, _
            "Version: {0}.{1}.{2}.{3} ", _
                My.Application.Info.Version.Major, My.Application.Info.Version.Minor, _
                    My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        LabelCopyright.Text = My.Application.Info.Copyright
    End Sub
End Class
