' Describes a single cell of the page body grid and the collection that holds a column's cells. A
' CardPageCell only stores its position, size, column and row indexes and an optional text;
' CardPageColumn creates the cells and CardPage reads their position and size to place card
' tables. CardPageCellCollection disposes its cells together.
Option Explicit On
Option Strict On

Imports System.Collections.ObjectModel

Public Class CardPageCell
    Implements IDisposable

#Region "  Public Member Properties  "
    ''' <summary>
    ''' Not set by the constructor, so it is Nothing until assigned.
    ''' </summary>
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal Value As String)
            _text = Value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal Value As Integer)
            _width = Value
        End Set
    End Property

    ''' <summary>
    ''' Full cell height in page units; CardPage subtracts its padding from this and from Width
    ''' before sizing a card.
    ''' </summary>
    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal Value As Integer)
            _height = Value
        End Set
    End Property

    ''' <summary>
    ''' Top and Left are absolute page coordinates, and for cells built by CardPage the top already
    ''' lies below the page header.
    ''' </summary>
    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal Value As Integer)
            _top = Value
        End Set
    End Property

    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal Value As Integer)
            _left = Value
        End Set
    End Property

    Public Property RowIndex() As Integer
        Get
            Return _rowIndex
        End Get
        Set(ByVal Value As Integer)
            _rowIndex = Value
        End Set
    End Property

    Public Property ColumnIndex() As Integer
        Get
            Return _columnIndex
        End Get
        Set(ByVal Value As Integer)
            _columnIndex = Value
        End Set
    End Property
#End Region

#Region "  Private Member Variables  "
    Private _text As String
    Private _width As Integer
    Private _height As Integer
    Private _top As Integer
    Private _left As Integer
    Private _rowIndex As Integer
    Private _columnIndex As Integer
#End Region

#Region "  Constructors  "
    ''' <summary>
    ''' Takes left and top before width and height, and column index before row index;
    ''' CardPageColumn passes them in that order.
    ''' </summary>
    Public Sub New( _
    ByVal left As Integer, _
    ByVal top As Integer, _
    ByVal width As Integer, _
    ByVal height As Integer, _
    ByVal columnIndex As Integer, _
    ByVal rowIndex As Integer)

        Me.Left = left
        Me.Top = top
        Me.Width = width
        Me.Height = height
        Me.ColumnIndex = columnIndex
        Me.RowIndex = rowIndex
    End Sub
#End Region

#Region "  Disposal / IDisposable implementation "
    ''' <summary>
    ''' The cell holds no resources, so disposal only sets the flag.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private disposedValue As Boolean 'To detect redundant calls
#End Region

End Class

Public Class CardPageCellCollection
    Inherits Collection(Of CardPageCell)
    Implements IDisposable

#Region "  Disposal / IDisposable implementation  "
    ''' <summary>
    ''' Disposes each cell that is not Nothing, then clears the collection so it holds no disposed
    ''' cells; the flag makes repeat calls do nothing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each item As CardPageCell In Me
                    If item IsNot Nothing Then
                        item.Dispose()
                    End If
                Next item
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not make changes or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private disposedValue As Boolean = False        ' To detect redundant calls
#End Region

End Class
