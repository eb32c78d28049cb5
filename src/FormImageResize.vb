Public Class FormImageResize
    ''' <summary>
    ''' Starts True so ValueChanged events raised while the caller presets both values do not
    ''' rescale each other. Load clears it.
    ''' </summary>
    Private m_blockNumericUpDownEvents As Boolean = True
    Private m_originalWidth As Integer
    Private m_originalHeight As Integer

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Dim f = SystemFonts.MessageBoxFont
        Font = New Font(f.Name, 9, f.Style)
    End Sub

    Private Sub FormImageResize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Whatever the caller set before showing the form becomes the original size that every
        ' ratio is taken from.
        m_originalWidth = NumericUpDownWidth.Value
        m_originalHeight = NumericUpDownHeight.Value

        ' Example: a 2000 x 1000 image with limits of 10 to 2500 gets a height maximum of 1250 and
        ' a width minimum of 20, so both limits stay reachable in proportion.
        If m_originalWidth > m_originalHeight Then
            'Limit the height range by the landscape orientation of the image

            'Use the maximum height as the original height, and max width as original width
            NumericUpDownHeight.Maximum = GetProportionedHeight(NumericUpDownWidth.Maximum, m_originalWidth, m_originalHeight)

            'Use the minimum height as the original height, and min width as original width
            NumericUpDownWidth.Minimum = GetProportionedWidth(NumericUpDownHeight.Minimum, m_originalHeight, m_originalWidth)
        ElseIf m_originalHeight > m_originalWidth Then
            'Limit the width range by the portrait orientation of the image

            'Use the maximum width as the original width, and max height as original height
            NumericUpDownWidth.Maximum = GetProportionedWidth(NumericUpDownHeight.Maximum, m_originalHeight, m_originalWidth)

            'Use the minimum width as the original width, and min height as original height
            NumericUpDownHeight.Minimum = GetProportionedHeight(NumericUpDownWidth.Minimum, m_originalWidth, m_originalHeight)
        Else
            'The image is square. Do nothing.
        End If

        m_blockNumericUpDownEvents = False
    End Sub

    Private Sub FormImageResize_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling keeps the form out of context-help pointer mode, and the page opens directly
        ' instead.
        e.Cancel = True
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "ImageResize.htm")
    End Sub

    Private Sub FormImageResize_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "ImageResize.htm")
    End Sub

    Private Sub NumericUpDownWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownWidth.ValueChanged
        If m_blockNumericUpDownEvents Then Return

        If CheckBoxMaintainRatio.Checked Then
            ' The flag stays raised during the assignment so the height handler does not recompute
            ' the width from the rounded height and shift it.
            Dim height = GetProportionedHeight(NumericUpDownWidth.Value, m_originalWidth, m_originalHeight)

            'Get the proportional height based on the new width, then set the height
            m_blockNumericUpDownEvents = True
            ' Setting Value outside Minimum..Maximum throws, so the height is clamped first.
            If height < NumericUpDownHeight.Minimum Then
                NumericUpDownHeight.Value = NumericUpDownHeight.Minimum
            ElseIf height > NumericUpDownHeight.Maximum Then
                NumericUpDownHeight.Value = NumericUpDownHeight.Maximum
            Else
                NumericUpDownHeight.Value = height
            End If
            NumericUpDownHeight.Refresh()
            m_blockNumericUpDownEvents = False
        End If
    End Sub

    Private Sub NumericUpDownHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownHeight.ValueChanged
        If m_blockNumericUpDownEvents Then Return

        If CheckBoxMaintainRatio.Checked Then
            Dim width = GetProportionedWidth(NumericUpDownHeight.Value, m_originalHeight, m_originalWidth)

            'Get the proportional width based on the new height, then set the width
            m_blockNumericUpDownEvents = True
            If width < NumericUpDownWidth.Minimum Then
                NumericUpDownWidth.Value = NumericUpDownWidth.Minimum
            ElseIf width > NumericUpDownWidth.Maximum Then
                NumericUpDownWidth.Value = NumericUpDownWidth.Maximum
            Else
                NumericUpDownWidth.Value = width
            End If
            NumericUpDownWidth.Refresh()
            m_blockNumericUpDownEvents = False
        End If
    End Sub

    Private Shared Function GetProportionedWidth(ByVal newHeight As Integer, ByVal originalHeight As Integer, ByVal originalWidth As Integer) As Integer
        ' Assigning to Integer rounds to the nearest value. For example, a height of 15 out of
        ' 1000 with a width of 2000 gives 30. The originals are at least 10 from the control
        ' minimum, so this never divides by zero.
        Dim ratio As Single = newHeight / originalHeight
        Dim width As Integer = originalWidth * ratio
        Return width
    End Function

    Private Shared Function GetProportionedHeight(ByVal newWidth As Integer, ByVal originalWidth As Integer, ByVal originalHeight As Integer) As Integer
        Dim ratio As Single = newWidth / originalWidth
        Dim height As Integer = originalHeight * ratio
        Return height
    End Function
End Class
