''' <summary>
''' Defines the shared data for drawn labels and a list that owns them. XLabel stores text, bounds,
''' font, color, visibility and alignment. Its SetLocationLeft, SetLocationTop and Draw are
''' overridable and do nothing here, so a plain XLabel never paints; TextLabel is a subclass that
''' fills them in. XLabelCollection holds labels in order, and when disposed it disposes each
''' non-null label before emptying itself.
''' </summary>
Public Class XLabel
    Implements IDisposable

    Private _intIndex As Integer
    Private _strKey As String = String.Empty
    Private _visible As Boolean = True

    Private _text As String = String.Empty
    Private _top As Integer
    Private _height As Integer
    Private _width As Integer
    Private _left As Integer
    ''' <summary>
    ''' Starts as Nothing; TextLabel.Draw falls back to a default font in that case.
    ''' </summary>
    Private _font As Font
    Private _color As Color = Color.Black
    Private _drawInRectangle As Boolean
    ''' <summary>
    ''' Near for both alignments puts text at the top-left of its box by default.
    ''' </summary>
    Private _alignment As StringAlignment = StringAlignment.Near
    Private _lineAlignment As StringAlignment = StringAlignment.Near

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
            Return _visible
        End Get
        Set(ByVal Value As Boolean)
            _visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Draw uses this as given. TextLabel's CalculateWidth and CalculateHeight measure it to set
    ''' Width and Height.
    ''' </summary>
    Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal Text As String)
            _text = Text
        End Set
    End Property

    Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal Top As Integer)
            _top = Top
        End Set
    End Property

    Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal Height As Integer)
            _height = Height
        End Set
    End Property

    Property Width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal Width As Integer)
            _width = Width
        End Set
    End Property

    Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal Left As Integer)
            _left = Left
        End Set
    End Property

    Property Font() As Font
        Get
            Return _font
        End Get
        Set(ByVal Font As Font)
            _font = Font
        End Set
    End Property

    Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal Color As Color)
            _color = Color
        End Set
    End Property

    Property DrawInRectangle() As Boolean
        Get
            Return _drawInRectangle
        End Get
        Set(ByVal drawInRectangle As Boolean)
            _drawInRectangle = drawInRectangle
        End Set
    End Property

    Property Alignment() As StringAlignment
        Get
            Return _alignment
        End Get
        Set(ByVal value As StringAlignment)
            _alignment = value
        End Set
    End Property

    Property LineAlignment() As StringAlignment
        Get
            Return _lineAlignment
        End Get
        Set(ByVal value As StringAlignment)
            _lineAlignment = value
        End Set
    End Property

    ''' <summary>
    ''' The base versions ignore their argument, so a label that doesn't override them keeps its
    ''' position.
    ''' </summary>
    Public Overridable Sub SetLocationLeft(ByVal left As Integer)

    End Sub

    Public Overridable Sub SetLocationTop(ByVal top As Integer)

    End Sub

    ''' <summary>
    ''' Callers can draw any XLabel, but only subclasses that override this method produce output.
    ''' </summary>
    Public Overridable Sub Draw(ByVal graphics As System.Drawing.Graphics, _
                                ByVal zoom As Single, _
                                ByVal offsetLeft As Integer, _
                                ByVal offsetTop As Integer, _
                                ByVal stringFormat As StringFormat)
    End Sub

#Region " IDisposable Support "

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Sets the flag even when disposing is False. TextLabel overrides this method and keeps
        ' its own separate flag.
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

Public Class XLabelCollection
    Inherits System.Collections.ObjectModel.Collection(Of XLabel)
    Implements IDisposable

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' A repeated Dispose finds disposedValue set and does nothing. The first call disposes
        ' each non-null label, then clears the list to Count 0.
        If Not Me.disposedValue Then
            If disposing Then
                Dim myItem As XLabel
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
