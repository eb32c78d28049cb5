' Draws a square cell holding one picture centred in it. The constructor makes Height equal to
' Width and hands the source picture to AddPicture, which stores an image sized to fit the cell
' less 6 units each way. Draw then centres that stored image, scales its position and size by
' zoom, and draws the inherited right border. A cell built without a picture stores none and draws
' nothing, not even its border.
Imports System.Drawing.Drawing2D

Public Class CallPageImageCell
    Inherits CallPageCell

    Private _picture As Image
    Public Property Picture() As Image
        Get
            Return _picture
        End Get
        Set(value As Image)
            _picture = value
        End Set
    End Property

    Public Sub New()
        'Let's implement a default constructor for safety
    End Sub

    Public Sub New(ByVal paddingTop As Integer, ByVal paddingBottom As Integer, ByVal width As Integer, ByVal picture As Image, ByVal properties As CallSheetProperties)
        Me.LineColor = properties.LineColor

        Me.Width = width
        Me.PaddingTop = paddingTop
        Me.PaddingBottom = paddingBottom

        'Override the height so it will be the same as the width
        Me.Height = width

        Me.AddPicture(picture)
    End Sub

    Private Sub AddPicture(ByVal picture As Image)
        If picture IsNot Nothing Then
            ' The limits are Height − 6 and Width − 6. Height is checked first, and a
            ' height-scaled image is checked again for width. Example with Width 100 (limit 94): a
            ' 120×50 picture is only too wide and goes to ScaleImageToWidth with 94, while a 50×80
            ' one fits and goes to CopyImage.
            Dim PADDING As Integer = 6
            Dim scaled As Boolean
            If picture.Height > (Me.Height - PADDING) Then
                Me.Picture = ImageUtilities.ScaleImageToHeight(picture, Me.Height - PADDING)
                scaled = True
            End If

            If scaled Then
                If Me.Picture.Width > Me.Width - PADDING Then
                    Me.Picture = ImageUtilities.ScaleImageToWidth(Me.Picture, Me.Width - PADDING)
                End If
            Else
                If picture.Width > (Me.Width - PADDING) Then
                    Me.Picture = ImageUtilities.ScaleImageToWidth(picture, Me.Width - PADDING)
                    scaled = True
                End If
            End If

            If Not scaled Then
                ' Every path that stores a picture goes through an ImageUtilities call; the
                ' argument itself is never assigned to Picture.
                Me.Picture = ImageUtilities.CopyImage(picture)
            End If
        End If
    End Sub

    ''' <summary>Draws the cell image on the page.</summary>
    Public Overrides Sub Draw(myGraphics As System.Drawing.Graphics, ByVal zoom As Single, leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat)

        If Me.Picture Is Nothing Then
            Exit Sub
        End If

        Me.DrawBorder(myGraphics, zoom, leftOffset, topOffset)

        Dim currentLeft As Integer

        Dim cellBitmap As RectangleF
        Dim x As Integer
        Dim y As Integer
        Dim scaledWidth As Integer
        Dim scaledHeight As Integer

        Dim imageWidth As Integer
        Dim imageHeight As Integer
        Dim positionIconTopLeft As RectangleF

        Try
            imageWidth = Me.Picture.Width
        Catch ex As ArgumentException
            ' If reading the size throws ArgumentException, 32 is used so the layout can still be
            ' computed.
            imageWidth = 32
        End Try

        Try
            imageHeight = Me.Picture.Height
        Catch ex As ArgumentException
            imageHeight = 32
        End Try

        positionIconTopLeft = New RectangleF(0, 0, imageWidth, imageHeight)

        ' Centring uses unzoomed units and integer division: Width 100 and an image width of 94
        ' give currentLeft = Left + 3.
        currentLeft = Me.Left + ((Me.Width - imageWidth) \ 2)
        y = Me.Top + ((Me.Height - imageHeight) \ 2)

        x = CInt(currentLeft * zoom - leftOffset)
        y = CInt(y * zoom - topOffset)

        scaledWidth = CInt(imageWidth * zoom)
        scaledHeight = CInt(imageHeight * zoom)

        cellBitmap = New RectangleF(x, y, scaledWidth, scaledHeight)

        Try
            ' The source rectangle is the whole image at (0,0). Failures from DrawImage are
            ' swallowed so the rest of the page still draws.
            myGraphics.DrawImage(Me.Picture, cellBitmap, positionIconTopLeft, GraphicsUnit.Pixel)
        Catch ex As ArgumentNullException
            'Ignore
        Catch ex As Runtime.InteropServices.ExternalException
            'Ignore
        End Try

        Return
    End Sub

End Class
