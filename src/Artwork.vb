''' <summary>
''' Holds a drawable line segment and a list that owns several of them. MyLine keeps its end points,
''' pen width and color in unscaled units. Draw converts them to screen space on each call by
''' multiplying by the zoom and subtracting the scroll offsets, so the stored values never change
''' when the view zooms or scrolls. LineCollection is an ordered list of MyLine objects. Its Dispose
''' disposes each non-null line and then empties the list, so a line still referenced elsewhere has
''' already been disposed by then.
''' </summary>
Public Class MyLine
    Implements IDisposable

    'place holder class for the line

    Private _intIndex As Integer
    Private _strKey As String = String.Empty
    Private _blnVisible As Boolean = True


    Private _intX1 As Integer
    Private _intX2 As Integer
    Private _intY1 As Integer
    Private _intY2 As Integer
    Private _orientation As Integer

    ''' <summary>
    ''' These defaults apply when a constructor doesn't set them: a dark gray pen 1 unit wide.
    ''' </summary>
    Private _objColor As Color = Color.DarkGray
    Private _intWidth As Integer = 1

    Private _style As String = "Solid"

    Property Index() As Integer
        Get
            Return _intIndex
        End Get
        Set(ByVal Index As Integer)
            _intIndex = Index
        End Set
    End Property

    Property Key() As String
        Get
            Return _strKey
        End Get
        Set(ByVal Key As String)
            _strKey = Key
        End Set
    End Property

    Property Visible() As Boolean
        Get
            Return _blnVisible
        End Get
        Set(ByVal Visible As Boolean)
            _blnVisible = Visible
        End Set
    End Property

    Property X1() As Integer
        Get
            Return _intX1
        End Get
        Set(ByVal X1 As Integer)
            _intX1 = X1
        End Set
    End Property


    Property X2() As Integer
        Get
            Return _intX2
        End Get
        Set(ByVal X2 As Integer)
            _intX2 = X2
        End Set
    End Property

    Property Y1() As Integer
        Get
            Return _intY1
        End Get
        Set(ByVal Y1 As Integer)
            _intY1 = Y1
        End Set
    End Property

    Property Y2() As Integer
        Get
            Return _intY2
        End Get
        Set(ByVal Y2 As Integer)
            _intY2 = Y2
        End Set
    End Property

    Property Orientation() As Integer
        Get
            Return _orientation
        End Get
        Set(ByVal Orientation As Integer)
            _orientation = Orientation
        End Set
    End Property

    Property Color() As Color
        Get
            Return _objColor
        End Get
        Set(ByVal Color As Color)
            _objColor = Color
        End Set
    End Property

    Property Width() As Integer
        Get
            Return _intWidth
        End Get
        Set(ByVal Width As Integer)
            _intWidth = Width
        End Set
    End Property

    Property Style() As String
        Get
            Return _style
        End Get
        Set(ByVal Value As String)
            _style = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments come as X1, X2, Y1, Y2, with both x values first rather than as point pairs.
    ''' Passing them in x1, y1, x2, y2 order silently draws a different line.
    ''' </summary>
    Public Sub New(ByVal myX1 As Integer, ByVal myX2 As Integer, ByVal myY1 As Integer, ByVal myY2 As Integer, ByVal width As Integer, ByVal objColor As Color)
        Me.X1 = myX1
        Me.X2 = myX2
        Me.Y1 = myY1
        Me.Y2 = myY2
        Me.Width = width
        Me.Color = objColor
    End Sub

    ''' <summary>
    ''' Leaves all coordinates at 0, so the line is a single point until SetLocation is called.
    ''' </summary>
    Public Sub New(ByVal width As Integer, ByVal objColor As Color)
        Me.Width = width
        Me.Color = objColor
    End Sub

    Public Sub New(ByVal objColor As Color)
        Me.Color = objColor
    End Sub

    ''' <summary>
    ''' Uses the same argument order as the full constructor: both x values, then both y values.
    ''' </summary>
    Public Sub SetLocation(ByVal myX1 As Integer, ByVal myX2 As Integer, ByVal myY1 As Integer, ByVal myY2 As Integer)
        Me.X1 = myX1
        Me.X2 = myX2
        Me.Y1 = myY1
        Me.Y2 = myY2
    End Sub

    ''' <summary>
    ''' Does nothing when Visible is False. Coordinates and width are scaled by zoom before the
    ''' offsets are subtracted, so the offsets are in screen pixels. For example, X1 = 10, zoom 2
    ''' and leftOffset 5 give x1 = 15, and a Width of 1 becomes a 2-pixel pen.
    ''' </summary>
    Public Sub Draw(ByVal myGraphics As System.Drawing.Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer)
        If Me.Visible Then
            Dim MyPen As Pen

            Dim width As Single
            Dim x1 As Single
            Dim x2 As Single
            Dim y1 As Single
            Dim y2 As Single

            width = Me.Width * zoom
            x1 = (Me.X1 * zoom) - leftOffset
            x2 = (Me.X2 * zoom) - leftOffset
            y1 = (Me.Y1 * zoom) - topOffset
            y2 = (Me.Y2 * zoom) - topOffset

            ' A new pen is made on each call and disposed right after drawing, so no pen outlives
            ' the call.
            MyPen = New Pen(Me.Color, width)

            myGraphics.DrawLine(MyPen, x1, y1, x2, y2)
            MyPen.Dispose()

        End If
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
''' <summary>
''' Iteration, indexing and Add come from the base Collection(Of MyLine); this class adds only
''' disposal.
''' </summary>
<Serializable()> _
Public Class LineCollection
    Inherits System.Collections.ObjectModel.Collection(Of MyLine)
    Implements IDisposable

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Later calls skip the loop because disposedValue is already set. The first call disposes
        ' each non-null line, then removes them all, leaving Count at 0.
        If Not Me.disposedValue Then
            If disposing Then
                Dim myItem As MyLine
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
