''' <summary>
''' This collection owns its cells. Disposing it disposes every cell it still holds and then
''' empties it. A cell removed before that is not disposed here.
''' </summary>
Public Class CallPageCellCollection
    Inherits System.Collections.ObjectModel.Collection(Of CallPageCell)
    Implements IDisposable

    ' IDisposable
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each cell As CallPageCell In Me
                    ' The collection accepts Nothing entries, so each one is checked before
                    ' Dispose is called.
                    If cell IsNot Nothing Then
                        cell.Dispose()
                    End If
                Next
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
