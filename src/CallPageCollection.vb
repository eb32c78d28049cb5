''' <summary>
''' Holds the sheet's pages, numbers them as they are added, and owns them. Dispose disposes each
''' non-null page and empties the list.
''' </summary>
Public Class CallPageCollection
    Inherits ObjectModel.Collection(Of CallPage)
    Implements IDisposable

    Public Sub New()
    End Sub

    Public Overloads Sub Add(ByVal item As CallPage)
        ' Check for declaration required errors.
        If item Is Nothing Then
            Throw New ArgumentNullException("item")
        End If

        ' Add the new CallPage to the collection.
        MyBase.Add(item)

        ' Index becomes the 0-based position just appended. Only this overload numbers pages.
        ' Insert, or Add called through a Collection(Of CallPage) reference, leaves Index
        ' unchanged.
        item.Index = Me.Count - 1
    End Sub


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' --- Free the managed objects.
                For Each item As CallPage In Me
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
