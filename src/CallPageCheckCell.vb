''' <summary>
''' Draws an empty check box cell: a 16-unit square inset 4 units from the cell's left and
''' PaddingTop units from its top, plus the inherited right border. The sizing constructor clamps
''' both paddings to at least 2 and sets Height to 16 plus them, so paddingTop 0 and paddingBottom 5
''' give Height 2 + 16 + 5 = 23.
''' </summary>
Public Class CallPageCheckCell
    Inherits CallPageCell


    Public Sub New()
        'Let's implement a default constructor for safety
    End Sub

    Public Sub New(ByVal paddingTop As Integer, ByVal paddingBottom As Integer, ByVal width As Integer, ByVal properties As CallSheetProperties)
        'Make sure the padding values are at least 2
        If paddingTop < 2 Then
            Me.PaddingTop = 2
        Else
            Me.PaddingTop = paddingTop
        End If

        If paddingBottom < 2 Then
            Me.PaddingBottom = 2
        Else
            Me.PaddingBottom = paddingBottom
        End If

        ' properties must not be Nothing, because it is read directly.
        Me.LineColor = properties.LineColor

        Me.Width = width
        Me.Height = 16 + Me.PaddingTop + Me.PaddingBottom

    End Sub

    Public Overrides Sub Draw(myGraphics As System.Drawing.Graphics, ByVal zoom As Single, leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat)

        Me.DrawBorder(myGraphics, zoom, leftOffset, topOffset)

        Dim rectHeight As Integer
        Dim rectWidth As Integer
        Dim linePen As Pen
        Dim rect As Rectangle
        Dim x As Integer
        Dim y As Integer

        linePen = New Pen(Me.LineColor, Me.LineWidth * zoom)

        x = CInt((Me.Left + 4) * zoom - leftOffset)
        y = CInt((Me.Top + Me.PaddingTop) * zoom - topOffset)
        rectWidth = CInt(16.0F * zoom)

        rectHeight = CInt(16.0F * zoom)


        rect = New Rectangle(x, y, rectWidth, rectHeight)
        myGraphics.DrawRectangle(linePen, rect)
        linePen.Dispose()

        Return
    End Sub
End Class
