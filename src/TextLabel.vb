''' <summary>
''' Draws one piece of text using XLabel's stored position, size, font, color and alignment.
''' CalculateDimensions sizes the label to its text in unscaled units, and Draw scales everything by
''' the zoom and subtracts the scroll offsets at paint time.
''' </summary>
Public Class TextLabel
    Inherits XLabel

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub CalculateDimensions()
        CalculateWidth()
        CalculateHeight()
    End Sub

    Public Function CalculateWidth() As Integer
        Me.Width = StringUtilities.GetNonBufferedStringWidth(Me.Text, Me.Font)
        Return Me.Width
    End Function

    Public Function CalculateHeight() As Integer
        Me.Height = StringUtilities.GetSingleLineStringHeight(Me.Text, Me.Font)
        Return Me.Height
    End Function

    Public Overrides Sub SetLocationLeft(ByVal left As Integer)
        Me.Left = left
    End Sub

    Public Overrides Sub SetLocationTop(ByVal top As Integer)
        Me.Top = top
    End Sub

    ''' <summary>
    ''' For example, Left 100, zoom 1.5 and leftOffset 20 give l = 130. The font size is scaled by
    ''' zoom too. With no font, or on a null reference while building one,
    ''' FontUtilities.GetDefaultTextFont(9) is used instead.
    ''' </summary>
    Public Overrides Sub Draw(ByVal myGraphics As System.Drawing.Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As System.Drawing.StringFormat)

        If Me.Visible = False Then Exit Sub

        Dim l As Single
        Dim t As Single
        Dim w As Single
        Dim h As Single

        Dim font As Font = Nothing

        l = (Me.Left * zoom) - leftOffset
        t = (Me.Top * zoom) - topOffset
        w = Me.Width * zoom
        h = Me.Height * zoom

        If Me.Font IsNot Nothing Then
            Try
                font = New Font(Me.Font.Name, Me.Font.Size * zoom, Me.Font.Style)
            Catch ex As NullReferenceException
                font = FontUtilities.GetDefaultTextFont(9)
            End Try
        Else
            font = FontUtilities.GetDefaultTextFont(9)
        End If

        Dim lineBrush As New SolidBrush(Me.Color)

        ' Works on a copy so the caller's StringFormat keeps its own alignment for other labels.
        Dim s As StringFormat = objStringFormat.Clone


        s.Alignment = Me.Alignment
        s.LineAlignment = Me.LineAlignment

        ' Width and Height only matter here; otherwise the text starts at the scaled top-left
        ' point.
        If Me.DrawInRectangle Then
            Dim r As New RectangleF(l, t, w, h)
            myGraphics.DrawString(Me.Text, font, lineBrush, r, s)
        Else
            myGraphics.DrawString(Me.Text, font, lineBrush, l, t, s)
        End If

        If lineBrush IsNot Nothing Then
            lineBrush.Dispose()
        End If

        ' Both the brush and the font were created in this method, including a fallback font, so
        ' both are disposed here.
        If font IsNot Nothing Then
            font.Dispose()
        End If

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If

        End If
        Me.disposedValue = True
    End Sub

#End Region

End Class
