' Defines a vertical strip of the page body and its cells: a CardPageColumn records its position
' and width and, on construction, stacks one CardPageCell per row downward from the top it is
' given. CardPage builds these columns side by side and places one card table in each of their
' cells; PageColumnCollection holds the columns and disposes them together.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Public Class CardPageColumn
    Implements IDisposable

#Region "  Properties  "
    Public Property Index() As Integer
        Get
            Return m_index
        End Get
        Set(ByVal Value As Integer)
            m_index = Value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return m_width
        End Get
        Set(ByVal Value As Integer)
            m_width = Value
        End Set
    End Property

    Public Property Left() As Integer
        Get
            Return m_left
        End Get
        Set(ByVal Value As Integer)
            m_left = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled once by the constructor; callers can add to the collection but cannot replace it.
    ''' </summary>
    Public ReadOnly Property Cells() As CardPageCellCollection
        Get
            Return m_cell_collection
        End Get
    End Property
#End Region

#Region "  Member Variables  "
    Private m_index As Integer
    Private m_width As Integer
    Private m_left As Integer
    Private m_cell_collection As CardPageCellCollection
#End Region

#Region "  Constructors  "
    Public Sub New( _
    ByVal index As Integer, _
    ByVal width As Integer, _
    ByVal left As Integer, _
    ByVal top As Integer, _
    ByVal numberOfRows As Integer, _
    ByVal rowHeight As Integer)

        Dim objCell As CardPageCell
        ' Created before the loop because Cells returns this field and the loop adds to it.
        m_cell_collection = New CardPageCellCollection
        Me.Index = index
        Me.Width = width
        Me.Left = left
        Dim rowTop As Integer = top

        ' Every cell shares the column's left and width and is rowHeight tall; with top 180,
        ' rowHeight 298 and 3 rows the cells start at 180, 478 and 776.
        For rowIndex As Integer = 0 To numberOfRows - 1
            ' Me.Index is passed as the cell's column index, so each cell records both the column
            ' and the row it sits in.
            objCell = New CardPageCell(left, rowTop, width, rowHeight, Me.Index, rowIndex)
            Me.Cells.Add(objCell)
            rowTop += rowHeight
        Next rowIndex
    End Sub
#End Region

#Region "  Disposal / IDisposable implementation  "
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

Public Class PageColumnCollection
    Inherits Collection(Of CardPageColumn)
    Implements IDisposable

#Region "  Disposal / IDisposable implementation  "
    ''' <summary>
    ''' Disposes each column that is not Nothing and then clears the list; later calls do nothing
    ''' because of the flag.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each item As CardPageColumn In Me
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
