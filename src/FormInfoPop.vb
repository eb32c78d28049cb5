Public Class FormInfoPop
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent()  call.
        Dim mbFont As Font = SystemFonts.MessageBoxFont
        ' Keeps the 9-point size but takes the family and style from the system message box font.
        Me.Font = New Font(mbFont.Name, 9.0!, mbFont.Style)
    End Sub
End Class
