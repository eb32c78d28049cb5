''' <summary>
''' Builds one grid column as numberOfRows cells stacked downward from gridTop, each rowHeight tall.
''' Every cell shares the column's left, width, index and CardItemProperties. The Cells collection
''' is created with the column and disposed with it, and its Dispose in turn disposes every cell and
''' clears the list.
''' </summary>
Public Class CardTableColumn
    Implements IDisposable

#Region " Properties "
    Public Property Index() As Integer
    Public Property Width() As Integer
    Public Property Left() As Integer
    Public ReadOnly Property Cells() As CardTableCellCollection = New CardTableCellCollection
#End Region

    Public Sub New(ByVal index As Integer, ByVal width As Integer, ByVal left As Integer, ByVal gridTop As Integer, ByVal numberOfRows As Integer, ByVal rowHeight As Integer, ByVal cardItems As CardItemProperties)
        Me.Index = index
        Me.Width = width
        Me.Left = left

        Dim myCardTableCell As CardTableCell
        Dim thisCellTop As Integer = gridTop

        ' Example: a gridTop of 50, a rowHeight of 40 and 3 rows give cell tops of 50, 90 and 130;
        ' zero rows leaves Cells empty.
        For i As Integer = 0 To numberOfRows - 1
            myCardTableCell = New CardTableCell(left, thisCellTop, width, rowHeight, Me.Index, i, cardItems)
            Me.Cells.Add(myCardTableCell)
            thisCellTop += rowHeight
        Next i
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.Cells.Dispose()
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
