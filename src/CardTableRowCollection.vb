Public Class CardTableRowCollection
    Inherits System.Collections.ObjectModel.Collection(Of CardTableRow)
    Implements IDisposable

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Disposes each non-null row and then empties the collection. Later calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                Dim myCardTableRow As CardTableRow

                For Each myCardTableRow In Me
                    If myCardTableRow IsNot Nothing Then
                        myCardTableRow.Dispose()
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
