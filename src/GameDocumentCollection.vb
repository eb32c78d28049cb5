Imports System.Collections.ObjectModel

Public Class GameDocumentCollection
       Inherits Collection(Of UGameDoc)
       Implements IDisposable

       ''' <summary>
       ''' Shadows the base Add, so Index is set only through this overload. A call through a
       ''' Collection(Of UGameDoc) reference runs the base Add and leaves Index unset.
       ''' </summary>
       Public Overloads Sub Add(ByVal item As UGameDoc)
           If item Is Nothing Then
               Throw New ArgumentNullException("item")
           End If

           'add item to collection
           MyBase.Add(item)

           'set record id
           item.Index = Count - 1
           ' The ID stays unique for the collection's life, so Item(id) finds the document after
           ' others have been removed.
           m_lastId += 1
           item.ID = m_lastId
       End Sub

       Private m_lastId As Long

       ''' <summary>
       ''' Linear search by ID, not by position. With duplicate IDs the first match wins. Returns
       ''' Nothing when no document has the ID.
       ''' </summary>
       Default Public Overloads ReadOnly Property Item(ByVal id As Long) As UGameDoc
           Get
               For Each doc As UGameDoc In Me
                   If doc.ID = id Then
                       Return doc
                   End If
               Next
               Return Nothing
           End Get
       End Property

#Region "IDisposable Support"
       Private disposedValue As Boolean ' To detect redundant calls

       ' IDisposable
       Protected Overridable Sub Dispose(ByVal disposing As Boolean)
           If Not Me.disposedValue Then
               If disposing Then
                   ' Dispose of disposed objects
                   For Each item As UGameDoc In Me
                       ' Nothing entries are skipped so one empty slot does not stop the rest
                       ' from being disposed.
                       If item IsNot Nothing Then
                           item.Dispose()
                       End If
                   Next

                   'clear collection
                   Me.Clear()
               End If
           End If
           ' Set even when disposing is False, so a later Dispose(True) will not dispose the
           ' items.
           Me.disposedValue = True
       End Sub

       Public Sub Dispose() Implements IDisposable.Dispose
           ' Do not change this code. Put cleanup code in Dispose(ByVal disposing As Boolean) above.
           Dispose(True)
           GC.SuppressFinalize(Me)
       End Sub
#End Region

End Class
