''' <summary>
''' Holds one grid cell's content (answer, clue, tag, picture, free-cell flag) and its position and
''' size in unzoomed layout units, and paints it onto a Graphics. Draw picks one path from
''' VisibleElement: a clock built from a "&lt;clock&gt;" tag, a centred picture, a top-aligned
''' picture with a text band below it, or text alone. Text containing "&lt;f&gt;" goes to
''' DrawFractions instead of DrawText. Every drawing path turns layout coordinates into device
''' coordinates as value * zoom minus the matching offset, and creates and disposes its own fonts,
''' brushes and cloned formats on each call while leaving MyFont untouched. AddPicture or
''' AddPictureWithText should run before drawing, since DrawImage draws the picture at its own pixel
''' size.
''' </summary>
Public Class CardTableCell
    Implements IDisposable

#Region " Properties "

    Public Property Answer() As String = String.Empty
    Public Property Clue() As String = String.Empty
    Public Property Tag() As String = String.Empty
    ''' <summary>
    ''' Set by AddPicture or AddPictureWithText to a scaled image or a CopyImage result; it is drawn
    ''' at its own pixel size, so it must already fit the cell.
    ''' </summary>
    Public Property Picture() As Image
    ''' <summary>
    ''' When True, the cell shows FreeCellText instead of the answer or clue and skips its picture
    ''' in every picture mode.
    ''' </summary>
    Public Property FreeCell() As Boolean
    Public Property FreeCellText() As String = "Free"
    Public Property VisibleElement() As Enumerations.VisibleElementEnumeration
    ''' <summary>
    ''' Width, Height, Top and Left are layout units; Draw and its helpers multiply them by zoom and
    ''' subtract the offsets to get device positions.
    ''' </summary>
    Public Property Width() As Integer
    Public Property Height() As Integer
    Public Property Top() As Integer
    Public Property Left() As Integer
    Public Property RowIndex() As Integer
    Public Property ColumnIndex() As Integer
    ''' <summary>
    ''' Assigned from CardItemProperties.ItemFont as a shared reference; the drawing code builds
    ''' temporary fonts from it and never disposes it.
    ''' </summary>
    Public Property MyFont() As Font
    Public Property FontColor() As Color = Color.Black
    ''' <summary>
    ''' Lets DrawText shrink the font to fit the cell width; DrawFractions and DrawAmPM ignore it.
    ''' </summary>
    Public Property AutoFontSize() As Boolean

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Takes font, colour and auto-size setting from cardItems, and geometry plus grid indexes from
    ''' the caller; Picture stays Nothing until one of the Add methods runs.
    ''' </summary>
    Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer, ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal cardItems As CardItemProperties)
        MyFont = cardItems.ItemFont
        FontColor = cardItems.ItemColor
        AutoFontSize = cardItems.AutoSize
        Me.Left = left
        Me.Top = top
        Me.Width = width
        Me.Height = height
        Me.ColumnIndex = columnIndex
        Me.RowIndex = rowIndex
    End Sub

#End Region

#Region " Methods "

#Region "Load Image Functions"
    ''' <summary>
    ''' Fits the picture inside the cell less an 8-unit margin, scaling by height first and then by
    ''' width, or stores it unscaled when it already fits. Example: for a cell 100 x 80 and a
    ''' picture 200 x 100, the height 100 is over 72, so the picture is scaled to height 72; if the
    ''' result is still wider than 92, it is then scaled to width 92. A Nothing picture leaves the
    ''' current Picture as it was.
    ''' </summary>
    Public Sub AddPicture(ByVal picture As Image)
        If picture IsNot Nothing Then
            Dim buffer As Integer = 8
            ' Despite the name, True means a scaled image is already in Picture, so the final
            ' CopyImage step must be skipped.
            Dim fitToHeight As Boolean

            If picture.Height > (Me.Height - buffer) Then
                Me.Picture = ImageUtilities.ScaleImageToHeight(picture, Me.Height - buffer)
                fitToHeight = True
            End If

            ' The width check tests the already scaled Picture, not the source, so a height-scaled
            ' image is narrowed from that result instead of being rescaled from the original.
            If fitToHeight Then
                If Me.Picture.Width > (Me.Width - buffer) Then
                    Me.Picture = ImageUtilities.ScaleImageToWidth(Me.Picture, Me.Width - buffer)
                End If
            Else
                If picture.Width > (Me.Width - buffer) Then
                    Me.Picture = ImageUtilities.ScaleImageToWidth(picture, Me.Width - buffer)
                    fitToHeight = True
                End If
            End If

            ' Reached only when no scaling happened; the CopyImage result is stored instead of the
            ' caller's instance.
            If Not fitToHeight Then
                Me.Picture = ImageUtilities.CopyImage(picture)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same fitting as AddPicture, but with a 10-unit margin and the lower third of the
    ''' cell (CInt(Height * 0.33)) kept free for text. Example: a Height of 90 gives a text area of
    ''' 30 (29.7 rounded), so the picture may be at most 50 high, and a Width of 100 limits it to 90
    ''' wide.
    ''' </summary>
    Public Sub AddPictureWithText(ByVal picture As Image)
        If picture IsNot Nothing Then
            Dim buffer As Integer = 10
            Dim fitToHeight As Boolean
            Dim textAreaHeight As Integer = CInt(Me.Height * 0.33)

            If picture.Height > (Me.Height - buffer - textAreaHeight) Then
                Me.Picture = ImageUtilities.ScaleImageToHeight(picture, Me.Height - buffer - textAreaHeight)
                fitToHeight = True
            End If

            If fitToHeight Then
                If Me.Picture.Width > (Me.Width - buffer) Then
                    Me.Picture = ImageUtilities.ScaleImageToWidth(Me.Picture, Me.Width - buffer)
                End If
            Else
                If picture.Width > (Me.Width - buffer) Then
                    Me.Picture = ImageUtilities.ScaleImageToWidth(picture, Me.Width - buffer)
                    fitToHeight = True
                End If
            End If

            If Not fitToHeight Then
                Me.Picture = ImageUtilities.CopyImage(picture)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Paints the cell; a Nothing Graphics makes it a no-op. The clock and plain-picture modes
    ''' return early. The picture-with-text modes draw the image and then fall through to draw text
    ''' in a band over the bottom quarter. Text is chosen by mode, replaced by FreeCellText for free
    ''' cells, and skipped when blank.
    ''' </summary>
    Public Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat)
        If myGraphics Is Nothing Then Exit Sub

        Dim myText As String
        ' The text rectangle defaults to the whole cell; only the picture-with-text modes narrow
        ' it.
        Dim myTextTop As Integer = Me.Top
        Dim myTextLeft As Integer = Me.Left
        Dim myTextWidth As Integer = Me.Width
        Dim myTextHeight As Integer = Me.Height

        ' Clocks
        If VisibleElement = Enumerations.VisibleElementEnumeration.Answers _
        AndAlso Tag <> String.Empty _
        AndAlso System.Text.RegularExpressions.Regex.IsMatch(Tag, "\<clock\>") Then
            ' Clocks are drawn only in Answers mode. The whole tag is passed on, and DrawClock
            ' expects four |-separated numbers inside it.
            DrawClock(myGraphics, zoom, leftOffset, topOffset, myStringFormat, Tag)
            Exit Sub
        End If

        ' Pictures mode draws no text. A free cell skips this branch and gets its FreeCellText in
        ' the full cell further down.
        If VisibleElement = Enumerations.VisibleElementEnumeration.Pictures AndAlso Not FreeCell Then
            DrawImage(myGraphics, zoom, leftOffset, topOffset, False)
            Exit Sub
        End If


        If VisibleElement = Enumerations.VisibleElementEnumeration.PicturesWithAnswers AndAlso Not FreeCell Then
            DrawImage(myGraphics, zoom, leftOffset, topOffset, True)
            ' The text band is the bottom quarter: with a Height of 80 it starts 60 below Top and
            ' is 20 high. The image is top-aligned so it sits above the band.
            myTextHeight = CInt(Me.Height * 0.25)
            myTextTop = Top + CInt(Me.Height * 0.75)
        End If

        If VisibleElement = Enumerations.VisibleElementEnumeration.PicturesWithClues AndAlso Not FreeCell Then
            DrawImage(myGraphics, zoom, leftOffset, topOffset, True)
            myTextHeight = CInt(Me.Height * 0.25)
            myTextTop = Top + CInt(Me.Height * 0.75)
        End If

        myText = String.Empty

        ' Pictures mode matches no case here, so only a free cell gives it any text.
        Select Case VisibleElement
            Case Enumerations.VisibleElementEnumeration.Answers
                myText = Answer
            Case Enumerations.VisibleElementEnumeration.PicturesWithAnswers
                myText = Answer
            Case Enumerations.VisibleElementEnumeration.Clues
                myText = Clue
            Case Enumerations.VisibleElementEnumeration.PicturesWithClues
                myText = Clue
        End Select

        If FreeCell Then
            myText = FreeCellText
        End If

        ' Guards against a Nothing Answer or Clue set through the properties, so the Trim call
        ' below cannot fail.
        If myText Is Nothing Then
            myText = String.Empty
        End If

        If myText.Trim <> String.Empty Then
            ' \< and \> match literal angle brackets, so this tests for the "<f>" markup. Such
            ' text is laid out as labels by DrawFractions, which centres them on the whole cell
            ' and ignores both AutoFontSize and the text band.
            If System.Text.RegularExpressions.Regex.IsMatch(myText, "\<f\>") Then
                DrawFractions(myGraphics, zoom, leftOffset, topOffset, myStringFormat, myText)
            Else
                DrawText(myGraphics, zoom, leftOffset, topOffset, myStringFormat, myText, myTextLeft, myTextTop, myTextHeight, myTextWidth)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws the text centred both ways in the given rectangle after converting that rectangle to
    ''' device units.
    ''' </summary>
    Private Sub DrawText(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, _
    ByVal myStringFormat As StringFormat, ByVal myText As String, ByVal myTextLeft As Integer, ByVal myTextTop As Integer, ByVal myTextHeight As Integer, ByVal myTextWidth As Integer)

        Dim myDrawLeft As Single = (myTextLeft * zoom) - leftOffset
        Dim myDrawTop As Single = (myTextTop * zoom) - topOffset
        Dim myDrawWidth As Single = myTextWidth * zoom
        Dim myDrawHeight As Single = myTextHeight * zoom
        Dim myRectangle As RectangleF = New RectangleF(myDrawLeft, myDrawTop, myDrawWidth, myDrawHeight)

        Dim textFont As Font = Me.MyFont
        Dim myFontSize As Single = Me.MyFont.Size
        ' The text is measured with unzoomed fonts against the unzoomed cell width less 8, so the
        ' chosen size is the same at every zoom. Each pass drops 0.75 points: from 12 the sizes go
        ' 11.25, 10.5 and so on down to 3. The next step, to 2.25, stops the loop and keeps the
        ' 3-point font, so the text may still overflow.
        If Me.AutoFontSize Then

            While StringUtilities.GetBufferedStringWidth(myText, textFont) > (Me.Width - 8)

                myFontSize = CSng(myFontSize - 0.75)
                If myFontSize < 3 Then
                    Exit While
                End If

                ' Disposes the previous temporary font but never MyFont, which stays with the
                ' cell.
                If textFont IsNot Me.MyFont Then textFont.Dispose()
                textFont = New Font(Me.MyFont.Name, myFontSize, Me.MyFont.Style)
            End While
        End If

        ' Zoom is applied through the font size, not by scaling the Graphics.
        Dim myDrawFont As Font = New Font(textFont.Name, textFont.Size * zoom, textFont.Style)
        ' The format is cloned so that changing its alignment does not alter the caller's format.
        Dim myDrawFormat As StringFormat = CType(myStringFormat.Clone, StringFormat)

        myDrawFormat.Alignment = StringAlignment.Center
        myDrawFormat.LineAlignment = StringAlignment.Center

        Dim myBrush As SolidBrush = New SolidBrush(Me.FontColor)

        myGraphics.DrawString(myText, myDrawFont, myBrush, myRectangle, myDrawFormat)

        myBrush.Dispose()
        myDrawFormat.Dispose()
        myDrawFont.Dispose()
        If textFont IsNot Me.MyFont Then textFont.Dispose()

    End Sub

    ''' <summary>
    ''' Lays out the text as labels from Utilities.GetLabelsFromText, places them side by side in
    ''' layout units, and lets each label apply zoom and offsets itself. Example: labels 20, 30 and
    ''' 20 wide in a cell 100 wide at Left 0 give a total of 70, so they start at x 15, 35 and 65.
    ''' </summary>
    Private Sub DrawFractions(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat, ByVal text As String)
        Dim cardLabels As XLabelCollection = Utilities.GetLabelsFromText(text, Me.MyFont, Me.FontColor)
        Dim i As Integer
        Dim widthOfAllLabels As Integer

        ' Get width of all of the labels...
        For i = 0 To cardLabels.Count - 1
            widthOfAllLabels += cardLabels(i).Width
        Next i

        ' Vertical centring uses the height of a single "A" in MyFont, and every label gets this
        ' same top.
        Dim thisLabelTop As Integer = Me.Top + (Me.Height \ 2) - (StringUtilities.GetSingleLineStringHeight("A", Me.MyFont) \ 2)
        Dim thisLabelLeft As Integer = Me.Left + (Me.Width \ 2) - (widthOfAllLabels \ 2)

        For i = 0 To cardLabels.Count - 1
            cardLabels(i).SetLocationTop(thisLabelTop)
            cardLabels(i).SetLocationLeft(thisLabelLeft)
            thisLabelLeft += cardLabels(i).Width
        Next i

        For i = 0 To cardLabels.Count - 1
            cardLabels(i).Draw(myGraphics, zoom, leftOffset, topOffset, objStringFormat)
        Next i

    End Sub

    ''' <summary>
    ''' Draws Picture at its own pixel size, scaled only by zoom and centred horizontally. It sits
    ''' either 8 units below Top (alignTop) or centred vertically. Example: a Width of 100 and a
    ''' picture 60 wide give a left edge of Left + 20.
    ''' </summary>
    Public Sub DrawImage(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal alignTop As Boolean)
        If Me.Picture Is Nothing Then Exit Sub

        Dim sourceWidth As Integer
        Dim sourceHeight As Integer

        ' If reading the size throws ArgumentException, 100 is used instead so that drawing can
        ' still go ahead.
        Try
            sourceWidth = Me.Picture.Width
        Catch ex As System.ArgumentException
            sourceWidth = 100
        End Try

        Try
            sourceHeight = Me.Picture.Height
        Catch ex As System.ArgumentException
            sourceHeight = 100
        End Try

        Dim sourceRectangle As RectangleF = New RectangleF(0, 0, sourceWidth, sourceHeight)

        Dim centerImageLeftPL As Integer = Me.Left + ((Me.Width - sourceWidth) \ 2)

        Dim centerImageTopPL As Integer
        If alignTop Then
            centerImageTopPL = Me.Top + 8
        Else
            centerImageTopPL = Me.Top + ((Me.Height - sourceHeight) \ 2)
        End If


        Dim centerImageLeftPX As Integer = CInt((centerImageLeftPL * zoom) - leftOffset)
        Dim centerImageTopPX As Integer = CInt((centerImageTopPL * zoom) - topOffset)
        Dim centerImageWidthPX As Integer = CInt(sourceWidth * zoom)
        Dim centerImageHeightPX As Integer = CInt(sourceHeight * zoom)

        ' Create a destination rectangle
        Dim centerImageRectanglePX As RectangleF = New RectangleF(centerImageLeftPX, centerImageTopPX, centerImageWidthPX, centerImageHeightPX)

        ' Errors from DrawImage are swallowed, so a bad image leaves the cell blank instead of
        ' aborting the paint.
        Try
            myGraphics.DrawImage(Me.Picture, centerImageRectanglePX, _
            sourceRectangle, GraphicsUnit.Pixel)
        Catch ex As ArgumentNullException

        Catch ex As Runtime.InteropServices.ExternalException

        End Try
    End Sub

    ''' <summary>
    ''' Reads hour, minutes, style and options from a tag such as
    ''' "&lt;clock&gt;4|35|1|0&lt;/clock&gt;", draws the clock face metafile for the style, and then
    ''' draws the hands. A tag with fewer than four parts, or with a non-numeric part, throws, since
    ''' the values are indexed and converted without checks.
    ''' </summary>
    Public Sub DrawClock(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat, ByVal myTag As String)
        Dim myClockCenter As Point
        Dim myTagSet As String = myTag.Replace("<clock>", "")
        myTagSet = myTagSet.Replace("</clock>", "")
        Dim myHour, myMinutes, myStyle, myOptions As Integer
        Dim myImageName As String
        Dim myClockImage As Imaging.Metafile
        Dim myClockParameters As String()
        'string of the form "4|35|1|0"

        myClockParameters = Split(myTagSet, "|")
        myHour = CType(myClockParameters(0), Integer)
        myMinutes = CType(myClockParameters(1), Integer)
        myStyle = CType(myClockParameters(2), Integer)
        myOptions = CType(myClockParameters(3), Integer)

        myImageName = String.Empty

        ' Only styles 1, 2, 4 and 8 name a face; any other value leaves the name empty. A failed
        ' face draw is swallowed below, and the hands are drawn afterwards either way.
        If myStyle = 1 Then myImageName = "clockstandard.wmf"
        If myStyle = 2 Then myImageName = "clockminimal.wmf"
        If myStyle = 4 Then myImageName = "clockroman.wmf"
        If myStyle = 8 Then myImageName = "clocknominutes.wmf"

        myClockImage = ImageUtilities.GetMetaImageFromAssembly(myImageName)

        Dim myMinuteHandLength As Double = 0.9
        Dim myHourHandLength As Double = 0.7
        Dim myClockFaceDiameterLP As Single
        ' The face is a square whose side is the shorter cell side less 10, centred in the cell. A
        ' 100 x 80 cell gives a diameter of 70, placed 15 in from Left and 5 down from Top.
        If (Me.Width > Me.Height) Then
            myClockFaceDiameterLP = Me.Height - 10
        Else
            myClockFaceDiameterLP = Me.Width - 10
        End If

        Dim myDrawLeft As Single = ((Me.Left + ((Me.Width - myClockFaceDiameterLP) / 2)) * zoom) - leftOffset
        Dim myDrawTop As Single = ((Me.Top + ((Me.Height - myClockFaceDiameterLP) / 2)) * zoom) - topOffset
        Dim myDrawWidth As Single = myClockFaceDiameterLP * zoom
        Dim myDrawHeight As Single = myClockFaceDiameterLP * zoom
        Dim myClockRectangle As RectangleF = New RectangleF(myDrawLeft, myDrawTop, myDrawWidth, myDrawHeight)

        Try
            myGraphics.DrawImage(myClockImage, myClockRectangle)
        Catch ex As Runtime.InteropServices.ExternalException

        Catch ex As ArgumentException

        End Try

        Dim myMinuteHandPen As Pen = New Pen(Color.Black)
        Dim myHourHandPen As Pen = New Pen(Color.Black)

        myMinuteHandPen.EndCap = Drawing2D.LineCap.ArrowAnchor
        myMinuteHandPen.StartCap = Drawing2D.LineCap.RoundAnchor

        myHourHandPen.EndCap = Drawing2D.LineCap.ArrowAnchor
        myHourHandPen.StartCap = Drawing2D.LineCap.RoundAnchor

        ' The centre uses the draw width for both axes, which holds because the face is square;
        ' the radius is half the draw width, integer-divided.
        Dim clockCenterLeft As Integer = CInt(myDrawLeft + (myDrawWidth \ 2))
        Dim clockCenterTop As Integer = CInt(myDrawTop + (myDrawWidth \ 2))
        myClockCenter = New Point(clockCenterLeft, clockCenterTop)
        myMinuteHandPen.Color = Me.FontColor
        myHourHandPen.Color = Me.FontColor
        ' Pen widths are radius/30 and radius/20, so the hour hand is thicker. The hour hand also
        ' runs to 0.7 of the radius, against 0.9 for the minute hand.
        myMinuteHandPen.Width = CType(((myDrawWidth \ 2) / 30), Single)
        myHourHandPen.Width = CType(((myDrawWidth \ 2) / 20), Single)

        Dim myPoint As Point = GetPoint(GetHourDegrees(myHour, myMinutes), ((myDrawWidth \ 2) * myHourHandLength), myClockCenter)
        myGraphics.DrawLine(myHourHandPen, myClockCenter, myPoint)

        myPoint = GetPoint(GetMinuteDegrees(myMinutes), ((myDrawWidth \ 2) * myMinuteHandLength), myClockCenter)
        myGraphics.DrawLine(myMinuteHandPen, myClockCenter, myPoint)
        ' Options value 1 adds AM for hours below 12 and PM otherwise. The hand angle repeats
        ' every 12 hours, so an hour from 0 to 23 serves both the label and the hand.
        If myOptions = 1 Then
            Dim amPM As String = String.Empty

            If myHour < 12 Then
                amPM = "AM"
            Else
                amPM = "PM"
            End If

            DrawAmPM(myGraphics, zoom, leftOffset, topOffset, myStringFormat, amPM, myClockFaceDiameterLP)
        End If

        myMinuteHandPen.Dispose()
        myHourHandPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws AM or PM just below the clock centre. Measuring starts with MyFont itself. Only if
    ''' MyFont is wider than a quarter of the diameter does it switch to sizes from 19.25 downward
    ''' in 0.75 steps, stopping at 1.
    ''' </summary>
    Private Sub DrawAmPM(ByVal graphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer _
        , ByVal myStringFormat As StringFormat, ByVal amPM As String, ByVal myDiameter As Single)
        If graphics Is Nothing Then Throw New ArgumentNullException("graphics")
        If myStringFormat Is Nothing Then Throw New ArgumentNullException("stringFormat")

        Dim myBrush As SolidBrush = New SolidBrush(Me.FontColor)

        Dim clockCenterLeft As Integer = Me.Left + (Me.Width \ 2)
        Dim clockCenterTop As Integer = Me.Top + (Me.Height \ 2)

        Dim textFont As Font
        Dim myFontSize As Single
        Dim myDrawFont As Font = New Font(Me.MyFont.Name, Me.MyFont.Size * zoom, Me.MyFont.Style)
        Dim myDrawFormat As StringFormat = CType(myStringFormat.Clone, StringFormat)

        myDrawFormat.Alignment = StringAlignment.Center
        myDrawFormat.LineAlignment = StringAlignment.Center

        Dim labelWidth As Integer, labelHeight As Integer, rectangleTop As Integer, rectangleLeft As Integer

        textFont = Me.MyFont
        myFontSize = 20

        Do While StringUtilities.GetBufferedStringWidth(amPM, textFont) > myDiameter / 4
            If myFontSize <= 1 Then Exit Do
            myFontSize = CSng(myFontSize - 0.75)

            If myFontSize < 1 Then
                myFontSize = 1
            End If

            If textFont IsNot Me.MyFont Then textFont.Dispose()
            textFont = New Font(Me.MyFont.Name, myFontSize, Me.MyFont.Style)
        Loop

        Dim myAmPMFont As Font = New Font(textFont.Name, textFont.Size * zoom, textFont.Style)

        labelWidth = StringUtilities.GetBufferedStringWidth(amPM, textFont)
        labelHeight = StringUtilities.GetStringHeight(amPM, textFont, labelWidth)

        ' The box is the label width plus 10, shifted 5 left so the text stays centred on the
        ' cell. Its top is 5% of the cell height below the centre.
        rectangleLeft = CInt(((clockCenterLeft - 5 - labelWidth \ 2) * zoom) - leftOffset)
        rectangleTop = CInt(((clockCenterTop + (Me.Height * 0.05)) * zoom) - topOffset)

        Dim rectangleWidth As Integer = CInt((labelWidth + 10) * zoom)
        Dim rectangleHeight As Integer = CInt(labelHeight * zoom)
        Dim newRectangle As Rectangle = New Rectangle(rectangleLeft, rectangleTop, rectangleWidth, rectangleHeight)

        graphics.DrawString(amPM, myAmPMFont, myBrush, newRectangle, myDrawFormat)

        myBrush.Dispose()
        myDrawFont.Dispose()
        myAmPMFont.Dispose()
        myDrawFormat.Dispose()
        If textFont IsNot Me.MyFont Then textFont.Dispose()
    End Sub

    ''' <summary>
    ''' Turns an angle in degrees (0 at three o'clock, counting counter-clockwise) and a radius into
    ''' a point. Y is subtracted because screen Y grows downward.
    ''' </summary>
    Private Shared Function GetPoint(ByVal Degrees As Double, ByVal Radius As Double, ByVal Center As Point) As Point
        Dim myCurrentPoint As New Point
        Dim myDegrees As Double = Degrees * (Math.PI / 180)
        myCurrentPoint.X = CType((Center.X + System.Math.Round(Radius * Math.Cos(myDegrees))), Integer)
        myCurrentPoint.Y = CType((Center.Y - System.Math.Round(Radius * Math.Sin(myDegrees))), Integer)
        Return myCurrentPoint
    End Function

    ''' <summary>
    ''' Each hour is 30 degrees clockwise from twelve, and the minutes move the hand between hours.
    ''' Example 4:35: 4.583 * 30 = 137.5, so 90 - 137.5 = -47.5 degrees, which points between four
    ''' and five.
    ''' </summary>
    Private Function GetHourDegrees(ByVal hour As Integer, ByVal minutes As Integer) As Double
        Dim degrees As Double = 90.0# - (((hour) + (minutes / 60.0#)) / 3.0#) * 90.0#
        Return degrees
    End Function

    ''' <summary>
    ''' Each minute is 6 degrees. 35 minutes gives 90 - 210 = -120 degrees, which GetPoint places at
    ''' the seven position.
    ''' </summary>
    Private Function GetMinuteDegrees(ByVal minutes As Integer) As Double
        Dim degrees As Double = 90.0# - (minutes / 15.0#) * 90.0#
        Return degrees
    End Function

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposing branch is empty, so a call only sets the flag.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "

    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
#End Region

End Class
