''' <summary>
''' Collection of metric value sets whose Dispose disposes every non-Nothing item and then empties
''' the collection; disposedValue makes any later Dispose call do nothing.
''' </summary>
Public Class MetricMeasuresValueSetCollection
    Inherits ObjectModel.Collection(Of MetricMeasureValueSet)
    Implements IDisposable

#Region " IDisposable Support "
    Private disposedValue As Boolean        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each myItem As MetricMeasureValueSet In Me
                    If myItem IsNot Nothing Then
                        myItem.Dispose()
                    End If
                Next
                ' Clearing after disposal leaves no disposed item reachable through the
                ' collection.
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
