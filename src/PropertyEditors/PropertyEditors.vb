' Supplies property-grid editors: one modal color picker and five drop-down editors for
' string-valued settings. Each EditValue follows the same round trip: create the dialog or control
' if the field is empty, load the incoming value into it, show it and wait, read the edited value
' back, then dispose the control and clear the field so the next edit starts fresh. The drop-down
' editors get the grid's IWindowsFormsEditorService from the provider and pass it to their control
' before showing it. Each class also implements IDisposable so that a control still held in its
' field can be released.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Windows.Forms.Design

Namespace PropertyEditors

    ''' <summary>
    ''' Color editor that opens a modal FormColorDialog from the property grid and also paints a
    ''' color swatch beside the property text.
    ''' </summary>
    Friend Class EditorColorPicker
        Inherits UITypeEditor
        Implements IDisposable

        ''' <summary>
        ''' Holds the dialog only while EditValue runs; it is Nothing again once EditValue returns
        ''' normally.
        ''' </summary>
        Private editor As FormColorDialog

        Public Sub New()
        End Sub

        'Determine the style to display inside the property grid.
        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            'Displays a window when three dots are clicked.
            Return UITypeEditorEditStyle.Modal
        End Function

        'Determine the behaviour when an associated button is clicked in the property grid.
        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
            ' Perform change on click.
            If (editor Is Nothing) Then
                editor = New FormColorDialog()
            End If
            ' The value must be a boxed Color; any other type makes DirectCast throw
            ' InvalidCastException before the dialog opens.
            Dim currentColor As Color = DirectCast(value, Color)
            editor.MyColor = currentColor
            ' ShowDialog blocks until the dialog closes, and its DialogResult is not checked, so
            ' the returned color is whatever MyColor holds afterwards. If the dialog leaves
            ' MyColor unchanged, the original color goes back to the grid.
            editor.ShowDialog()
            currentColor = editor.MyColor
            ' Disposing and clearing here means the grid gets a newly constructed dialog on the
            ' next click, and Dispose(Boolean) finds nothing left to release.
            editor.Dispose()
            editor = Nothing
            Return currentColor
        End Function

        'Support painting inline.
        Public Overrides Function GetPaintValueSupported(ByVal context As ITypeDescriptorContext) As Boolean
            ' Returning True makes the grid call PaintValue to draw a small preview box next to
            ' the value.
            Return True
        End Function

        'Determine how to display the value inline.
        Public Overrides Sub PaintValue(ByVal e As PaintValueEventArgs)
            If e Is Nothing Then
                Throw New ArgumentNullException("e")
            End If
            ' e.Value is cast just as in EditValue, and the brush fills the whole e.Bounds
            ' rectangle the grid supplies, so the grid sets the swatch size.
            Dim color As Color = DirectCast(e.Value, Color)
            ' The Using block disposes the brush right after filling, since every repaint creates
            ' a new one.
            Using sb As New SolidBrush(color)
                e.Graphics.FillRectangle(sb, e.Bounds)
            End Using
        End Sub

#Region " IDisposable Support "
        ' Do not change or add Overridable to these methods.
        ' Put cleanup code in Dispose(ByVal disposing As Boolean).
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Calling with True lets the held editor, if any, be disposed; SuppressFinalize then
            ' tells the runtime not to finalize this instance.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Private disposedValue As Boolean
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' This flag makes repeated Dispose calls harmless: the editor is disposed only on the
            ' first call, and only when that call passes True and the field holds an editor.
            If Not Me.disposedValue Then
                If disposing AndAlso editor IsNot Nothing Then
                    editor.Dispose()
                End If
            End If
            ' The flag is set even when disposing is False, so a later call with True will not
            ' dispose the editor either.
            Me.disposedValue = True
        End Sub
#End Region

    End Class
    ''' <summary>
    ''' Drop-down editor for a value kept as a string; the grid shows an EditorDecimalPlacesControl
    ''' in a drop-down under the property.
    ''' </summary>
    Friend Class EditorDecimalPlaces
        Inherits UITypeEditor
        Implements IDisposable

        Private editor As EditorDecimalPlacesControl

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return UITypeEditorEditStyle.DropDown
        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
            If provider Is Nothing Then
                Throw New ArgumentNullException("provider")
            End If

            ' GetService returns Object, so DirectCast narrows it to the editor service the grid
            ' provides for showing drop-downs.
            Dim edSvc As IWindowsFormsEditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

            If editor Is Nothing Then
                editor = New EditorDecimalPlacesControl()
            End If

            ' The control receives the service instance and then the current value as a string,
            ' and only after both is Setup called; sizing and color are applied last, just before
            ' display.
            editor.EditorService = edSvc
            editor.Decimals = CStr(value)
            editor.Setup()

            ' Fixed width of 118 pixels for this drop-down; each drop-down editor below sets its
            ' own fixed width.
            editor.Width = 110 + 8
            editor.BackColor = System.Drawing.SystemColors.Control
            ' DropDownControl blocks until the drop-down closes, so the lines after it run only
            ' once editing ends.
            edSvc.DropDownControl(editor)

            Dim x As String = String.Empty
            ' If reading Decimals raises NullReferenceException, "0" is returned instead. For
            ' example, an incoming "2" changed to "3" in the control returns "3", while a failed
            ' read returns "0" whatever the incoming value was.
            Try
                x = editor.Decimals
            Catch ex As NullReferenceException
                x = "0"
            End Try

            ' As in the color editor, the control is disposed after each edit and the field is
            ' cleared, so every drop-down builds a new control.
            editor.Dispose()
            editor = Nothing
            Return x
        End Function

#Region " IDisposable Support "

        ' Do not change or add Overridable to these methods.
        ' Put cleanup code in Dispose(ByVal disposing As Boolean).
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Private disposedValue As Boolean

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' Same guard as in EditorColorPicker: the editor is disposed at most once, and only
            ' when the call passes disposing as True.
            If Not Me.disposedValue Then
                If disposing AndAlso editor IsNot Nothing Then
                    editor.Dispose()
                End If
            End If
            Me.disposedValue = True
        End Sub
#End Region

    End Class
    ''' <summary>
    ''' Same round trip as EditorDecimalPlaces, but with EditorDecimalsControl and a width of 175
    ''' pixels.
    ''' </summary>
    Friend Class EditorDecimals
        Inherits UITypeEditor
        Implements IDisposable

        Private editor As EditorDecimalsControl

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return UITypeEditorEditStyle.DropDown
        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
            If provider Is Nothing Then
                Throw New ArgumentNullException("provider")
            End If

            Dim edSvc As IWindowsFormsEditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

            If editor Is Nothing Then
                editor = New EditorDecimalsControl()
            End If

            editor.EditorService = edSvc
            editor.Decimals = CStr(value)
            editor.Setup()

            editor.Width = 175
            editor.BackColor = System.Drawing.SystemColors.Control
            edSvc.DropDownControl(editor)

            Dim x As String = String.Empty
            Try
                ' The fallback on NullReferenceException is "0", matching EditorDecimalPlaces.
                x = editor.Decimals
            Catch ex As NullReferenceException
                x = "0"
            End Try

            editor.Dispose()
            editor = Nothing
            Return x
        End Function

#Region " IDisposable Support "
        ' Do not change or add Overridable to these methods.
        ' Put cleanup code in Dispose(ByVal disposing As Boolean).
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Private disposedValue As Boolean
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing AndAlso editor IsNot Nothing Then
                    editor.Dispose()
                End If
            End If
            Me.disposedValue = True
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Drop-down editor whose value is a single string read and written through the control's
    ''' Values property; unlike the two decimal editors, it leaves the control's BackColor
    ''' unchanged.
    ''' </summary>
    Friend Class EditorQuickFacts
        Inherits UITypeEditor
        Implements IDisposable

        Private editor As EditorQuickFactsControl

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return UITypeEditorEditStyle.DropDown
        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
            If provider Is Nothing Then
                Throw New ArgumentNullException("provider")
            End If

            Dim edSvc As IWindowsFormsEditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

            If editor Is Nothing Then
                editor = New EditorQuickFactsControl()
            End If

            editor.EditorService = edSvc
            editor.Values = CStr(value)
            editor.Setup()

            editor.Width = 150
            edSvc.DropDownControl(editor)

            Dim x As String = String.Empty
            Try
                x = editor.Values
            Catch ex As NullReferenceException
                ' When Values cannot be read, this fixed pipe-separated list is returned, not the
                ' incoming value.
                x = "1|2|3|4|5|6|7|8|9"
            End Try

            editor.Dispose()
            editor = Nothing
            Return x
        End Function

#Region " IDisposable Support "

        ' Do not change or add Overridable to these methods.
        ' Put cleanup code in Dispose(ByVal disposing As Boolean).
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Private disposedValue As Boolean

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing AndAlso editor IsNot Nothing Then
                    editor.Dispose()
                End If
            End If
            Me.disposedValue = True
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Same pattern using EditorDenominatorsControl and its Denominators property, 176 pixels wide,
    ''' with the default BackColor.
    ''' </summary>
    Friend Class EditorDenominators
        Inherits UITypeEditor
        Implements IDisposable

        Private editor As EditorDenominatorsControl

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return UITypeEditorEditStyle.DropDown
        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
            If provider Is Nothing Then
                Throw New ArgumentNullException("provider")
            End If

            Dim edSvc As IWindowsFormsEditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

            If editor Is Nothing Then
                editor = New EditorDenominatorsControl()
            End If

            editor.EditorService = edSvc
            editor.Denominators = CStr(value)
            editor.Setup()

            editor.Width = 176
            edSvc.DropDownControl(editor)

            Dim x As String = String.Empty
            Try
                x = editor.Denominators
            Catch ex As NullReferenceException
                ' Fixed pipe-separated list returned when reading Denominators throws
                ' NullReferenceException.
                x = "3|4|5|6|8"
            End Try

            editor.Dispose()
            editor = Nothing
            Return x
        End Function

#Region " IDisposable Support "
        ' Do not change or add Overridable to these methods.
        ' Put cleanup code in Dispose(ByVal disposing As Boolean).
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Private disposedValue As Boolean
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing AndAlso editor IsNot Nothing Then
                    editor.Dispose()
                End If
            End If
            Me.disposedValue = True
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Same pattern using EditorPercentControl and its Percents property, 176 pixels wide.
    ''' </summary>
    Friend Class EditorPercent
        Inherits UITypeEditor
        Implements IDisposable

        Private editor As EditorPercentControl

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return UITypeEditorEditStyle.DropDown
        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
            If provider Is Nothing Then
                Throw New ArgumentNullException("provider")
            End If

            Dim edSvc As IWindowsFormsEditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

            If editor Is Nothing Then
                editor = New EditorPercentControl()
            End If

            editor.EditorService = edSvc
            editor.Percents = CStr(value)
            editor.Setup()

            editor.Width = 176
            edSvc.DropDownControl(editor)

            Dim x As String = String.Empty
            Try
                x = editor.Percents
            Catch ex As NullReferenceException
                ' The fallback "0" is returned when reading Percents throws
                ' NullReferenceException.
                x = "0"
            End Try

            editor.Dispose()
            editor = Nothing
            Return x
        End Function

#Region " IDisposable Support "
        ' Do not change or add Overridable to these methods.
        ' Put cleanup code in Dispose(ByVal disposing As Boolean).
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Same dispose path as the other editors; a control is held in the field only between
            ' its creation in EditValue and the end of that call.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Private disposedValue As Boolean
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing AndAlso editor IsNot Nothing Then
                    editor.Dispose()
                End If
            End If
            Me.disposedValue = True
        End Sub
#End Region

    End Class

End Namespace
