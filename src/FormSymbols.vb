''' <summary>
''' Quick Symbols: the user clicks symbols to collect them in the text box, and Symbols returns
''' them for the data view to paste into the cell being edited.
''' </summary>
Public Class FormSymbols

    ''' <summary>
    ''' The math and language characters a word list needs, one button each.
    ''' </summary>
    Private Const SYMBOL_SET As String = "÷×±°½¼¾⅓⅔≠≤≥≈√π∞²³¢€£¥µ•–—«»¿¡áàâäãåæçéèêëíìîïñóòôöõøœúùûüýÿßÁÀÂÄÇÉÈÊËÍÎÏÑÓÔÖÚÙÛÜ"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim f As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(f.Name, 9, f.Style)

        ' One button per symbol; a click adds its symbol to the text box.
        For Each symbol As Char In SYMBOL_SET
            Dim b As New Button
            b.Text = symbol
            b.Size = New Size(32, 30)
            b.Font = New Font(f.Name, 12, f.Style)
            b.Margin = New Padding(1)
            b.UseVisualStyleBackColor = True
            AddHandler b.Click, AddressOf SymbolButton_Click
            FlowLayoutPanelSymbols.Controls.Add(b)
        Next
    End Sub

    ''' <summary>
    ''' The symbols picked, as they stand in the text box.
    ''' </summary>
    Public ReadOnly Property Symbols() As String
        Get
            Return TextBoxSymbols.Text
        End Get
    End Property

    Private Sub SymbolButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        TextBoxSymbols.SelectedText = DirectCast(sender, Button).Text
    End Sub

    Private Sub FormSymbols_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "Symbols.htm")
    End Sub

    Private Sub FormSymbols_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "Symbols.htm")
    End Sub
End Class
