''' <summary>
''' A cell showing wrapped text, or a run of labels when the text contains an &lt;f&gt; tag. Its
''' height is measured once, at creation, for the width it is given.
''' </summary>
Public Class CallPageTextCell
    Inherits CallPageCell

    Private _textHeight As Integer
    Private _textWidth As Integer
    Private _font As Font
    Private _foreColor As Color = Color.Black
    Private _alignment As StringAlignment = StringAlignment.Near
    Private _lineAlignment As StringAlignment = StringAlignment.Near

#Region "Properties"

    Public Property TextHeight() As Integer
        Get
            Return _textHeight
        End Get
        Set(ByVal value As Integer)
            _textHeight = value
        End Set
    End Property

    Public Property TextWidth() As Integer
        Get
            Return _textWidth
        End Get
        Set(ByVal value As Integer)
            _textWidth = value
        End Set
    End Property

    Public Property Font() As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
        End Set
    End Property

    Public Property ForeColor() As Color
        Get
            Return _foreColor
        End Get
        Set(ByVal value As Color)
            _foreColor = value
        End Set
    End Property

    ''' <summary>Gets or sets the alignment the text in the CallPageTextCell.</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property Alignment() As StringAlignment
        Get
            Return _alignment
        End Get
        Set(ByVal value As StringAlignment)
            _alignment = value
        End Set
    End Property

    ''' <summary>Gets or sets how the text in the CallPageTextCell is aligned relative to the LineAlignment.</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property LineAlignment() As StringAlignment
        Get
            Return _lineAlignment
        End Get
        Set(ByVal value As StringAlignment)
            _lineAlignment = value
        End Set
    End Property

#End Region

#Region "Constructors"

    Public Sub New()
        ' --- Default empty constructor.
    End Sub

    ''' <summary>Initializes a new instance of the CallPageTextCell class.</summary>
    ''' <param name="paddingTop"></param>
    ''' <param name="paddingBottom"></param>
    ''' <param name="width"></param>
    ''' <param name="text"></param>
    ''' <param name="properties"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal paddingTop As Integer, ByVal paddingBottom As Integer, ByVal width As Integer, ByVal text As String, ByVal properties As CallSheetProperties)
        Me.Text = text
        Me.Width = width
        Me.PaddingTop = paddingTop
        Me.PaddingBottom = paddingBottom
        Me.Font = properties.CallFont
        Me.ForeColor = properties.ForeColor
        Me.LineColor = properties.LineColor
        Me.PaddingLeft = 4
        Me.PaddingRight = 4
        ' --- Calculate the metrics.
        Me.TextWidth = Me.Width - Me.PaddingLeft - Me.PaddingRight
        ' Text is measured at the cell width less 4 on each side, so a width of 200 gives 192. The
        ' cell height is that measured height plus the top and bottom padding.
        Me.TextHeight = StringUtilities.GetStringHeight(text, Me.Font, Me.TextWidth)
        ' --- Add the padding to the height to get the total cell height.
        Me.Height = Me.TextHeight + Me.PaddingTop + Me.PaddingBottom

    End Sub

#End Region

#Region "Methods"

    ''' <summary>Draws the CallPageCell.</summary>
    ''' <param name="myGraphics">Graphics to draw to.</param>
    ''' <param name="zoom">Amount to zoom.</param>
    ''' <param name="leftOffset">Amount of offset from the left of the page.</param>
    ''' <param name="topOffset">Amount of offset from the top of the page.</param>
    ''' <param name="objStringFormat">The StringFormat used to show the text in the cell.</param>
    ''' <remarks></remarks>
    Public Overrides Sub Draw(ByVal myGraphics As System.Drawing.Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As System.Drawing.StringFormat)
        ' --- Draw the cell border first.
        Try
            Me.DrawBorder(myGraphics, zoom, leftOffset, topOffset)
        Catch ex As NullReferenceException
            ' --- Do nothing for now.
        End Try

        ' Empty or whitespace-only text draws only the border.
        If Me.Text IsNot Nothing AndAlso Me.Text.Trim <> String.Empty Then
            ' If the string has a fraction tag in it, there are special considerations.
            Dim objAlteredStringFormat As StringFormat
            ' Cloned so the alignment set below does not change the format shared by the other
            ' cells on the page.
            objAlteredStringFormat = CType(objStringFormat.Clone, StringFormat)

            If System.Text.RegularExpressions.Regex.IsMatch(Me.Text, "\<f\>") Then
                ' If the string has a <f> tag, create a new method to draw.
                Me.DrawFractions(myGraphics, zoom, leftOffset, topOffset, objAlteredStringFormat, Me.Text)
            Else
                ' --- Prep the destination rectangle.
                Dim destinationLeft As Single = (Me.Left + Me.PaddingLeft) * zoom - leftOffset
                Dim destinationTop As Single = (Me.Top + Me.PaddingTop) * zoom - topOffset
                Dim destinationWidth As Single = Me.TextWidth * zoom
                Dim destinationHeight As Single = Me.TextHeight * zoom
                ' The rectangle and the font below are both scaled by zoom. A 12 point font at
                ' zoom 1.5 draws at 18.
                Dim destinationRectangle As New RectangleF(destinationLeft, destinationTop, destinationWidth, destinationHeight)

                ' Take the current font and adjust it by the zoom.
                Dim currentFont As New Font(Me.Font.Name, Me.Font.Size * zoom, Me.Font.Style)
                objAlteredStringFormat.Alignment = Me.Alignment
                objAlteredStringFormat.LineAlignment = Me.LineAlignment

                ' Create a new solidBrush to use instead of a solidBrush from memory, tracker id [2827341]
                Dim currentSolidBrush As New SolidBrush(Me.ForeColor)

                ' Draw the text string.
                myGraphics.DrawString(Me.Text, currentFont, currentSolidBrush, destinationRectangle, objAlteredStringFormat)
                currentSolidBrush.Dispose()
                currentFont.Dispose()
            End If
            objAlteredStringFormat.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Lays the labels out on one line in page units. Zoom and offsets are applied only when each
    ''' label draws.
    ''' </summary>
    Private Sub DrawFractions(ByVal myGraphics As System.Drawing.Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As System.Drawing.StringFormat, ByVal text As String)

        Dim labels As XLabelCollection

        ' Pick up the text for the cell.
        labels = Utilities.GetLabelsFromText(text, Me.Font, Me.ForeColor)
        ' Get the width of the string.

        Dim currentSingleWidth As Integer
        Dim i As Integer
        For i = 0 To labels.Count - 1
            currentSingleWidth += labels(i).Width
        Next

        Dim labelLeft, labelTop As Integer

        ' Get the top of the Label.
        labelTop = Me.Top + (Me.Height \ 2) - (StringUtilities.GetSingleLineStringHeight("A", Me.Font) \ 2)

        ' Centres the run horizontally: Left 10, Width 200 and labels totalling 80 put the first
        ' label at 70. Vertically, the run is centred using the height of one line of "A" in the
        ' cell font.
        labelLeft = Me.Left + (Me.Width \ 2) - (currentSingleWidth \ 2)

        ' Set the top and left of the labels.
        Dim j As Integer
        For j = 0 To labels.Count - 1
            labels(j).SetLocationTop(labelTop)
            ' Each label starts where the previous one ended.
            labels(j).SetLocationLeft(labelLeft)
            labelLeft += labels(j).Width
        Next

        ' Draw the labels.
        Dim k As Integer
        For k = 0 To labels.Count - 1
            ' Draw the current Label.
            labels(k).Draw(myGraphics, zoom, leftOffset, topOffset, objStringFormat)
        Next
    End Sub

#End Region

End Class
