' Stand-in for Keyoti.RapidSpell.Grid (DataGridView_AYT_Manager, AYTDataGridViewTextBoxColumn,
' AYTTextEditingControl), a commercial library that can't be had here: the spelling columns of a
' DataGridView underline their misspelled words, in the painted cells and in the text box of the
' cell being edited, as the user types, while the RapidSpellAsYouType's CheckAsYouType is on.
Namespace Keyoti.RapidSpell.Grid

    ''' <summary>
    ''' Joins a grid's spelling columns and editing text box to a RapidSpellAsYouType.
    ''' </summary>
    Public Class DataGridView_AYT_Manager
        Private WithEvents _dataGridView As DataGridView
        Private _asYouType As RapidSpellAsYouType

        Public Property DataGridView() As DataGridView
            Get
                Return _dataGridView
            End Get
            Set(ByVal value As DataGridView)
                _dataGridView = value
                Link()
            End Set
        End Property

        Public Property RapidSpellAsYouType() As RapidSpellAsYouType
            Get
                Return _asYouType
            End Get
            Set(ByVal value As RapidSpellAsYouType)
                _asYouType = value
                Link()
            End Set
        End Property

        Private Sub Link() Handles _dataGridView.ColumnAdded
            If _dataGridView Is Nothing OrElse _asYouType Is Nothing Then Return
            _asYouType.DataGridView = _dataGridView
            For Each column As AYTDataGridViewTextBoxColumn In _dataGridView.Columns.OfType(Of AYTDataGridViewTextBoxColumn)()
                column.AsYouType = _asYouType
            Next
        End Sub

        Private Sub DataGridViewEditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) _
            Handles _dataGridView.EditingControlShowing
            Dim box As AYTTextEditingControl = TryCast(e.Control, AYTTextEditingControl)
            If box IsNot Nothing AndAlso _asYouType IsNot Nothing Then
                box.AsYouType = _asYouType
                _asYouType.TextBoxBase = box
            End If
        End Sub
    End Class

    ''' <summary>
    ''' A text column whose cells mark their misspelled words.
    ''' </summary>
    Public Class AYTDataGridViewTextBoxColumn
        Inherits DataGridViewTextBoxColumn

        Public Sub New()
            CellTemplate = New AYTDataGridViewTextBoxCell
        End Sub

        Public Property AsYouType() As RapidSpellAsYouType
    End Class

    Public Class AYTDataGridViewTextBoxCell
        Inherits DataGridViewTextBoxCell

        Public Overrides ReadOnly Property EditType() As Type
            Get
                Return GetType(AYTTextEditingControl)
            End Get
        End Property

        ''' <summary>
        ''' Mono's text cell puts its own private text box in the grid here, unless its private
        ''' editingControl field already holds one: so that field is given the grid's AYTTextEditingControl.
        ''' </summary>
        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            Dim field As Reflection.FieldInfo = GetType(DataGridViewTextBoxCell).GetField("editingControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If field IsNot Nothing AndAlso TypeOf DataGridView.EditingControl Is AYTTextEditingControl Then field.SetValue(Me, DataGridView.EditingControl)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        End Sub

        ''' <summary>
        ''' The words of the cell that are marked as misspelled.
        ''' </summary>
        Public ReadOnly Property MarkedWords() As List(Of BadWord)
            Get
                Return FindBadWords(TryCast(Value, String))
            End Get
        End Property

        Private Function FindBadWords(ByVal text As String) As List(Of BadWord)
            Dim column As AYTDataGridViewTextBoxColumn = TryCast(OwningColumn, AYTDataGridViewTextBoxColumn)
            If column Is Nothing OrElse column.AsYouType Is Nothing Then Return New List(Of BadWord)
            Return column.AsYouType.FindBadWords(text)
        End Function

        ''' <summary>
        ''' Paints the cell, then underlines its misspelled words (one line of text, as the grid
        ''' shows it).
        ''' </summary>
        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle,
            ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object,
            ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle,
            ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
            Dim text As String = TryCast(formattedValue, String)
            Dim words As List(Of BadWord) = FindBadWords(text)
            If words.Count = 0 Then Return

            Dim borders As Rectangle = BorderWidths(advancedBorderStyle)
            Dim bounds As New Rectangle(cellBounds.X + borders.X + cellStyle.Padding.Left, cellBounds.Y + borders.Y + cellStyle.Padding.Top,
                cellBounds.Width - borders.X - borders.Width - cellStyle.Padding.Horizontal,
                cellBounds.Height - borders.Y - borders.Height - cellStyle.Padding.Vertical)
            Dim flags As TextFormatFlags = TextFormatFlags.NoPadding Or TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine
            Dim lineHeight As Integer = TextRenderer.MeasureText(graphics, text, cellStyle.Font, Size.Empty, flags).Height
            Dim y As Integer = bounds.Top + (bounds.Height + lineHeight) \ 2
            Dim state As Drawing2D.GraphicsState = graphics.Save()
            graphics.IntersectClip(bounds)
            Using pen As New Pen(CType(OwningColumn, AYTDataGridViewTextBoxColumn).AsYouType.UnderlineColor)
                For Each word As BadWord In words
                    Dim left As Integer = bounds.Left + 2 + TextRenderer.MeasureText(graphics, text.Substring(0, word.StartPosition), cellStyle.Font, Size.Empty, flags).Width
                    Dim width As Integer = TextRenderer.MeasureText(graphics, word.GetWord, cellStyle.Font, Size.Empty, flags).Width
                    graphics.DrawLine(pen, left, y, left + width, y)
                Next
            End Using
            graphics.Restore(state)
        End Sub
    End Class

    ''' <summary>
    ''' The text box of a spelling cell being edited; it underlines the misspelled words as the
    ''' user types, and a right click puts the caret on the clicked word (for the suggestions).
    ''' </summary>
    Public Class AYTTextEditingControl
        Inherits DataGridViewTextBoxEditingControl

        Public Property AsYouType() As RapidSpellAsYouType

        ''' <summary>
        ''' The menu of the text box; it takes the place of the text box's own menu (Mono's TextBox has a
        ''' ContextMenu, which would show before a ContextMenuStrip).
        ''' </summary>
        Public Property ContextMenuStripDefault() As ContextMenuStrip
            Get
                Return ContextMenuStrip
            End Get
            Set(ByVal value As ContextMenuStrip)
                ContextMenu = Nothing
                ContextMenuStrip = value
            End Set
        End Property

        ''' <summary>
        ''' The words of the text that are marked as misspelled.
        ''' </summary>
        Public ReadOnly Property MarkedWords() As List(Of BadWord)
            Get
                If AsYouType Is Nothing Then Return New List(Of BadWord)
                Return AsYouType.FindBadWords(Text)
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Right AndAlso SelectionLength = 0 Then SelectionStart = GetCharIndexFromPosition(e.Location)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            Const WM_PAINT As Integer = &HF
            If m.Msg = WM_PAINT Then DrawMarks()
        End Sub

        Private Sub DrawMarks()
            Dim words As List(Of BadWord) = MarkedWords
            If words.Count = 0 Then Return
            Dim flags As TextFormatFlags = TextFormatFlags.NoPadding Or TextFormatFlags.NoPrefix
            Using g As Graphics = CreateGraphics(), pen As New Pen(AsYouType.UnderlineColor)
                For Each word As BadWord In words
                    Dim start As Point = GetPositionFromCharIndex(word.StartPosition)
                    Dim width As Integer = TextRenderer.MeasureText(g, word.GetWord, Font, Size.Empty, flags).Width
                    g.DrawLine(pen, start.X, start.Y + Font.Height - 1, start.X + width, start.Y + Font.Height - 1)
                Next
            End Using
        End Sub
    End Class

End Namespace
