Imports System.Collections.ObjectModel

''' <summary>
''' The collection owns its items. Disposing it disposes each item, and so their subtrees, then
''' empties the collection. Nothing entries are skipped.
''' </summary>
Public Class ChildrenCollection
    Inherits Collection(Of OptionsExpansionItem)
    Implements IDisposable

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each item As OptionsExpansionItem In Me
                    If Not item Is Nothing Then
                        item.Dispose()
                    End If
                Next
                ' Clearing after disposal means the collection holds no disposed items afterward.
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
