' Stand-in for the plain controls of DevComponents.DotNetBar, DevComponents.DotNetBar.Controls, DevComponents.Editors
' and DevComponents.Editors.DateTimeAdv (a commercial library that can't be had here): each is the Windows Forms
' control it extends (the month calendar is drawn here), with the library's extra settings as plain properties.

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

        Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        Private m_newRow As DataGridViewRow
        Private m_font As Font
        Private m_creatingHandle As Boolean

        ''' <summary>
        ''' When the user starts a row in the new row, .NET adds the next new row and raises RowsAdded
        ''' for it. Mono adds it without that event once the started row is committed, and raises
        ''' UserAddedRow whenever the current cell enters the new row; so RowsAdded is raised here when
        ''' the new row entered before has become a row, and when the new row of an empty grid is
        ''' entered (so that first row gets the number, picture and column a new row is given).
        ''' </summary>
        Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
            If OnMono AndAlso (e.Row.Index = 0 OrElse m_newRow?.DataGridView Is Me AndAlso Not m_newRow.IsNewRow) Then OnRowsAdded(New DataGridViewRowsAddedEventArgs(e.Row.Index, 1))
            m_newRow = e.Row
            MyBase.OnUserAddedRow(e)
        End Sub

        ''' <summary>
        ''' Mono replaces the new row when the window is created, raising RowsRemoved (and no RowsAdded)
        ''' and losing the values set in it; .NET keeps the row, so the event is held back here and the
        ''' values are set in the new one.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            Dim newRow As DataGridViewRow = If(OnMono AndAlso NewRowIndex >= 0, Rows(NewRowIndex), Nothing)
            m_creatingHandle = OnMono
            MyBase.OnHandleCreated(e)
            m_creatingHandle = False
            If newRow IsNot Nothing AndAlso newRow.DataGridView Is Nothing Then Rows(NewRowIndex).SetValues(newRow.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value).ToArray())
        End Sub

        Protected Overrides Sub OnRowsRemoved(ByVal e As DataGridViewRowsRemovedEventArgs)
            If Not m_creatingHandle Then MyBase.OnRowsRemoved(e)
        End Sub

        ''' <summary>
        ''' .NET carries a font change into a DefaultCellStyle font equal to the old font; Mono does not.
        ''' </summary>
        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            If OnMono AndAlso Object.Equals(DefaultCellStyle.Font, m_font) Then DefaultCellStyle.Font = Font
            m_font = Font
            MyBase.OnFontChanged(e)
        End Sub

        ''' <summary>
        ''' .NET commits nothing when the current cell is not being edited; Mono sets its value again,
        ''' raising CellValueChanged for a value that did not change.
        ''' </summary>
        Public Shadows Function CommitEdit(ByVal context As DataGridViewDataErrorContexts) As Boolean
            Return (OnMono AndAlso Not IsCurrentCellInEditMode) OrElse MyBase.CommitEdit(context)
        End Function

        ''' <summary>
        ''' .NET focuses a grid that is clicked; Mono only makes it the active control, which leaves it
        ''' without the keyboard when its window does not have the focus (as after a dialog).
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If OnMono AndAlso Not ContainsFocus Then Focus()
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>
        ''' Mono keeps a value set in the new row hidden until the row is started, so a change there
        ''' is not reported until then (.NET shows it at once).
        ''' </summary>
        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            If OnMono AndAlso e.RowIndex = NewRowIndex Then Return
            MyBase.OnCellValueChanged(e)
        End Sub

        ''' <summary>
        ''' Mono shows its missing-image mark for an empty image cell instead of the column's NullValue.
        ''' </summary>
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            If OnMono AndAlso e.Value Is Nothing AndAlso TypeOf Columns(e.ColumnIndex).DefaultCellStyle.NullValue Is Image Then e.Value = Columns(e.ColumnIndex).DefaultCellStyle.NullValue
            MyBase.OnCellFormatting(e)
        End Sub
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
    ''' A month calendar showing the month of DisplayMonth (drawn here: the Windows Forms month calendar draws no
    ''' days under Mono), with buttons to the previous and next month and today marked.
    ''' </summary>
    Public Class MonthCalendarAdv
        Inherits Control

        Private Const HeaderHeight As Integer = 32
        Private m_month As Date = New Date(Today.Year, Today.Month, 1)
        Private ReadOnly m_previous As New Button With {.Text = "<", .FlatStyle = FlatStyle.Flat, .Size = New Size(28, 24)}
        Private ReadOnly m_next As New Button With {.Text = ">", .FlatStyle = FlatStyle.Flat, .Size = New Size(28, 24)}

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
            Controls.Add(m_previous)
            Controls.Add(m_next)
            AddHandler m_previous.Click, Sub() DisplayMonth = m_month.AddMonths(-1)
            AddHandler m_next.Click, Sub() DisplayMonth = m_month.AddMonths(1)
        End Sub

        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DaySize As Size
        Public Property MarkedDates As Date()
        Public Property AnnuallyMarkedDates As Date()
        Public Property MonthlyMarkedDates As Date()
        Public Property WeeklyMarkedDays As DayOfWeek()

        Public Property DisplayMonth As Date
            Get
                Return m_month
            End Get
            Set(value As Date)
                m_month = New Date(value.Year, value.Month, 1)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            m_previous.Location = New Point(4, 4)
            m_next.Location = New Point(Width - m_next.Width - 4, 4)
        End Sub

        ''' <summary>
        ''' Draws the month name, the day names and a 7-column grid of the days.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim format As Globalization.DateTimeFormatInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
            Using bold As New Font(Font, FontStyle.Bold)
                TextRenderer.DrawText(g, m_month.ToString("MMMM yyyy"), bold, New Rectangle(0, 0, Width, HeaderHeight), ForeColor)
                Dim cellW As Integer = Width \ 7, cellH As Integer = Math.Max(1, (Height - HeaderHeight) \ 7)
                Dim first As Integer = format.FirstDayOfWeek
                For col As Integer = 0 To 6
                    TextRenderer.DrawText(g, format.AbbreviatedDayNames((first + col) Mod 7), bold, New Rectangle(col * cellW, HeaderHeight, cellW, cellH), ForeColor)
                Next
                Dim offset As Integer = (m_month.DayOfWeek - first + 7) Mod 7
                For day As Integer = 1 To Date.DaysInMonth(m_month.Year, m_month.Month)
                    Dim cell As Integer = offset + day - 1
                    Dim r As New Rectangle((cell Mod 7) * cellW, HeaderHeight + (cell \ 7 + 1) * cellH, cellW, cellH)
                    If New Date(m_month.Year, m_month.Month, day) = Today Then
                        Using p As New Pen(DevComponents.DotNetBar.StyleManager.GetSchemeColor(DevComponents.DotNetBar.eColorSchemePart.SuperTabItemCheckBackground), 2)
                            g.DrawRectangle(p, r.X + 2, r.Y + 2, r.Width - 4, r.Height - 4)
                        End Using
                    End If
                    TextRenderer.DrawText(g, day.ToString(), Font, r, ForeColor)
                Next
            End Using
        End Sub
    End Class

End Namespace
