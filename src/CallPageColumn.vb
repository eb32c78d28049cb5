''' <summary>
''' Lays out and draws one vertical column of CallPageRow objects on a page. The constructor fixes
''' the column's box and seeds SpaceRemaining and CurrentYPosition from its height and top.
''' AddHeaderRow places the header at the current Top, then moves Top down and reduces Height by the
''' header's height. AddRow positions each further row at the column's Left with a top and height
''' chosen by the caller, and Draw paints the rows in the order they were added.
''' </summary>
Public Class CallPageColumn
    Implements IDisposable

    Private _index As Integer
    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(value As Integer)
            _index = value
        End Set
    End Property

    Private _width As Integer
    Public Property Width() As Integer
        Get
            Return _width
        End Get
        Set(value As Integer)
            _width = value
        End Set
    End Property

    Private _left As Integer
    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(value As Integer)
            _left = value
        End Set
    End Property

    Private _top As Integer
    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(value As Integer)
            _top = value
        End Set
    End Property

    Private _height As Integer
    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(value As Integer)
            _height = value
        End Set
    End Property

    Private _paddingLeft As Integer
    Public Property PaddingLeft() As Integer
        Get
            Return _paddingLeft
        End Get
        Set(value As Integer)
            _paddingLeft = value
        End Set
    End Property

    Private _paddingRight As Integer
    Public Property PaddingRight() As Integer
        Get
            Return _paddingRight
        End Get
        Set(value As Integer)
            _paddingRight = value
        End Set
    End Property

    ''' <summary>
    ''' No method in this class changes it after the constructor, and AddHeaderRow leaves it alone.
    ''' </summary>
    Private _spaceRemaining As Integer
    Public Property SpaceRemaining() As Integer
        Get
            Return _spaceRemaining
        End Get
        Set(value As Integer)
            _spaceRemaining = value
        End Set
    End Property

    Private _currentYPosition As Integer
    Public Property CurrentYPosition() As Integer
        Get
            Return _currentYPosition
        End Get
        Set(value As Integer)
            _currentYPosition = value
        End Set
    End Property

    ''' <summary>
    ''' Created once per column and exposed read-only, so the list itself cannot be replaced, only
    ''' its contents changed.
    ''' </summary>
    Private _rows As New CallPageRowCollection()
    Public ReadOnly Property Rows() As CallPageRowCollection
        Get
            Return _rows
        End Get
    End Property

    Private _font As Font
    Public Property Font() As Font
        Get
            Return _font
        End Get
        Set(value As Font)
            _font = value
        End Set
    End Property

    Private _foreColor As Color = Color.Black
    Public Property ForeColor() As Color
        Get
            Return _foreColor
        End Get
        Set(value As Color)
            _foreColor = value
        End Set
    End Property

    Public Sub New(index As Integer, width As Integer, left As Integer, top As Integer, height As Integer, font As Font, foreColor As Color)
        Me.Index = index
        Me.Width = width
        Me.Left = left
        Me.Top = top
        Me.Height = height
        ' Starts as the whole height, before any header is subtracted.
        Me.SpaceRemaining = height
        Me.CurrentYPosition = top
        Me.Font = font
        Me.ForeColor = foreColor
    End Sub

    Public Sub AddRow(ByVal row As CallPageRow, ByVal top As Integer, ByVal height As Integer)
        ' The row's top comes from the argument, not from CurrentYPosition or Top.
        row.Position(Me.Left, top, height)
        Me.Rows.Add(row)
    End Sub

    Public Sub AddHeaderRow(indexCellWidth As Integer, ByVal properties As CallSheetProperties)
        ' CallPageRow decides the header's height from the width, the index cell width and the
        ' properties; it is read back here rather than computed.
        Dim headerRow As New CallPageRow(Me.Width, indexCellWidth, properties)
        Dim rowHeight As Integer = headerRow.Height

        headerRow.Position(Me.Left, Me.Top, rowHeight)
        Me.Rows.Add(headerRow)

        'Shrink the available height to account for the header row
        Me.Height -= rowHeight
        ' Example: Top 50, Height 700 and a 20-unit header leave Top 70 and Height 680.
        ' SpaceRemaining and CurrentYPosition are not changed.
        Me.Top += rowHeight
    End Sub

    Public Sub Draw(myGraphics As System.Drawing.Graphics, ByVal zoom As Single, leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat)
        For Each row As CallPageRow In Me.Rows
            ' Each row draws itself with the same zoom and offsets.
            row.Draw(myGraphics, zoom, leftOffset, topOffset, objStringFormat)
        Next
    End Sub

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' Only the flag is set; Rows and Font are not disposed here.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
