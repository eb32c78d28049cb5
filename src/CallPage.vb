''' <summary>Represents a single CallPage within a CallSheet.</summary>
''' <remarks></remarks>
Public Class CallPage
    Implements IDisposable

#Region "Declarations"
    ' Declarations for general instance variables.
    Private _intIndex As Integer
    Private _width As Integer
    Private _height As Integer
    Private _top As Integer
    Private _left As Integer

#End Region

#Region "Properties"
    ''' <summary>Gets or sets the index number of the CallPage in the instance of the CallSheet.</summary>
    ''' <value></value>
    ''' <remarks>This value starts with the number 0.</remarks>
    Public Property Index() As Integer
        Get
            Return _intIndex
        End Get
        Set(ByVal value As Integer)
            _intIndex = value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal value As Integer)
            _width = value
        End Set
    End Property

    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal value As Integer)
            _height = value
        End Set
    End Property

    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal value As Integer)
            _top = value
        End Set
    End Property

    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal value As Integer)
            _left = value
        End Set
    End Property

    Public ReadOnly Property Columns() As CallPageColumnCollection
        Get
            Return _columns
        End Get
    End Property

    Public Property Header() As PageHeader
        Get
            Return _header
        End Get
        Set(ByVal Value As PageHeader)
            _header = Value
        End Set
    End Property

    Public Property Footer() As PageFooter
        Get
            Return _footer
        End Get
        Set(ByVal Value As PageFooter)
            _footer = Value
        End Set
    End Property
#End Region

#Region "Declarations for Page Layout"
    Private _columns As New CallPageColumnCollection
    Private _header As PageHeader
    Private _footer As PageFooter
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Initializes a new instance of the CallPage class.
    ''' </summary>
    ''' <param name="innerPageDimensions">The size and position of the page to use to generate the calls.</param>
    ''' <param name="pageCols">The number of columns on the page.</param>
    ''' <param name="headerProperties">The properties to use in formatting the header.</param>
    ''' <param name="footerProperties">The properties to use in formatting the footer.</param>
    ''' <param name="pageNumber">The page number to print.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal innerPageDimensions As PageDimensions, ByVal pageCols As Integer, ByVal headerProperties As PageHeaderProperties, ByVal footerProperties As PageFooterProperties, ByVal pageNumber As Integer, ByVal font As Font, ByVal foreColor As Color)
        ' Set Me.Width and Height.
        With innerPageDimensions
            ' The header sits at the top of this inner area and the footer starts at its bottom
            ' edge.
            Me.Width = .Width
            Me.Height = .Height
            Me.Left = .Left
            Me.Top = .Top
        End With

        ' Instantiate the Header.
        Me.Header = New PageHeader(innerPageDimensions.Left, innerPageDimensions.Top, innerPageDimensions.Width, headerProperties, pageNumber)
        Dim headerHeight As Integer = Me.Header.Height

        ' Instantiate the Footer.
        Dim footerTop As Integer = innerPageDimensions.Top + innerPageDimensions.Height
        Me.Footer = New PageFooter(innerPageDimensions.Left, footerTop, innerPageDimensions.Width, footerProperties, pageNumber)
        Dim footerHeight As Integer = Me.Footer.Height

        ' Set the positioning for the callPage columns.
        Dim columnTop As Integer = innerPageDimensions.Top + headerHeight
        Dim columnLeft As Integer = innerPageDimensions.Left
        Dim columnWidth As Integer = innerPageDimensions.Width
        ' The columns get the height that remains: an inner height of 1000 with a header of 80 and
        ' a footer of 40 leaves 880. The header and footer must be built first because their
        ' heights are read here.
        Dim columnHeight As Integer = innerPageDimensions.Height - headerHeight - footerHeight
        Me.BuildPage(pageCols, columnTop, columnLeft, columnHeight, columnWidth, font, foreColor)

    End Sub
#End Region

#Region "Methods"

    Private Sub BuildPage(ByVal numberOfColumns As Integer, ByVal top As Integer, ByVal left As Integer, ByVal height As Integer, ByVal width As Integer, ByVal font As Font, ByVal forecolor As Color)
        ' Set the left of each column.
        Dim columnLeft As Integer = left
        ' CInt rounds to the nearest integer, with ties going to the even value. So 1000 / 3 gives
        ' 333, and the columns cover 999 of the 1000. numberOfColumns must be at least 1: dividing
        ' by zero gives infinity and CInt throws OverflowException.
        Dim columnWidth As Integer = CInt(width / numberOfColumns)
        Dim columnNumber As Integer
        Dim cellTextLeft As Integer
        Dim cellTextWidth As Integer

        ' With more than one column, each text area is 12 narrower than its slot. The first is
        ' flush left, the last is shifted 12 so it ends flush right, and middle ones keep 6 on
        ' each side. Example: 750 across 3 columns gives text areas at 0–238, 256–494 and 512–750,
        ' leaving gaps of 18.
        For columnNumber = 0 To numberOfColumns - 1
            ' Calculate the cell widths.
            If numberOfColumns = 1 Then
                ' There is only one column. No need to adjust the cell widths.
                cellTextLeft = columnLeft
                cellTextWidth = columnWidth
            Else
                ' There is more than one column, adjust the width of the outer most cells.
                Select Case columnNumber
                    Case 0
                        ' Text cell is any remaining space.
                        cellTextLeft = columnLeft
                    Case numberOfColumns - 1
                        ' Text cell is any remaining space.
                        cellTextLeft = columnLeft + 12
                    Case Else
                        cellTextLeft = columnLeft + 6
                End Select
                'remove the left textmargin
                cellTextWidth = columnWidth - 12
            End If
            Dim tempcolumn As New CallPageColumn(columnNumber, cellTextWidth, cellTextLeft, top, height, font, forecolor)
            Me.Columns.Add(tempcolumn)

            ' Advances by the full slot width, not the text width.
            columnLeft += columnWidth
        Next

    End Sub

    Public Sub Draw(ByVal objGraphics As System.Drawing.Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal drawToPrinter As Boolean)
        Dim objStringFormat As StringFormat
        Dim objTextFormat As New StringFormat

        ' Clear the image.
        objGraphics.Clear(Color.White)

        ' --- Set the string format to finally use to print.
        If drawToPrinter Then
            ' Printer and screen use the same settings. Text may run past its rectangle (NoClip)
            ' and is anti-aliased.
            objStringFormat = StringFormat.GenericDefault
            objStringFormat.FormatFlags = StringFormatFlags.NoClip
            ' Added to fix pixelation bug, tracker id [2901818]
            objGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            objGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Else
            objStringFormat = StringFormat.GenericDefault
            objStringFormat.FormatFlags = StringFormatFlags.NoClip
            ' Added to fix pixelation bug, tracker id [2901818]
            objGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            objGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        End If

        ' Every cell receives this Near/Near format. Text cells clone it before applying their own
        ' alignment.
        objStringFormat.Alignment = StringAlignment.Near
        objStringFormat.LineAlignment = StringAlignment.Near

        ' Draw the page header.
        If Me.Header IsNot Nothing Then
            Me.Header.Draw(objGraphics, zoom, leftOffset, topOffset, objStringFormat)
        End If

        ' Draw each column
        For Each column As CallPageColumn In Me.Columns
            column.Draw(objGraphics, zoom, leftOffset, topOffset, objStringFormat)
        Next

        If Me.Footer IsNot Nothing Then
            ' Draw the Page Footer.
            Me.Footer.Draw(objGraphics, zoom, leftOffset, topOffset, objStringFormat)
        End If

        ' The banner is drawn last, over the page content. It appears only on printer output of an
        ' evaluation copy, and this method never draws it on screen.
        If (drawToPrinter AndAlso MyGlobalVariables.Evaluation) Then
            Me.DrawEvaluationBanner(objGraphics, leftOffset, topOffset, zoom)
        End If

        objTextFormat.Dispose()
    End Sub


    ''' <summary>
    ''' The banner spans the page width and leaves 200 page units clear at the top and bottom. For
    ''' example, Top 50 and Height 1100 at zoom 1 give a band from y 250 to 950. The text is drawn
    ''' three times: at the top, middle and bottom of that band.
    ''' </summary>
    Public Sub DrawEvaluationBanner(ByVal graphics As Graphics, ByVal offsetLeft As Integer, ByVal offsetTop As Integer, ByVal zoom As Single)
        If (graphics Is Nothing) Then
            Throw New ArgumentNullException("graphics")
        End If
        Dim format As StringFormat = Nothing
        Dim brush As SolidBrush = Nothing
        Dim bannerFont As Font = Nothing

        ' The brush, font and format are released in Finally even if drawing throws. Each starts
        ' as Nothing, so a failure partway through creation frees only what was made.
        Try
            format = New StringFormat(StringFormat.GenericTypographic)
            format.FormatFlags = StringFormatFlags.NoClip
            brush = New SolidBrush(Color.FromArgb(212, 178, 178))
            bannerFont = FontUtilities.GetFullStyleSansSerifFont(28)

            Dim rect As System.Drawing.Rectangle
            Dim x As Integer = CInt((Me.Left * zoom) - offsetLeft)
            Dim y As Integer = CInt(((Me.Top + 200) * zoom) - offsetTop)
            Dim bannerWidth As Integer = CInt(Me.Width * zoom)
            Dim bannerHeight As Integer = CInt((Me.Height - 400) * zoom)
            rect = New Rectangle(x, y, bannerWidth, bannerHeight)

            Dim s As String = "SCHOOLHOUSE BINGO" & vbCrLf & "by Example Learning Software"
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Near
            graphics.DrawString(s, bannerFont, brush, rect, format)
            format.LineAlignment = StringAlignment.Center
            graphics.DrawString(s, bannerFont, brush, rect, format)
            format.LineAlignment = StringAlignment.Far
            graphics.DrawString(s, bannerFont, brush, rect, format)
        Finally
            If (brush IsNot Nothing) Then
                brush.Dispose()
            End If
            If (bannerFont IsNot Nothing) Then
                bannerFont.Dispose()
            End If
            If (format IsNot Nothing) Then
                format.Dispose()
            End If
        End Try

    End Sub

#End Region

#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "

    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#End Region

End Class
