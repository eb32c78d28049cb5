''' <summary>
''' A color-picking dialog: the caller sets MyColor before showing it, Load copies it into the
''' picker and preview, each picker change recolors the sample text and the border panel's two
''' background colors, and closing with OK stores the picked color back in MyColor.
''' </summary>
Public Class FormColorDialog

    Public Property MyColor As Color = Color.Black

    Public Sub New()

        ' This call is required by the Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim f As Font = System.Drawing.SystemFonts.MessageBoxFont
        ' Keeps the message box font's family and style but fixes the size at 9 points.
        Me.Font = New System.Drawing.Font(f.Name, 9, f.Style)

        Dim font1 As Font = FontUtilities.GetSafeFont("Verdana", 14, FontStyle.Regular)
        LabelSampleText.Font = font1

    End Sub

    Private Sub FormColorDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ColorPickerButton.SelectedColor = MyColor
        ShowSample(MyColor)

    End Sub

    ' applies the standard text style color to the form
    Private Sub SetStyleColors()

        Dim newColor As Color = FontUtilities.GetTextStyleColor()
        Me.ForeColor = newColor

    End Sub

    Private Sub FormColorDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Any other result leaves MyColor unchanged.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            MyColor = ColorPickerButton.SelectedColor
        End If

    End Sub

    Private Sub ShowSample(color As Color)

        LabelSampleText.ForeColor = color
        ' Both background colors get the same value.
        PanelExBorderColor.Style.BackColor1.Color = color
        PanelExBorderColor.Style.BackColor2.Color = color

    End Sub

    Private Sub ColorPickerButton_SelectedColorChanged(sender As Object, e As EventArgs) Handles ColorPickerButton.SelectedColorChanged
        ShowSample(ColorPickerButton.SelectedColor)
    End Sub
End Class
