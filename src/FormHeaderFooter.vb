''' <summary>
''' A dialog edits one page header or footer: visibility, padding, left/center/right text and the
''' text font and color. LoadHeaderProperties or LoadFooterProperties stores the given object, sets
''' the caption to "Header" or "Footer" and fills the controls through UpdateControls. On OK, the
''' caption decides which stored object receives the control values. m_BlockEvents keeps the combo
''' box handlers quiet while controls are filled. Font and color edits rebuild a sample label
''' through ShowSample, and the label's font and color are what get saved.
''' </summary>
Public Class FormHeaderFooter

    ''' <summary>
    ''' True only while UpdateControls is filling controls, so the combo box handlers skip
    ''' GetFontStyles and ShowSample; UpdateControls calls ShowSample itself once at the end.
    ''' </summary>
    Private m_BlockEvents As Boolean
    Private _headerProperties As PageHeaderProperties


    Public Property HeaderProperties() As PageHeaderProperties
        Get
            Return Me._headerProperties
        End Get
        Set(ByVal value As PageHeaderProperties)
            Me._headerProperties = value
        End Set
    End Property
    Private _footerProperties As PageFooterProperties
    Public Property FooterProperties() As PageFooterProperties
        Get
            Return Me._footerProperties
        End Get
        Set(ByVal value As PageFooterProperties)
            Me._footerProperties = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Apply current system font to the form
        Dim actfont As Font = SystemFonts.MessageBoxFont
        ' Keeps the system message-box font's name and style but fixes the size at 9 points.
        Me.Font = New Font(actfont.Name, 9, actfont.Style)

        ' Applies new font name and style to the superTooltip's font
        MySuperTooltip1.DefaultFont = SystemFonts.MessageBoxFont
        'Load fonts
        ComboBoxExFont.LoadFonts()
        ComboBoxExFont.DropDownWidth = 368
        'Load font sizes
        GetFontSizes()
        ' Runs before any properties are loaded, so the enabled state starts from the designer
        ' value of CheckBoxVisible.
        EnableDisableControls()
    End Sub

    Private Sub FormHeaderFooter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Applies the single text style color to the form and both group boxes.
    ''' </summary>
    Private Sub SetStyleColors()
        Dim color As Color
        color = FontUtilities.GetTextStyleColor()
        Me.ForeColor = color
        Me.GroupText.ForeColor = color
        Me.GroupBoxFont.ForeColor = color
    End Sub


#Region " Load and apply properties to the controls "

    Private Sub ButtonOkClick(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        ' Only the Load methods set the caption, and any caption other than "Header" writes to the
        ' footer object.
        If Me.Text = "Header" Then
            Me.UpdateHeaderProperties()
        Else
            Me.UpdateFooterProperties()
        End If
    End Sub

    ''' <summary>
    ''' Loads the header properties
    ''' </summary>
    ''' <param name="properties">The header properties to load</param>
    Public Sub LoadHeaderProperties(ByVal properties As PageHeaderProperties)
        ' The null check comes before anything is stored, so a failed call leaves the caption and
        ' the controls unchanged.
        If properties Is Nothing Then Throw New ArgumentNullException("properties")

        Me._headerProperties = properties

        Me.Text = "Header"
        UpdateControls(Me._headerProperties)
    End Sub

    ''' <summary>
    ''' Loads the footer properties
    ''' </summary>
    ''' <param name="properties">The footer properties to load</param>
    Public Sub LoadFooterProperties(ByVal properties As PageFooterProperties)
        If properties Is Nothing Then Throw New ArgumentNullException("properties")

        Me._footerProperties = properties

        Me.Text = "Footer"
        UpdateControls(Me._footerProperties)
    End Sub

    ''' <summary>
    ''' The order matters. The font name is set first, then GetFontStyles rebuilds the style list
    ''' for that family, and only then is the style text applied so it can match an entry.
    ''' ShowSample runs last so the sample uses all the final values.
    ''' </summary>
    Public Sub UpdateControls(ByVal properties As PageHeaderProperties)
        Dim ex As ArgumentException
        Me.m_BlockEvents = True
        ' CheckedChanged is not gated by m_BlockEvents, so when this value changes it also runs
        ' EnableDisableControls.
        Me.CheckBoxVisible.Checked = properties.Visible
        Me.NumericUpDownPadding.Value = properties.Padding
        Me.TextBoxLeft.Text = properties.Fields.Field1
        Me.TextBoxCenter.Text = properties.Fields.Field2
        Me.TextBoxRight.Text = properties.Fields.Field3
        Me.ComboBoxExFont.Text = properties.Fields.FieldFont.Name
        Me.GetFontStyles(properties.Fields.FieldFont.Name)
        ' Style.ToString gives "Bold, Italic" for combined flags. That matches the item text
        ' GetFontStyles builds and the strings GetFontStyleFromString accepts.
        Me.ComboBoxExStyles.Text = properties.Fields.FieldFont.Style.ToString
        Me.ComboBoxExSizes.Text = properties.Fields.FieldFont.Size

        ' An ArgumentException from the color picker is swallowed, and the previously selected
        ' color stays.
        Try
            Me.ColorPickerButton1.SelectedColor = properties.Fields.FieldColor
        Catch ex
        End Try

        Me.ShowSample()

        Me.m_BlockEvents = False
    End Sub

    ''' <summary>
    ''' This is the footer twin of the header overload; keep the two in step when changing either.
    ''' </summary>
    Public Sub UpdateControls(ByVal properties As PageFooterProperties)
        Dim ex As ArgumentException
        Me.m_BlockEvents = True
        Me.CheckBoxVisible.Checked = properties.Visible
        Me.NumericUpDownPadding.Value = properties.Padding
        Me.TextBoxLeft.Text = properties.Fields.Field1
        Me.TextBoxCenter.Text = properties.Fields.Field2
        Me.TextBoxRight.Text = properties.Fields.Field3
        Me.ComboBoxExFont.Text = properties.Fields.FieldFont.Name
        Me.GetFontStyles(properties.Fields.FieldFont.Name)
        Me.ComboBoxExStyles.Text = properties.Fields.FieldFont.Style.ToString
        Me.ComboBoxExSizes.Text = properties.Fields.FieldFont.Size

        Try
            Me.ColorPickerButton1.SelectedColor = properties.Fields.FieldColor
        Catch ex

        End Try
        Me.ShowSample()

        Me.m_BlockEvents = False
    End Sub

#End Region

    Private Sub CheckBoxVisibleCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxVisible.CheckedChanged
        Me.EnableDisableControls()
    End Sub

    ''' <summary>
    ''' Enables or disables controls based on whether the Visible check box is checked
    ''' </summary>
    Private Sub EnableDisableControls()
        'Enables or disables header/footer elements
        Dim c As Control
        ' Only the form's direct child controls are looped over; nested controls follow their
        ' container's Enabled state.
        If Me.CheckBoxVisible.Checked Then
            For Each c In Me.Controls
                c.Enabled = True
            Next
        Else
            For Each c In Me.Controls
                c.Enabled = False
            Next
            'Except for the visible check box and OK/Cancel buttons
            Me.CheckBoxVisible.Enabled = True
            Me.ButtonOK.Enabled = True
            Me.ButtonCancel.Enabled = True
        End If
    End Sub

#Region " Update Header/Footer properties "
    Public Sub UpdateHeaderProperties()
        HeaderProperties.Visible = Me.CheckBoxVisible.Checked
        ' NumericUpDown.Value is a Decimal, and CType rounds half to even, so 2.5 becomes 2.
        HeaderProperties.Padding = CType(Me.NumericUpDownPadding.Value, Integer)
        HeaderProperties.Fields.Field1 = Me.TextBoxLeft.Text
        HeaderProperties.Fields.Field2 = Me.TextBoxCenter.Text
        HeaderProperties.Fields.Field3 = Me.TextBoxRight.Text
        ' The font comes from the sample label, so the saved font is whatever ShowSample last
        ' built. That includes the default fallback font when the chosen family could not be
        ' created.
        HeaderProperties.Fields.FieldFont = Me.LabelSampleText.Font
        ' The label's ForeColor is kept current by the color picker handler, so it holds the
        ' chosen color.
        HeaderProperties.Fields.FieldColor = Me.LabelSampleText.ForeColor
    End Sub

    Public Sub UpdateFooterProperties()
        FooterProperties.Visible = Me.CheckBoxVisible.Checked
        FooterProperties.Padding = CType(Me.NumericUpDownPadding.Value, Integer)
        FooterProperties.Fields.Field1 = Me.TextBoxLeft.Text
        FooterProperties.Fields.Field2 = Me.TextBoxCenter.Text
        FooterProperties.Fields.Field3 = Me.TextBoxRight.Text
        FooterProperties.Fields.FieldFont = Me.LabelSampleText.Font
        FooterProperties.Fields.FieldColor = Me.LabelSampleText.ForeColor
    End Sub


#End Region

#Region " Font Options "
    ''' <summary>
    ''' Rebuilds the style list from what the family supports, in the order Regular, Italic, Bold,
    ''' "Bold, Italic". It then tries to keep the style that was shown before. If that style is not
    ''' in the new list the first entry is selected, and an empty list selects nothing.
    ''' </summary>
    Private Sub GetFontStyles(ByVal fontName As String)
        Dim i As Integer
        Dim fFamily As FontFamily
        Dim fOk As Boolean
        ' The text is captured before Items.Clear, because clearing can reset what the box shows.
        Dim sText As String = Me.ComboBoxExStyles.Text
        fFamily = New FontFamily(fontName)
        Me.ComboBoxExStyles.Items.Clear()

        If fFamily.IsStyleAvailable(FontStyle.Regular) = True Then
            Me.ComboBoxExStyles.Items.Add(FontStyle.Regular.ToString)
        End If
        If fFamily.IsStyleAvailable(FontStyle.Italic) = True Then
            Me.ComboBoxExStyles.Items.Add(FontStyle.Italic.ToString)
        End If
        If fFamily.IsStyleAvailable(FontStyle.Bold) = True Then
            Me.ComboBoxExStyles.Items.Add(FontStyle.Bold.ToString)
        End If
        ' The combined entry is added only when Italic and Bold are each available on their own.
        If fFamily.IsStyleAvailable(FontStyle.Italic) And fFamily.IsStyleAvailable(FontStyle.Bold) = True Then
            Me.ComboBoxExStyles.Items.Add(FontStyle.Bold.ToString & ", " & FontStyle.Italic.ToString)
        End If
        fFamily.Dispose()

        For i = 0 To Me.ComboBoxExStyles.Items.Count - 1
            If Me.ComboBoxExStyles.Items.Item(i).ToString = sText Then
                Me.ComboBoxExStyles.Text = sText
                fOk = True
                Exit For
            End If
        Next
        If Not fOk Then
            If Me.ComboBoxExStyles.Items.Count > 0 Then
                ' When the font changes, the sample refreshes only through the style box's
                ' SelectedIndexChanged, if this selection change raises it.
                Me.ComboBoxExStyles.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub GetFontSizes()
        ' These sizes are offered in the list; typed values are allowed too, limited by FontSizeOk
        ' to 4 through 144.
        Dim fontsizes() As Integer = {8, 9, 10, 11, 12, 13, 14, 15, 16, 18, 20, 22, 24, 26, 28, 36, 48, 72}

        For Each size As Integer In fontsizes
            Me.ComboBoxExSizes.Items.Add(size)
        Next

    End Sub

    Private Sub ShowSample()

        ' Non-numeric size text returns False with no message and leaves the sample as it was,
        ' while an out-of-range size warns first.
        If Not Me.FontSizeOk() Then Exit Sub

        Dim st As FontStyle = GetFontStyleFromString(Me.ComboBoxExStyles.Text)

        ' Safe to convert here because FontSizeOk has just confirmed the text is numeric.
        Dim tSize As Single = CType(Me.ComboBoxExSizes.Text, Single)

        Dim tName As String = Me.ComboBoxExFont.Text

        Dim font As Font = Nothing

        Dim ex As ArgumentException

        Try
            ' Creating the font can raise ArgumentException; the fallback keeps the requested
            ' size.
            font = New Font(tName, tSize, st)

        Catch ex

            font = FontUtilities.GetDefaultTextFont(tSize)
        End Try

        Me.LabelSampleText.Font = font

        Me.LabelSampleText.ForeColor = Me.ColorPickerButton1.SelectedColor
    End Sub

    ''' <summary>
    ''' For example, "Bold, Italic" returns Bold Or Italic, and any other unknown or empty text
    ''' returns Regular.
    ''' </summary>
    Private Shared Function GetFontStyleFromString(ByVal styleName As String) As FontStyle
        Select Case styleName
            Case "Regular"
                Return FontStyle.Regular

            Case "Bold"
                Return FontStyle.Bold

            Case "Italic"
                Return FontStyle.Italic

            Case "Bold, Italic"
                Return (FontStyle.Bold Or FontStyle.Italic)

            Case Else
                Return FontStyle.Regular
        End Select
    End Function

    Private Sub ComboBoxFonts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxExFont.SelectedIndexChanged
        If Me.m_BlockEvents = False Then
            Me.GetFontStyles(Me.ComboBoxExFont.Text)
        End If
    End Sub

    Private Sub ComboBoxStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxExStyles.SelectedIndexChanged
        If Me.m_BlockEvents = False Then
            Me.ShowSample()
        End If
    End Sub

    ''' <summary>
    ''' Char.IsNumber lets digits through and Char.IsControl lets keys such as Backspace through, so
    ''' a decimal point cannot be typed. Pasted text is not filtered here.
    ''' </summary>
    Private Sub ComboBoxSizes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBoxExSizes.KeyPress
        'Accept only digits and control keys.
        Select Case True
            Case Char.IsNumber(e.KeyChar) = True
                e.Handled = False
            Case Char.IsControl(e.KeyChar) = True
                e.Handled = False
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Typing alone may not raise SelectedIndexChanged, so leaving the box is what applies a typed
    ''' size.
    ''' </summary>
    Private Sub ComboBoxSizes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxExSizes.Leave
        If Me.m_BlockEvents = False Then
            Me.ShowSample()
        End If
    End Sub

    Private Sub ComboBoxSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxExSizes.SelectedIndexChanged
        If Me.m_BlockEvents = False Then
            Me.ShowSample()
        End If
    End Sub

    Private Function FontSizeOk() As Boolean
        ' For example, "200" warns, returns focus to the box and returns False, while "abc"
        ' returns False without a warning.
        If IsNumeric(Me.ComboBoxExSizes.Text) Then
            Dim sSize As Single = CType(Me.ComboBoxExSizes.Text, Single)
            If sSize < 4 Or sSize > 144 Then
                Utilities.ShowWarningMessage("Font size must be between 4 and 144.")
                Me.ComboBoxExSizes.Focus()
                Return False
            Else
                Return True
            End If
        End If

        Return False
    End Function

    Private Sub ColorPickerButtonFont_SelectedColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ColorPickerButton1.SelectedColorChanged
        ' An empty color is ignored. Only ForeColor changes here, and the handler is not gated by
        ' m_BlockEvents, so a loaded color also reaches the label.
        If Me.ColorPickerButton1.SelectedColor.IsEmpty = False Then
            Me.LabelSampleText.ForeColor = Me.ColorPickerButton1.SelectedColor
        End If
    End Sub
#End Region

End Class
