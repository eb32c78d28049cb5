''' <summary>
''' Holds only a row's vertical extent. Cells are held by CardTableColumn, not by rows.
''' </summary>
Public Class CardTableRow
    Implements IDisposable

#Region " Properties "

    Public Property Height() As Integer
    Public Property Top() As Integer

#End Region

#Region " Constructor "
    Public Sub New(ByVal height As Integer, ByVal top As Integer)
        Me.Height = height
        Me.Top = top
    End Sub
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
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
