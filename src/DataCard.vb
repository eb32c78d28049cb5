''' <summary>
''' One card laid out column by column, each column holding one DataItem per row. For example,
''' New(5, 5) gives 5 columns of 5 items, which is 25 cells.
''' </summary>
Public Class DataCard
    Implements IDisposable

    Private _columns As New DataColumnCollection

    ReadOnly Property Columns() As DataColumnCollection
        Get
            Return Me._columns
        End Get
    End Property

    ''' <summary>
    ''' A cardColumns or cardRows of zero or less makes the loop run no times and leaves the
    ''' card with empty columns or no columns.
    ''' </summary>
    Public Sub New(ByVal cardColumns As Integer, ByVal cardRows As Integer)
        MyBase.New()

        Dim objCol As DataColumn
        Dim i As Integer

        For i = 0 To cardColumns - 1
            objCol = New DataColumn(cardRows)
            Me.Columns.Add(objCol)
        Next
    End Sub

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            ' Disposing a card leaves its Columns collection and their items as they are.
            If disposing Then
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

''' <summary>
''' Dispose disposes each non-Nothing card, then empties the list.
''' </summary>
Public Class DataCardCollection
    Inherits ObjectModel.Collection(Of DataCard)
    Implements IDisposable

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Dim myItem As DataCard
                For Each myItem In Me
                    If myItem IsNot Nothing Then
                        myItem.Dispose()
                    End If
                Next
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

''' <summary>
''' One card column: an optional header plus its cells in row order. The parameterless
''' constructor starts with no cells.
''' </summary>
Public Class DataColumn
    Implements IDisposable

    Private _columnHeader As String = String.Empty
    Private _dataItems As New DataItemCollection

    Property ColumnHeader() As String
        Get
            Return Me._columnHeader
        End Get
        Set(ByVal Value As String)
            Me._columnHeader = Value
        End Set
    End Property

    ''' <summary>
    ''' This is Friend, so only this assembly can read or swap the cell list. The setter
    ''' replaces the collection without disposing the old one.
    ''' </summary>
    Friend Property DataItems() As DataItemCollection
        Get
            Return Me._dataItems
        End Get
        Set(ByVal Value As DataItemCollection)
            Me._dataItems = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates items blank cells. Each starts with an empty clue, answer and tag, no picture,
    ''' and FreeCell False.
    ''' </summary>
    Public Sub New(ByVal items As Integer)
        MyBase.New()

        Dim objItem As DataItem
        Dim i As Integer

        For i = 0 To items - 1
            objItem = New DataItem
            Me.DataItems.Add(objItem)
        Next
    End Sub

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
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

Public Class DataColumnCollection
    Inherits ObjectModel.Collection(Of DataColumn)
    Implements IDisposable

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Dim myItem As DataColumn
                For Each myItem In Me
                    If myItem IsNot Nothing Then
                        myItem.Dispose()
                    End If
                Next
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

''' <summary>
''' One cell of a card: clue, answer, optional picture, and whether it is a free cell.
''' </summary>
Public Class DataItem
    Implements IDisposable

    Private _clue As String = String.Empty
    Private _answer As String = String.Empty
    Private _tag As String = String.Empty
    ''' <summary>
    ''' The image is held by reference, and Dispose does not dispose it.
    ''' </summary>
    Private _picture As Image
    Private _freeCell As Boolean
    ''' <summary>
    ''' A free cell's text defaults to "Free" until it is set.
    ''' </summary>
    Private _freeCellText As String = "Free"

    Property Clue() As String
        Get
            Return Me._clue
        End Get
        Set(ByVal Value As String)
            Me._clue = Value
        End Set
    End Property

    Property Answer() As String
        Get
            Return Me._answer
        End Get
        Set(ByVal Value As String)
            Me._answer = Value
        End Set
    End Property

    Property Tag() As String
        Get
            Return Me._tag
        End Get
        Set(ByVal Value As String)
            Me._tag = Value
        End Set
    End Property

    Property Picture() As Image
        Get
            Return Me._picture
        End Get
        Set(ByVal Value As Image)
            Me._picture = Value
        End Set
    End Property

    Property FreeCell() As Boolean
        Get
            Return Me._freeCell
        End Get
        Set(ByVal Value As Boolean)
            Me._freeCell = Value
        End Set
    End Property

    Property FreeCellText() As String
        Get
            Return Me._freeCellText
        End Get
        Set(ByVal Value As String)
            Me._freeCellText = Value
        End Set
    End Property

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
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

''' <summary>
''' Dispose disposes each non-Nothing cell, then empties the list.
''' </summary>
Public Class DataItemCollection
    Inherits ObjectModel.Collection(Of DataItem)
    Implements IDisposable

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Dim myItem As DataItem
                For Each myItem In Me
                    If myItem IsNot Nothing Then
                        myItem.Dispose()
                    End If
                Next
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
