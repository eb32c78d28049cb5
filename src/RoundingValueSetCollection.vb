Imports System.Collections.ObjectModel

''' <summary>
''' Dispose disposes every non-null set and empties the collection. A second call does nothing.
''' </summary>
Public Class RoundingValueSetCollection
    Inherits Collection(Of RoundingValueSet)
    Implements IDisposable

#Region " IDisposable Support "
    Private disposedValue As Boolean   ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each comp As RoundingValueSet In Me
                    If comp Is Nothing = False Then
                        comp.Dispose()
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

#End Region
End Class
