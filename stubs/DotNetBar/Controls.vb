' Stand-in for the plain controls of DevComponents.DotNetBar, DevComponents.DotNetBar.Controls, DevComponents.Editors
' and DevComponents.Editors.DateTimeAdv (a commercial library that can't be had here): each is the Windows Forms
' control it extends, with the library's extra settings as plain properties.

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' A panel drawn with its Style: background, text colour and border.
    ''' </summary>
    Public Class PanelEx
        Inherits Panel

        Public Sub New()
            Style.Changed = AddressOf ApplyStyle
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public ReadOnly Property Style As New ItemStyle
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color

        ''' <summary>
        ''' Takes the back and fore colours from the Style (also when the theme changes).
        ''' </summary>
        Friend Sub ApplyStyle()
            Dim back As Color = Style.BackColor1.Resolve(), fore As Color = Style.ForeColor.Resolve()
            If Not back.IsEmpty Then MyBase.BackColor = back
            If Not fore.IsEmpty Then MyBase.ForeColor = fore
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Style.Paint(e.Graphics, ClientRectangle)
        End Sub
    End Class

    ''' <summary>
    ''' The panel a DockContainerItem shows inside its Bar.
    ''' </summary>
    Public Class PanelDockContainer
        Inherits PanelEx
    End Class

    Public Class LabelX
        Inherits Label

        Public Sub New()
            BackgroundStyle.Changed = Sub()
                                          If Not BackgroundStyle.BackColor.IsEmpty Then BackColor = BackgroundStyle.BackColor
                                      End Sub
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
        Public Property WordWrap As Boolean

        Private m_align As StringAlignment, m_lineAlign As StringAlignment = StringAlignment.Center

        Public Property TextAlignment As StringAlignment
            Get
                Return m_align
            End Get
            Set(value As StringAlignment)
                m_align = value
                UpdateTextAlign()
            End Set
        End Property

        Public Property TextLineAlignment As StringAlignment
            Get
                Return m_lineAlign
            End Get
            Set(value As StringAlignment)
                m_lineAlign = value
                UpdateTextAlign()
            End Set
        End Property

        Private Sub UpdateTextAlign()
            ' ContentAlignment holds one bit per cell of a 3 x 3 grid: rows of four bits, columns 1, 2, 4.
            TextAlign = CType((1 << m_align) << (4 * m_lineAlign), ContentAlignment)
        End Sub
    End Class

    Public Class ButtonX
        Inherits Button

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property FocusCuesEnabled As Boolean = True
    End Class

    ''' <summary>
    ''' A button that lets the user choose a colour (a ColorDialog) and shows it as a swatch.
    ''' </summary>
    Public Class ColorPickerButton
        Inherits ButtonX

        Private m_image As Image
        Private m_color As Color = Color.Empty
        Private m_rect As New Rectangle(0, 0, 16, 16)

        Public Event SelectedColorChanged As EventHandler
        Public Property AutoExpandOnClick As Boolean

        Public Property SelectedColor As Color
            Get
                Return m_color
            End Get
            Set(value As Color)
                If value = m_color Then Exit Property
                m_color = value
                MyBase.Image = ColorPickerDropDown.MakeSwatchImage(m_image, m_color, m_rect)
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shadows Property Image As Image
            Get
                Return m_image
            End Get
            Set(value As Image)
                m_image = value
                MyBase.Image = ColorPickerDropDown.MakeSwatchImage(m_image, m_color, m_rect)
            End Set
        End Property

        ''' <summary>
        ''' Where on the Image the selected colour is shown.
        ''' </summary>
        Public Property SelectedColorImageRectangle As Rectangle
            Get
                Return m_rect
            End Get
            Set(value As Rectangle)
                m_rect = value
                MyBase.Image = ColorPickerDropDown.MakeSwatchImage(m_image, m_color, m_rect)
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim picked As Color = ColorPickerDropDown.PickColor(Me, m_color)
            If Not picked.IsEmpty Then SelectedColor = picked
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle
        Public Property DisabledBackColor As Color
        Public Property PreventEnterBeep As Boolean
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle

        ''' <summary>
        ''' With an owner-draw DrawMode the items are drawn here as their text (before any DrawItem handler).
        ''' </summary>
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

        ''' <summary>
        ''' Fills the list with the names of the installed font families.
        ''' </summary>
        Public Sub LoadFonts()
            Items.Clear()
            For Each family As FontFamily In FontFamily.Families
                Items.Add(family.Name)
            Next
        End Sub
    End Class

    Public Class CheckBoxX
        Inherits CheckBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
    End Class

    Public Class DataGridViewX
        Inherits DataGridView

        Public Property SelectAllSignVisible As Boolean = True
    End Class

    ''' <summary>
    ''' A read-only text column whose TextAlignment and WordWrap go to its cell style.
    ''' </summary>
    Public Class DataGridViewLabelXColumn
        Inherits DataGridViewTextBoxColumn

        Private m_align As StringAlignment

        Public Property TextAlignment As StringAlignment
            Get
                Return m_align
            End Get
            Set(value As StringAlignment)
                m_align = value
                DefaultCellStyle.Alignment = CType(16 << value, DataGridViewContentAlignment)
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End Get
            Set(value As Boolean)
                DefaultCellStyle.WrapMode = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A combo box column. The items show as their text (DisplayMember is kept but not passed on, as the items are
    ''' plain strings or ComboItems).
    ''' </summary>
    Public Class DataGridViewComboBoxExColumn
        Inherits DataGridViewComboBoxColumn

        Public Shadows Property DisplayMember As String
        Public Property DropDownHeight As Integer
        Public Property ImeMode As ImeMode
        Public Property IntegralHeight As Boolean
        Public Property ItemHeight As Integer
        Public Property RightToLeft As RightToLeft
    End Class

End Namespace

Namespace DevComponents.Editors

    ''' <summary>
    ''' An entry of a combo box, shown by its Text.
    ''' </summary>
    Public Class ComboItem
        Inherits System.ComponentModel.Component

        Public Property Text As String = String.Empty

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>
    ''' A month calendar that shows the month of DisplayMonth.
    ''' </summary>
    Public Class MonthCalendarAdv
        Inherits MonthCalendar

        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DaySize As Size
        Public Property MarkedDates As Date()

        Public Property AnnuallyMarkedDates As Date()
            Get
                Return AnnuallyBoldedDates
            End Get
            Set(value As Date())
                AnnuallyBoldedDates = value
            End Set
        End Property

        Public Property MonthlyMarkedDates As Date()
            Get
                Return MonthlyBoldedDates
            End Get
            Set(value As Date())
                MonthlyBoldedDates = value
            End Set
        End Property
        Public Property WeeklyMarkedDays As DayOfWeek()

        Public Property DisplayMonth As Date
            Get
                Return New Date(SelectionStart.Year, SelectionStart.Month, 1)
            End Get
            Set(value As Date)
                SetDate(value)
            End Set
        End Property

        ''' <summary>
        ''' A transparent colour (which the month calendar can't show) keeps the current one.
        ''' </summary>
        Public Overrides Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(value As Color)
                If value.A = 255 Then MyBase.BackColor = value
            End Set
        End Property
    End Class

End Namespace
