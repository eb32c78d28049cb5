''' <summary>
''' Base for one drawable cell on a call page. It stores an unzoomed rectangle (Left, Top, Width,
''' Height), padding and line style, which subclasses fill in from their constructors. Drawing goes
''' through the overridable Draw overloads, which do nothing here; subclasses call DrawBorder from
''' their own Draw. Every drawing method maps a page coordinate p to the screen as p * zoom −
''' offset, so the offsets are in already-zoomed units. Dispose only records that it ran.
''' </summary>
Public Class CallPageCell
    Implements IDisposable

    Private _text As String
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(value As String)
            _text = value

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

    Private _left As Integer
    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(value As Integer)
            _left = value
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

    Private _height As Integer
    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(value As Integer)
            _height = value
        End Set
    End Property

    Private _paddingTop As Integer
    Public Property PaddingTop() As Integer
        Get
            Return _paddingTop
        End Get
        Set(value As Integer)
            _paddingTop = value
        End Set
    End Property

    Private _paddingBottom As Integer
    Public Property PaddingBottom() As Integer
        Get
            Return _paddingBottom
        End Get
        Set(value As Integer)
            _paddingBottom = value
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
    ''' Gray with a line width of 1 unless a subclass or caller changes them; the pen width is
    ''' multiplied by zoom when drawing.
    ''' </summary>
    Private _lineColor As Color = Color.Gray
    Public Property LineColor() As Color
        Get
            Return _lineColor
        End Get
        Set(value As Color)
            _lineColor = value
        End Set
    End Property

    Private _lineWidth As Integer = 1

    Public Property LineWidth() As Integer
        Get
            Return _lineWidth
        End Get
        Set(value As Integer)
            _lineWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Subclasses override this overload; calling it on a plain CallPageCell draws nothing.
    ''' </summary>
    Public Overridable Sub Draw(myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat)
        'nop
    End Sub


    Public Overridable Sub Draw(myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer)
        'nop
    End Sub

    ''' <summary>Draws the Cell border on the page.</summary>
    Public Sub DrawBorder(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer)
        ' Only the right edge is drawn. Example: Left 10, Width 100, zoom 2 and leftOffset 5 give
        ' x = 215, and the line runs from Top*2 − topOffset to (Top+Height)*2 − topOffset.
        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Me.LineColor, Me.LineWidth * zoom)
        'Draw the right gray line
        Dim rightX() As Single = New Single() {(Me.Left + Me.Width) * zoom - leftOffset, (Me.Left + Me.Width) * zoom - leftOffset}
        Dim rightY() As Single = New Single() {Me.Top * zoom - topOffset, (Me.Top + Me.Height) * zoom - topOffset}
        myGraphics.DrawLine(myPen, rightX(0), rightY(0), rightX(1), rightY(1))
        ' The pen is created for each call and released here, so nothing is held between draws.
        myPen.Dispose()
    End Sub

    ' IDisposable
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' Set even when disposing is False, so a second Dispose call does nothing.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
