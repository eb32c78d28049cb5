''' <summary>
''' Owns its rows. Dispose disposes every non-null row and then empties the collection. A second
''' Dispose does nothing.
''' </summary>
Public Class CallPageRowCollection
    Inherits ObjectModel.Collection(Of CallPageRow)
    Implements IDisposable

    Public Sub New()
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' --- Free the managed objects.
                For Each item As CallPageRow In Me
                    If item IsNot Nothing Then
                        item.Dispose()
                    End If
                Next
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#End Region

End Class
