''' <summary>
''' Disposing the collection disposes every item and then empties it. Nothing entries are skipped.
''' </summary>
Public Class QuickFactsValueSetCollection
    Inherits System.Collections.ObjectModel.Collection(Of QuickFactsValueSet)
    Implements System.IDisposable

#Region "IDisposable Implementation"

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                'Release the value sets held by the collection
                For Each itm As QuickFactsValueSet In Me
                    If itm IsNot Nothing Then itm.Dispose()
                Next
                ' Cleared after disposal so the disposed items can no longer be reached through
                ' the collection.
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
End Class
