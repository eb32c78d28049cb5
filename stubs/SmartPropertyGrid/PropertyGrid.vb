' Stand-in for VisualHint.SmartPropertyGrid.PropertyGrid (a commercial library that can't be had here):
' a Windows Forms control listing categories and property rows (a panel of row controls), each row
' editing a property of a target object, with the selected row's comment shown under the rows.
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace VisualHint.SmartPropertyGrid

    ''' <summary>
    ''' A tree of categories and rows built by AppendRootCategory, AppendSubCategory and
    ''' AppendProperty. The feel of a row picks its controls: "checkbox" (a Boolean, or an enum's
    ''' values as check boxes), "radiobutton", "list", "editbutton" (raises OnPropertyButtonClicked),
    ''' "editupdown" (raises OnPropertyUpDown, then stores e.Value); with no feel a property with an
    ''' Editor attribute opens its UITypeEditor, an enum or Boolean is a list, anything else a text box.
    ''' Code can edit as a user does: Property.Value.SetValue, ClickPropertyButton, PressPropertyUpDown.
    ''' </summary>
    Public Class PropertyGrid
        Inherits UserControl

        Public Enum ValueNotValidBehaviorModes
            None
        End Enum

        <Flags()>
        Public Enum ToolTipModes
            DefaultToolTipMode = 1
            CommentToolTipMode = 2
        End Enum

        ''' <summary>The Name of the borderless form that hosts an editor's drop-down control.</summary>
        Public Const DropDownFormName As String = "PropertyGridDropDown"

        Private ReadOnly _roots As New List(Of [Property])
        Private ReadOnly _rows As New List(Of GridRow)
        Private ReadOnly _rowsPanel As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Private ReadOnly _commentLabel As New Label With {.Dock = DockStyle.Bottom, .Height = 60, .Padding = New Padding(4)}
        Private _selected As [Property]
        Private _dirty As Boolean
        Private _updating As Boolean
        Private _commentsVisibility As Boolean = True

        Public Sub New()
            Controls.Add(_rowsPanel)
            Controls.Add(_commentLabel)
        End Sub

#Region " Look settings "
        Public Property PropertyVerticalMargin() As Integer = 2
        ''' <summary>
        ''' This stub stores HighlightedTextColor and SelectedNotFocusedBackColor but never reads
        ''' them. A selected row gets SelectedBackColor whether or not the grid has focus, and its
        ''' text keeps GridForeColor. The library instead paints the selected row's text in
        ''' HighlightedTextColor and uses SelectedNotFocusedBackColor while the grid is not focused.
        ''' </summary>
        Public Property HighlightedTextColor() As Color = SystemColors.HighlightText
        Public Property GridBackColor() As Color = SystemColors.Window
        Public Property GridForeColor() As Color = SystemColors.WindowText
        Public Property GridColor() As Color = SystemColors.Control
        Public Property SelectedBackColor() As Color = SystemColors.Highlight
        Public Property SelectedNotFocusedBackColor() As Color = SystemColors.Control
        Public Property ValueNotValidBehaviorMode() As ValueNotValidBehaviorModes
        ''' <summary>
        ''' ToolTipMode is stored here, but no code reads it and this stub shows no tooltips, unlike
        ''' the library, which shows tooltips according to this mode.
        ''' </summary>
        Public Property ToolTipMode() As ToolTipModes
        Public Property ShowAdditionalIndentation() As Boolean

        Public Property CommentsVisibility() As Boolean
            Get
                Return _commentsVisibility
            End Get
            Set(ByVal value As Boolean)
                _commentsVisibility = value
                _commentLabel.Visible = value
            End Set
        End Property

        Public Property CommentsHeight() As Integer
            Get
                Return _commentLabel.Height
            End Get
            Set(ByVal value As Integer)
                _commentLabel.Height = value
            End Set
        End Property

        ''' <summary>The comment area's text: the selected row's name and comment.</summary>
        Public ReadOnly Property CommentText() As String
            Get
                Return _commentLabel.Text
            End Get
        End Property
#End Region

#Region " Building the tree "
        Public Function AppendRootCategory(ByVal id As Integer, ByVal name As String) As PropertyEnumerator
            Return Append(_roots, New [Property](Me, Nothing, id, name, name))
        End Function

        Public Function AppendSubCategory(ByVal parent As PropertyEnumerator, ByVal id As Integer, ByVal name As String) As PropertyEnumerator
            Return Append(parent.Property.Children, New [Property](Me, parent.Property, id, name, name))
        End Function

        ''' <summary>
        ''' Adds a row under parent showing the property propertyName of targetObject.
        ''' </summary>
        Public Function AppendProperty(ByVal parent As PropertyEnumerator, ByVal id As Integer, ByVal displayName As String, ByVal targetObject As Object, ByVal propertyName As String, Optional ByVal comment As String = "") As PropertyEnumerator
            Dim p As New [Property](Me, parent.Property, id, propertyName, displayName)
            p.Comment = comment
            p.Value = New PropertyValue(Me, p, targetObject, propertyName)
            Return Append(parent.Property.Children, p)
        End Function

        Private Function Append(ByVal list As List(Of [Property]), ByVal p As [Property]) As PropertyEnumerator
            list.Add(p)
            RequestRebuild()
            Return New PropertyEnumerator(list, list.Count - 1)
        End Function

        ''' <summary>The feel of the given name, to set as a row's Feel.</summary>
        Public Function GetRegisteredFeel(ByVal name As String) As String
            ' In this stub a feel is just its name, returned unchanged, and rows compare Feel
            ' against fixed strings such as "checkbox" or "editbutton". The library returns a
            ' registered feel object instead, so an unknown name here gives back that name rather
            ' than no feel.
            Return name
        End Function
#End Region

#Region " Navigation, expansion and state "
        ''' <summary>An enumerator at the first top-level row (its right bound when the grid is empty).</summary>
        Public ReadOnly Property FirstProperty() As PropertyEnumerator
            Get
                Return New PropertyEnumerator(_roots, 0)
            End Get
        End Property

        ''' <summary>The selected row, or the right bound of the top level when none is selected.</summary>
        Public ReadOnly Property SelectedPropertyEnumerator() As PropertyEnumerator
            Get
                If _selected Is Nothing Then Return FirstProperty.RightBound
                Return EnumeratorOf(_selected)
            End Get
        End Property

        ''' <summary>The first row (depth first) with the given id, or Nothing.</summary>
        Public Function FindProperty(ByVal id As Integer) As PropertyEnumerator
            Dim found As [Property] = Find(_roots, id)
            If found Is Nothing Then Return Nothing
            Return EnumeratorOf(found)
        End Function

        Private Function Find(ByVal list As List(Of [Property]), ByVal id As Integer) As [Property]
            For Each p As [Property] In list
                If p.Id = id Then Return p
                Dim child As [Property] = Find(p.Children, id)
                If child IsNot Nothing Then Return child
            Next
            Return Nothing
        End Function

        Private Function EnumeratorOf(ByVal p As [Property]) As PropertyEnumerator
            Dim list As List(Of [Property]) = If(p.Parent Is Nothing, _roots, p.Parent.Children)
            Return New PropertyEnumerator(list, list.IndexOf(p))
        End Function

        Public Sub EnableProperty(ByVal propEnum As PropertyEnumerator, ByVal enable As Boolean)
            propEnum.Property.Enabled = enable
        End Sub

        Public Sub ExpandProperty(ByVal propEnum As PropertyEnumerator, ByVal expand As Boolean)
            propEnum.Property.Expanded = expand
        End Sub

        Public Sub ExpandAllProperties(ByVal expand As Boolean)
            ExpandAll(_roots, expand)
        End Sub

        Private Sub ExpandAll(ByVal list As List(Of [Property]), ByVal expand As Boolean)
            For Each p As [Property] In list
                p.Expanded = expand
                ExpandAll(p.Children, expand)
            Next
        End Sub

        ''' <summary>Selects a row (as a click on it does): highlights it and shows its comment.</summary>
        Public Sub SelectProperty(ByVal propEnum As PropertyEnumerator)
            _selected = propEnum.Property
            _commentLabel.Text = If(_selected Is Nothing, String.Empty, _selected.DisplayName & Environment.NewLine & _selected.Comment)
            UpdateRows()
        End Sub
#End Region

#Region " Edits "
        ''' <summary>
        ''' A click on a row's button: raises OnPropertyButtonClicked for an "editbutton" row, or
        ''' opens the property's UITypeEditor and stores what it returns.
        ''' </summary>
        Public Sub ClickPropertyButton(ByVal propEnum As PropertyEnumerator)
            Dim p As [Property] = propEnum.Property
            If p.Feel = "editbutton" Then
                OnPropertyButtonClicked(New PropertyButtonClickedEventArgs(propEnum))
            Else
                Dim editor As UITypeEditor = TryCast(p.Value.Descriptor.GetEditor(GetType(UITypeEditor)), UITypeEditor)
                If editor IsNot Nothing Then
                    Dim row As GridRow = _rows.Find(Function(r) r.Prop Is p)
                    p.Value.SetValue(editor.EditValue(New EditorService(Me, If(row Is Nothing, Nothing, row.EditorHost)), p.Value.GetValue()))
                End If
            End If
            UpdateRows()
        End Sub

        ''' <summary>
        ''' A press of an up/down button: raises OnPropertyUpDown with the row's text, then stores
        ''' e.Value as an edit (refused values leave the property as it was).
        ''' </summary>
        Public Sub PressPropertyUpDown(ByVal propEnum As PropertyEnumerator, ByVal button As PropertyUpDownEventArgs.UpDownButtons)
            Dim e As New PropertyUpDownEventArgs(propEnum, button, propEnum.Property.Value.DisplayString)
            OnPropertyUpDown(e)
            propEnum.Property.Value.SetValue(e.Value)
            UpdateRows()
        End Sub

        Friend Sub NotifyPropertyChanged(ByVal p As [Property])
            OnPropertyChanged(New PropertyChangedEventArgs(EnumeratorOf(p)))
            UpdateRows()
        End Sub

        ''' <summary>Raised after an edited value has been written.</summary>
        Protected Overridable Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
        End Sub

        Protected Overridable Sub OnPropertyButtonClicked(ByVal e As PropertyButtonClickedEventArgs)
        End Sub

        Protected Overridable Sub OnPropertyUpDown(ByVal e As PropertyUpDownEventArgs)
        End Sub
#End Region

#Region " Row controls "
        ''' <summary>Re-reads every row's value and state; builds the rows first when the tree changed.</summary>
        Public Overrides Sub Refresh()
            RebuildIfDirty()
            UpdateRows()
            MyBase.Refresh()
        End Sub

        Friend Sub RequestRebuild()
            _dirty = True
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf RebuildIfDirty))
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            RebuildIfDirty()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            RequestRebuild()
        End Sub

        Private ReadOnly Property LineHeight() As Integer
            Get
                Return Font.Height + 2 * PropertyVerticalMargin + 6
            End Get
        End Property

        Private Sub RebuildIfDirty()
            If Not _dirty OrElse IsDisposed Then Return
            _dirty = False
            _updating = True
            _rowsPanel.SuspendLayout()
            For Each row As GridRow In _rows
                row.Dispose()
            Next
            _rows.Clear()
            _rowsPanel.AutoScrollPosition = Point.Empty
            AddRows(_roots, 0, 0)
            _rowsPanel.ResumeLayout()
            _updating = False
            UpdateRows()
        End Sub

        Private Function AddRows(ByVal list As List(Of [Property]), ByVal level As Integer, ByVal y As Integer) As Integer
            For Each p As [Property] In list
                Dim row As New GridRow(p, level * If(ShowAdditionalIndentation, 16, 10) + 4, LineHeight)
                If p.IsCategory Then
                    row.NameLabel.Font = New Font(Font, FontStyle.Bold)
                    AddHandler row.NameLabel.Click, Sub() p.Expanded = Not p.Expanded
                    row.Updater = Sub() row.NameLabel.Text = If(p.Expanded, "- ", "+ ") & p.DisplayName
                Else
                    BuildEditor(row)
                End If
                AddHandler row.NameLabel.Click, Sub() SelectProperty(EnumeratorOf(p))
                AddHandler row.Enter, Sub() If _selected IsNot p Then SelectProperty(EnumeratorOf(p))
                row.SetBounds(0, y, _rowsPanel.ClientSize.Width, row.Height)
                row.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                _rowsPanel.Controls.Add(row)
                _rows.Add(row)
                y += row.Height
                If p.Expanded Then y = AddRows(p.Children, level + 1, y)
            Next
            Return y
        End Function

        Private Sub BuildEditor(ByVal row As GridRow)
            Dim p As [Property] = row.Prop
            Dim v As PropertyValue = p.Value
            Dim host As Panel = row.EditorHost
            Dim shown As String() = v.GetDisplayedValues()
            Dim editor As UITypeEditor = TryCast(v.Descriptor.GetEditor(GetType(UITypeEditor)), UITypeEditor)
            row.NameLabel.Text = p.DisplayName

            If p.Feel = "checkbox" AndAlso v.UnderlyingType Is GetType(Boolean) Then
                Dim box As New CheckBox With {.Dock = DockStyle.Fill}
                AddHandler box.CheckedChanged, Sub() If Not _updating Then v.SetValue(box.Checked)
                row.Updater = Sub()
                                  box.Checked = CBool(v.GetValue())
                                  box.Text = v.DisplayString.Trim()
                              End Sub
                host.Controls.Add(box)

            ElseIf (p.Feel = "checkbox" AndAlso v.IsFlags) OrElse p.Feel = "radiobutton" Then
                ' One check box or radio button per displayed value, top to bottom in value order.
                Dim boxes As New List(Of ButtonBase)
                For i As Integer = shown.Length - 1 To 0 Step -1
                    Dim index As Integer = i
                    Dim box As ButtonBase = If(v.IsFlags, CType(New CheckBox, ButtonBase), New RadioButton)
                    box.Text = shown(i)
                    box.Dock = DockStyle.Top
                    box.Height = LineHeight
                    boxes.Insert(0, box)
                    host.Controls.Add(box)
                    Dim changed As EventHandler = Sub()
                                                      If _updating Then Return
                                                      If Not v.IsFlags Then
                                                          If CType(box, RadioButton).Checked Then v.SetValue(v.ValueAt(index))
                                                          Return
                                                      End If
                                                      Dim total As Long = 0
                                                      For j As Integer = 0 To boxes.Count - 1
                                                          If CType(boxes(j), CheckBox).Checked Then total = total Or CLng(v.ValueAt(j))
                                                      Next
                                                      v.SetValue([Enum].ToObject(v.UnderlyingType, total))
                                                  End Sub
                    If v.IsFlags Then AddHandler CType(box, CheckBox).CheckedChanged, changed Else AddHandler CType(box, RadioButton).CheckedChanged, changed
                Next
                row.Height = LineHeight * Math.Max(p.HeightMultiplier, shown.Length)
                row.Updater = Sub()
                                  Dim current As Object = v.GetValue()
                                  For j As Integer = 0 To boxes.Count - 1
                                      Dim value As Object = v.ValueAt(j)
                                      If v.IsFlags Then
                                          CType(boxes(j), CheckBox).Checked = (CLng(current) And CLng(value)) <> 0
                                      Else
                                          CType(boxes(j), RadioButton).Checked = Object.Equals(current, value)
                                      End If
                                  Next
                              End Sub

            ElseIf p.Feel = "list" OrElse (p.Feel Is Nothing AndAlso editor Is Nothing AndAlso shown.Length > 0) Then
                Dim list As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}
                list.Items.AddRange(shown)
                AddHandler list.SelectedIndexChanged, Sub() If Not _updating AndAlso list.SelectedIndex >= 0 Then v.SetValue(v.ValueAt(list.SelectedIndex))
                row.Updater = Sub() list.SelectedIndex = Array.IndexOf(shown, v.DisplayString)
                host.Controls.Add(list)

            Else
                ' A text box, with a button for "editbutton" and editor rows, up/down buttons for
                ' "editupdown", and a swatch where the editor paints values.
                Dim enumerator As Func(Of PropertyEnumerator) = Function() EnumeratorOf(p)
                Dim text As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = p.Feel = "editbutton" OrElse editor IsNot Nothing}
                Dim commit As Action = Sub()
                                           If text.ReadOnly OrElse _updating OrElse text.Text = v.DisplayString Then Return
                                           If Not v.SetValue(text.Text) Then text.Text = v.DisplayString
                                       End Sub
                AddHandler text.Leave, Sub() commit()
                AddHandler text.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                             If e.KeyCode = Keys.Enter Then commit()
                                             If e.KeyCode = Keys.Escape Then text.Text = v.DisplayString
                                         End Sub
                host.Controls.Add(text)
                If p.Feel = "editupdown" Then
                    For Each button As PropertyUpDownEventArgs.UpDownButtons In {PropertyUpDownEventArgs.UpDownButtons.down, PropertyUpDownEventArgs.UpDownButtons.up}
                        Dim pressed As PropertyUpDownEventArgs.UpDownButtons = button
                        Dim b As New Button With {.Dock = DockStyle.Right, .Width = 22, .Text = If(pressed = PropertyUpDownEventArgs.UpDownButtons.up, "+", "-")}
                        AddHandler b.Click, Sub() PressPropertyUpDown(enumerator(), pressed)
                        host.Controls.Add(b)
                    Next
                ElseIf p.Feel = "editbutton" OrElse editor IsNot Nothing Then
                    Dim b As New Button With {.Dock = DockStyle.Right, .Width = 26, .Text = "..."}
                    AddHandler b.Click, Sub() ClickPropertyButton(enumerator())
                    host.Controls.Add(b)
                End If
                Dim swatch As Panel = Nothing
                If editor IsNot Nothing AndAlso editor.GetPaintValueSupported() Then
                    swatch = New Panel With {.Dock = DockStyle.Left, .Width = 24}
                    AddHandler swatch.Paint, Sub(sender As Object, e As PaintEventArgs) editor.PaintValue(v.GetValue(), e.Graphics, New Rectangle(3, 3, swatch.Width - 6, Math.Min(swatch.Height, LineHeight) - 6))
                    host.Controls.Add(swatch)
                End If
                row.Updater = Sub()
                                  text.Text = v.DisplayString
                                  If swatch IsNot Nothing Then swatch.Invalidate()
                              End Sub
            End If
        End Sub

        Friend Sub UpdateRows()
            _commentLabel.Visible = _commentsVisibility
            _updating = True
            Try
                For Each row As GridRow In _rows
                    row.Enabled = row.Prop.Enabled
                    row.ForeColor = GridForeColor
                    row.BackColor = If(row.Prop Is _selected, SelectedBackColor, If(row.Prop.IsCategory, GridColor, GridBackColor))
                    If row.Updater IsNot Nothing Then row.Updater()
                Next
            Finally
                _updating = False
            End Try
        End Sub

        ''' <summary>
        ''' One row: the name on the left (the whole width for a category), the editing controls in
        ''' EditorHost on the right.
        ''' </summary>
        Private Class GridRow
            Inherits Panel

            Public ReadOnly Prop As [Property]
            Public ReadOnly NameLabel As New Label With {.AutoEllipsis = True, .TextAlign = ContentAlignment.MiddleLeft}
            Public ReadOnly EditorHost As New Panel
            Public Updater As Action
            Private ReadOnly _indent As Integer
            Private ReadOnly _lineHeight As Integer

            Public Sub New(ByVal prop As [Property], ByVal indent As Integer, ByVal lineHeight As Integer)
                Me.Prop = prop
                _indent = indent
                _lineHeight = lineHeight
                Height = lineHeight
                Controls.Add(NameLabel)
                Controls.Add(EditorHost)
            End Sub

            Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
                Dim split As Integer = If(Prop.IsCategory, Width, Math.Max(_indent + 40, Width * 45 \ 100))
                NameLabel.SetBounds(_indent, 0, Math.Max(0, split - _indent), _lineHeight)
                EditorHost.SetBounds(split, 0, Math.Max(0, Width - split), Height)
                MyBase.OnLayout(levent)
            End Sub
        End Class

        ''' <summary>
        ''' The IWindowsFormsEditorService handed to a UITypeEditor: a drop-down control is shown in a
        ''' borderless form under the row (named DropDownFormName) until CloseDropDown, Escape or a
        ''' click elsewhere; a modal dialog is shown over the grid's form.
        ''' </summary>
        Private Class EditorService
            Implements IServiceProvider, IWindowsFormsEditorService

            Private ReadOnly _grid As PropertyGrid
            Private ReadOnly _anchor As Control
            Private _dropDown As Form

            Public Sub New(ByVal grid As PropertyGrid, ByVal anchor As Control)
                _grid = grid
                _anchor = anchor
            End Sub

            Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
                If serviceType Is GetType(IWindowsFormsEditorService) Then Return Me
                Return Nothing
            End Function

            Public Sub CloseDropDown() Implements IWindowsFormsEditorService.CloseDropDown
                If _dropDown IsNot Nothing Then _dropDown.Close()
            End Sub

            Public Sub DropDownControl(ByVal control As Control) Implements IWindowsFormsEditorService.DropDownControl
                Dim activated As Boolean
                _dropDown = New Form With {.Name = DropDownFormName, .FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False,
                                           .StartPosition = FormStartPosition.Manual, .KeyPreview = True, .ClientSize = control.Size}
                control.Dock = DockStyle.Fill
                _dropDown.Controls.Add(control)
                _dropDown.Location = If(_anchor IsNot Nothing AndAlso _anchor.IsHandleCreated, _anchor.PointToScreen(New Point(0, _anchor.Height)), Cursor.Position)
                AddHandler _dropDown.Activated, Sub() activated = True
                AddHandler _dropDown.Deactivate, Sub() If activated Then CloseDropDown()
                AddHandler _dropDown.KeyDown, Sub(sender As Object, e As KeyEventArgs) If e.KeyCode = Keys.Escape Then CloseDropDown()
                _dropDown.ShowDialog(_grid.FindForm())
                _dropDown.Controls.Remove(control)
                _dropDown.Dispose()
                _dropDown = Nothing
            End Sub

            Public Function ShowDialog(ByVal dialog As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
                Return dialog.ShowDialog(_grid.FindForm())
            End Function
        End Class
#End Region

    End Class

End Namespace
