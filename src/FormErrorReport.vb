Public Class FormErrorReport

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim mb As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(mb.Name, 9, mb.Style)
    End Sub

    Private Sub FormErrorReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This replaces the 9-point font set in New, so that font applies only until the form
        ' loads.
        Me.Font = FormWorkspace.Font

        ' Initialize the control, where the error report is
        ' displayed to the user. Clear the selection from the
        ' text field.
        Me.TextBox1.SelectionStart = 0
        Me.TextBox1.SelectionLength = 0
    End Sub
End Class
