Public Class CardTableColumnCollection
    Inherits System.Collections.ObjectModel.Collection(Of CardTableColumn)
    Implements IDisposable

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Disposes each non-null column and then empties the collection. Later calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                Dim myCardTableColumn As CardTableColumn

                For Each myCardTableColumn In Me
                    If myCardTableColumn IsNot Nothing Then
                        myCardTableColumn.Dispose()
                    End If
                Next
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
