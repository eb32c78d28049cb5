''' <summary>
''' Holds a card's header line (text, optional number, font and colour), placed in layout units. Its
''' height is the single-line height of a sample word in the header font. Draw paints the number at
''' the top left and the text centred along the top of the same rectangle, scaling both position and
''' font by zoom.
''' </summary>
Public Class CardTableHeader

#Region " Properties "

    Public Property Index() As Integer
    Public Property HeaderText() As String = String.Empty
    Public Property CardNumber() As String = String.Empty
    Public Property Width() As Integer
    Public Property Height() As Integer
    Public Property Top() As Integer
    Public Property Left() As Integer
    Public Property MyFont() As Font
    Public Property ForeColor() As Color = Color.Black

#End Region

#Region " Constructor "

    Public Sub New(ByVal cardHeader As CardHeaderProperties, ByVal number As Integer, ByVal left As Integer, ByVal top As Integer, ByVal width As Integer)
        Me.HeaderText = cardHeader.Text
        Me.MyFont = cardHeader.HeaderFont
        Me.ForeColor = cardHeader.HeaderColor

        Me.Left = left
        Me.Top = top
        Me.Width = width
        Me.Height = StringUtilities.GetSingleLineStringHeight("Header", Me.MyFont)

        ' Numbering None leaves the number blank, and Draw still passes that blank string to
        ' DrawString. Any other setting shows the given number as a string.
        If cardHeader.Numbering = Enumerations.NumberingEnumeration.None Then
            Me.CardNumber = String.Empty
        Else
            Me.CardNumber = CStr(number)
        End If
    End Sub

#End Region

#Region " Methods "

    Public Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat)
        Dim myDrawLeft As Single = (Me.Left * zoom) - leftOffset
        Dim myDrawTop As Single = (Me.Top * zoom) - topOffset
        Dim myDrawWidth As Single = Me.Width * zoom
        Dim myDrawHeight As Single = Me.Height * zoom
        Dim myRectangle As RectangleF = New RectangleF(myDrawLeft, myDrawTop, myDrawWidth, myDrawHeight)

        ' The font, format clone and brush are created on each call and disposed at the end, so
        ' the caller's format keeps its alignment.
        Dim myDrawFont As Font = New Font(Me.MyFont.Name, Me.MyFont.Size * zoom, Me.MyFont.Style)
        Dim myDrawFormat As StringFormat = CType(objStringFormat.Clone, StringFormat)
        Dim myBrush As SolidBrush = New SolidBrush(Me.ForeColor)

        myDrawFormat.Alignment = StringAlignment.Near
        myDrawFormat.LineAlignment = StringAlignment.Near
        myGraphics.DrawString(Me.CardNumber, myDrawFont, myBrush, myRectangle, myDrawFormat)
        ' The same rectangle and format are reused with centre alignment, so the number and the
        ' text share one line.
        myDrawFormat.Alignment = StringAlignment.Center
        myDrawFormat.LineAlignment = StringAlignment.Near
        myGraphics.DrawString(Me.HeaderText, myDrawFont, myBrush, myRectangle, myDrawFormat)
        myBrush.Dispose()
        myDrawFormat.Dispose()
        myDrawFont.Dispose()
    End Sub
#End Region

End Class
