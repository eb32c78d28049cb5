''' <summary>
''' A modal dialog for choosing a font family, style, size and (optionally) a text color, with a
''' live sample label. The caller sets MyFont, MyColor and HideColorOption before showing it, then
''' reads MyFont and MyColor afterwards. Load fills the combo boxes while m_blockOnFormLoad is set,
''' so the change handlers do not react to that setup. After setup, changing the font combo rebuilds
''' the style list, and style or size changes call ShowSample, which builds the sample font and
''' writes it back to MyFont. Closing with OK is refused while the size text fails FontSizeOk.
''' </summary>
Public Class FormFontDialog
    ''' <summary>
    ''' True only while Load fills the controls, so the SelectedIndexChanged and Leave handlers skip
    ''' their work.
    ''' </summary>
    Private m_blockOnFormLoad As Boolean
    ''' <summary>
    ''' The last font built by ShowSample, kept so the next call can dispose it once the label has a
    ''' replacement.
    ''' </summary>
    Private m_sampleFont As Font
    Private _myFont As Font
    Private _myColor As Color
    Private _hideColorOption As Boolean

    Public Property MyFont() As Font
        Get
            Return _myFont
        End Get
        Set(ByVal value As Font)
            _myFont = value
        End Set
    End Property

    Public Property MyColor() As Color
        Get
            Return _myColor
        End Get
        Set(ByVal value As Color)
            _myColor = value
        End Set
    End Property

    Public Property HideColorOption() As Boolean
        Get
            Return _hideColorOption
        End Get
        Set(ByVal value As Boolean)
            _hideColorOption = value
        End Set
    End Property


    Public Sub New()
        InitializeComponent()
        Dim currentFont As Font = SystemFonts.MessageBoxFont
        ' Uses the system message box font's family and style at 9 points for the dialog's own
        ' controls.
        Me.Font = New Font(currentFont.Name, 9, currentFont.Style)
    End Sub

    Private Sub FormFontDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        m_blockOnFormLoad = True

        ' Do not show the color option if caller asked
        If HideColorOption Then
            LabelXColor.Visible = False
            ColorPickerButton1.Visible = False
        End If

        ' Handle possible nulls
        If MyFont Is Nothing Then
            ' With no font from the caller, falls back to a 10-point default so the reads below
            ' have a value.
            MyFont = FontUtilities.GetDefaultTextFont(10)
        End If

        Dim fontName As String = MyFont.FontFamily.Name

        ' Set up initial controls
        ComboBoxExFont.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxExFont.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        ComboBoxExFont.LoadFonts()
        ComboBoxExFont.DropDownWidth = 368


        ComboBoxExFont.Text = fontName
        ' Runs before the style text is set, so the old style it saves is whatever the combo
        ' already holds; if that is not in the new list, index 0 is selected, and the next line
        ' then applies the caller's style.
        GetFontStyles(fontName)
        ComboBoxExStyles.Text = MyFont.Style.ToString

        GetFontSizes()
        ' CInt rounds to the nearest whole number, with halves going to the even number: 10.5
        ' shows as 10 and 11.5 as 12.
        ComboBoxExSizes.Text = CInt(MyFont.Size)

        ' If the picker throws ArgumentException for this color, the exception is swallowed and
        ' the picker keeps its current color.
        Try
            ColorPickerButton1.SelectedColor = MyColor
        Catch ex As System.ArgumentException
        End Try
        ShowSample()

        m_blockOnFormLoad = False
    End Sub

    Private Sub SetStyleColors()
        ' Applies the shared text style color to the form and the font group box.
        Dim colour As Color = FontUtilities.GetTextStyleColor()
        Me.ForeColor = colour
        GroupBoxFont.ForeColor = colour
    End Sub

    Private Sub FormFontDialog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling the close keeps the dialog open when the size is not valid; Cancel or other
        ' results close regardless of size.
        If DialogResult = Windows.Forms.DialogResult.OK AndAlso Not FontSizeOk() Then
            e.Cancel = True
        End If
    End Sub

    Private Sub GetFontStyles(ByVal fontName As String)
        Dim i As Integer
        Dim styleFound As Boolean

        ' Save the old FontStyle.
        Dim oldStyle As String = ComboBoxExStyles.Text

        ' Get the font family corresponding to the requested styles.
        Dim fam As New FontFamily(fontName)

        ' Put the available styles on the combo box.
        ComboBoxExStyles.Items.Clear()
        If fam.IsStyleAvailable(FontStyle.Regular) Then ComboBoxExStyles.Items.Add(FontStyle.Regular.ToString)
        If fam.IsStyleAvailable(FontStyle.Italic) Then ComboBoxExStyles.Items.Add(FontStyle.Italic.ToString)
        If fam.IsStyleAvailable(FontStyle.Bold) Then ComboBoxExStyles.Items.Add(FontStyle.Bold.ToString)
        If fam.IsStyleAvailable(FontStyle.Italic) And fam.IsStyleAvailable(FontStyle.Bold) Then
            ' The text "Bold, Italic" matches FontStyle.Bold Or FontStyle.Italic formatted with
            ' ToString, which Load writes and GetFontStyleFromString reads back.
            ComboBoxExStyles.Items.Add(FontStyle.Bold.ToString + ", " + FontStyle.Italic.ToString)
        End If
        fam.Dispose()


        ' Re-select the old style the ComboBox.
        For i = 0 To ComboBoxExStyles.Items.Count - 1
            If ComboBoxExStyles.Items(i).ToString = oldStyle Then
                ComboBoxExStyles.Text = oldStyle
                styleFound = True
                Exit For
            End If
        Next i

        ' When the previous style is missing from the new family, the first available style is
        ' chosen instead.
        If Not styleFound AndAlso ComboBoxExStyles.Items.Count > 0 Then ComboBoxExStyles.SelectedIndex = 0
    End Sub

    Private Sub GetFontSizes()
        ' Appends without clearing, so repeated calls would duplicate the list; Load calls it
        ' once.
        ComboBoxExSizes.Items.Add(8)
        ComboBoxExSizes.Items.Add(9)
        ComboBoxExSizes.Items.Add(10)
        ComboBoxExSizes.Items.Add(11)
        ComboBoxExSizes.Items.Add(12)
        ComboBoxExSizes.Items.Add(13)
        ComboBoxExSizes.Items.Add(14)
        ComboBoxExSizes.Items.Add(15)
        ComboBoxExSizes.Items.Add(16)
        ComboBoxExSizes.Items.Add(18)
        ComboBoxExSizes.Items.Add(20)
        ComboBoxExSizes.Items.Add(22)
        ComboBoxExSizes.Items.Add(24)
        ComboBoxExSizes.Items.Add(26)
        ComboBoxExSizes.Items.Add(28)
        ComboBoxExSizes.Items.Add(36)
        ComboBoxExSizes.Items.Add(48)
        ComboBoxExSizes.Items.Add(72)
    End Sub

    Private Sub ShowSample()
        ' Leaves the sample and MyFont unchanged while the size is invalid.
        If Not FontSizeOk() Then Return

        Dim style As FontStyle = GetFontStyleFromString(ComboBoxExStyles.Text)
        ' This implicit String-to-Single conversion is only reached after FontSizeOk has confirmed
        ' the text is numeric.
        Dim size As Single = ComboBoxExSizes.Text
        Dim fontName As String = ComboBoxExFont.Text

        ' Set up the label.
        Dim texFont As Font = Nothing
        Dim oldSampleFont As Font = m_sampleFont
        m_sampleFont = Nothing
        Try
            texFont = New Font(fontName, size, style)
            m_sampleFont = texFont
        Catch ex As ArgumentException
            ' Falls back to a default font when the family/style combination cannot be created;
            ' this fallback is not stored in m_sampleFont, so it is not disposed later.
            texFont = FontUtilities.GetDefaultTextFont(size)
        End Try
        LabelSampleText.Font = texFont
        ' The old font is disposed only after the label holds the new one.
        If oldSampleFont IsNot Nothing Then oldSampleFont.Dispose()
        MyFont = texFont
        LabelSampleText.ForeColor = MyColor

    End Sub

    Private Shared Function GetFontStyleFromString(ByVal styleName As String) As FontStyle
        Select Case styleName
            Case "Regular"
                Return FontStyle.Regular
            Case "Bold"
                Return FontStyle.Bold
            Case "Italic"
                Return FontStyle.Italic
            Case "Bold, Italic"
                Return FontStyle.Italic Or FontStyle.Bold
            Case Else
                ' Unrecognized text, including an empty string, maps to Regular.
                Return FontStyle.Regular
        End Select
    End Function

#Region "Control event handlers"
    Private Sub ComboBoxFonts_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxExFont.SelectedIndexChanged
        If Not m_blockOnFormLoad Then GetFontStyles(ComboBoxExFont.Text)
    End Sub

    Private Sub ComboBoxStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxExStyles.SelectedIndexChanged
        If Not m_blockOnFormLoad Then ShowSample()
    End Sub

    Private Sub ComboBoxSizes_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBoxExSizes.KeyPress
        Const OperationHandled As Boolean = True
        Const OperationNotHandled As Boolean = False

        ' Lets digits and control keys such as Backspace through and suppresses all other keys, so
        ' only whole numbers can be typed.
        If OperationHandled = Char.IsNumber(e.KeyChar) Then
            e.Handled = OperationNotHandled
        ElseIf OperationHandled = Char.IsControl(e.KeyChar) Then
            e.Handled = OperationNotHandled
        Else
            e.Handled = OperationHandled
        End If
    End Sub

    Private Sub ComboBoxSizes_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxExSizes.Leave
        If Not m_blockOnFormLoad Then ShowSample()
    End Sub

    Private Sub ComboBoxSizes_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxExSizes.SelectedIndexChanged
        If Not m_blockOnFormLoad Then ShowSample()
    End Sub

    Private Function FontSizeOk() As Boolean
        ' Non-numeric text (for example an empty box) returns False with no message, while "3" or
        ' "150" warns and refocuses the size box; "4" through "144" pass.
        If IsNumeric(ComboBoxExSizes.Text) Then
            Dim fontSize As Single = ComboBoxExSizes.Text
            If fontSize < 4 Or fontSize > 144 Then
                Utilities.ShowWarningMessage("Font size must be between 4 and 144.")
                ComboBoxExSizes.Focus()
            Else
                Return True
            End If
        End If
        Return False
    End Function
#End Region

    Private Sub ColorPickerButton_SelectedColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ColorPickerButton1.SelectedColorChanged
        ' An empty color is ignored, so MyColor keeps the last real choice.
        If Not ColorPickerButton1.SelectedColor.IsEmpty Then
            MyColor = ColorPickerButton1.SelectedColor
            LabelSampleText.ForeColor = ColorPickerButton1.SelectedColor
        End If
    End Sub


End Class
