' Lays out and draws one printed sheet of bingo cards. The constructor places a page header at the
' top and a footer at the bottom of the inner page area, splits the body between them into
' CardPageColumn objects whose cells each receive one CardTable, and advances a card counter
' shared with the caller by reference. Draw paints header, cards, footer and, when printing in
' evaluation mode, a banner, in that order, scaling page coordinates by zoom and shifting them by
' the offsets. CardPageCollection holds the pages and sets each page's Index from its position.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Public Class CardPage
    Implements IDisposable

#Region "  Private Member Variables  "
    ''' <summary>
    ''' Body area between header and footer in unscaled page units; set by the constructor and read
    ''' by DrawEvaluationBanner.
    ''' </summary>
    Private m_left As Integer
    Private m_top As Integer
    Private m_width As Integer
    Private m_height As Integer
#End Region

#Region "  Public Member Properties  "
    ''' <summary>
    ''' Position in a CardPageCollection, assigned by that collection's Add.
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return _intIndex
        End Get
        Set(ByVal Value As Integer)
            _intIndex = Value
        End Set
    End Property

    Public ReadOnly Property CardTables() As CardTableCollection
        Get
            Return _cardTables
        End Get
    End Property

    Public ReadOnly Property Columns() As PageColumnCollection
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

#Region "  Private Member Variables  "
    Private _intIndex As Integer
    Private _cardTables As New CardTableCollection
    Private _columns As New PageColumnCollection
    Private _header As PageHeader
    Private _footer As PageFooter
#End Region

#Region "  Constructors  "
    ''' <summary>
    ''' cardNumbering is ByRef so successive pages continue one running count unless the card header
    ''' asks for sheet numbering, which restarts it on each page. Header and footer are built first
    ''' because their heights decide the body area.
    ''' </summary>
    Public Sub New( _
                ByVal innerPageDimensions As PageDimensions, _
                ByVal pageRows As Integer, _
                ByVal pageCols As Integer, _
                ByVal cardColumns As Integer, _
                ByVal cardRows As Integer, _
                ByVal itemProperties As CardItemProperties, _
                ByVal gridProperties As CardGridProperties, _
                ByVal headerProperties As PageHeaderProperties, _
                ByVal footerProperties As PageFooterProperties, _
                ByVal pageNumber As Integer, _
                ByVal cardHeader As CardHeaderProperties, _
                ByRef cardNumbering As Integer, _
                ByVal columnHeaderBoxVisible As Boolean)
        Dim intColTop As Integer

        ' Add the page header. 
        Me.Header = New PageHeader(innerPageDimensions.Left, innerPageDimensions.Top, innerPageDimensions.Width, headerProperties, pageNumber)
        Dim headerHeight As Integer = Me.Header.Height

        ' Add the page footer. 
        intColTop = innerPageDimensions.Top + innerPageDimensions.Height
        ' The footer's top is the bottom edge of the inner area, its Top plus Height.
        Me.Footer = New PageFooter(innerPageDimensions.Left, intColTop, innerPageDimensions.Width, footerProperties, pageNumber)
        Dim footerHeight As Integer = Me.Footer.Height

        ' Example: inner Top 100 and Height 1000, with an 80-unit header and a 50-unit footer,
        ' give a body that starts at 180 and is 870 high.
        m_top = innerPageDimensions.Top + headerHeight
        m_left = innerPageDimensions.Left
        m_width = innerPageDimensions.Width
        m_height = innerPageDimensions.Height - headerHeight - footerHeight
        ' Gap in page units between neighbouring cards, across and down.
        Dim space As Integer = 25

        ' Create the page layout framework and build the card tables. 
        BuildPage(pageCols, pageRows, m_top, m_left, m_height, m_width, space)
        BuildCardTables(cardColumns, cardRows, itemProperties, gridProperties, cardHeader, cardNumbering, columnHeaderBoxVisible)
    End Sub

    ''' <summary>
    ''' Adds padding to the span before dividing, so that once BuildCardTables trims padding from
    ''' each cell the gaps fall only between cards. Example: width 775 with 2 columns gives (775 +
    ''' 25) / 2 = 400 per column; cards 375 wide sit at left and left + 400, the second ending
    ''' exactly at left + 775. CInt rounds halves to the nearest even number, so uneven spans can
    ''' drift by a unit.
    ''' </summary>
    Private Sub BuildPage(ByVal numberOfColumns As Integer, ByVal numberOfRows As Integer, ByVal top As Integer, ByVal left As Integer, ByVal height As Integer, ByVal width As Integer, ByVal padding As Integer)
        Dim objColumn As CardPageColumn
        Dim intColLeft As Integer = left
        Dim intRowTop As Integer = top
        Dim intColWidth, intRowHeight As Integer
        intColWidth = CInt((width + padding) / numberOfColumns)
        intRowHeight = CInt((height + padding) / numberOfRows)

        ' Create the columns. 
        For index As Integer = 0 To numberOfColumns - 1
            ' Each column creates its own cells for the given row count and height; columns step
            ' right by one column width.
            objColumn = New CardPageColumn(index, intColWidth, intColLeft, top, numberOfRows, intRowHeight)
            Me.Columns.Add(objColumn)
            intColLeft += intColWidth
        Next index
    End Sub

    ''' <summary>
    ''' Creates one CardTable per cell, numbered column by column: with 2 columns of 3 rows, the
    ''' left column holds cards 1 to 3 from top to bottom and the right column 4 to 6.
    ''' </summary>
    Private Sub BuildCardTables(ByVal cardColumns As Integer, ByVal cardRows As Integer, ByVal itemProperties As CardItemProperties, ByVal gridProperties As CardGridProperties, ByVal headerProperties As CardHeaderProperties, ByRef cardNumbering As Integer, ByVal columnHeaderBoxVisible As Boolean)
        Dim objTable As CardTable
        Dim numberOfCardColumns As Integer = cardColumns
        Dim numberOfCardRows As Integer

        ' A visible column header box takes an extra table row above the card rows, so 5 card rows
        ' become 6.
        If columnHeaderBoxVisible = True Then
            numberOfCardRows = cardRows + 1
        Else
            numberOfCardRows = cardRows
        End If

        Dim padding As Integer = 25

        ' Sheet numbering resets the shared counter so this page starts again at 1; otherwise it
        ' continues from the previous page's last number.
        If headerProperties.Numbering = Enumerations.NumberingEnumeration.Sheet Then
            ' Sheet numbering 
            cardNumbering = 0
        End If

        For Each objColumn As CardPageColumn In Me.Columns
            For Each objCell As CardPageCell In objColumn.Cells
                ' The counter rises before the table is built, so each card gets the previous
                ' value plus one.
                cardNumbering += 1
                ' Cell size minus padding leaves the gap to the next cell on the right and below.
                objTable = New CardTable(0, numberOfCardColumns, numberOfCardRows, objCell.Top, objCell.Left, objCell.Height - padding, objCell.Width - padding, itemProperties, gridProperties, headerProperties, cardNumbering, columnHeaderBoxVisible)
                Me.CardTables.Add(objTable)
            Next objCell
        Next objColumn
    End Sub
#End Region

#Region "  Rendering Methods  "
    ''' <summary>
    ''' Clears to white, then draws header, cards and footer so later parts paint over earlier ones;
    ''' the banner comes last so it lies over the cards on printed output.
    ''' </summary>
    Public Sub Draw(ByVal objGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal drawToPrinter As Boolean)
        Dim stringFormat As StringFormat
        Dim hasCards As Boolean
        objGraphics.Clear(Color.White)

        If drawToPrinter Then
            stringFormat = stringFormat.GenericDefault
            stringFormat.FormatFlags = StringFormatFlags.NoClip
            objGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            objGraphics.SmoothingMode = SmoothingMode.HighQuality
        Else
            stringFormat = stringFormat.GenericDefault
            stringFormat.FormatFlags = StringFormatFlags.NoClip
            objGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            objGraphics.SmoothingMode = SmoothingMode.HighQuality
        End If

        ' Near alignment on both axes is handed to the header, every table and the footer.
        stringFormat.Alignment = StringAlignment.Near
        stringFormat.LineAlignment = StringAlignment.Near

        If Me.Header IsNot Nothing Then
            Me.Header.Draw(objGraphics, zoom, leftOffset, topOffset, stringFormat)
        End If

        ' Draw cards.
        If Me.CardTables.Count > 0 Then
            hasCards = True
        End If
        For Each objTable As CardTable In Me.CardTables
            objTable.Draw(objGraphics, zoom, leftOffset, topOffset, stringFormat, drawToPrinter, hasCards)
        Next objTable

        If Me.Footer IsNot Nothing Then
            Me.Footer.Draw(objGraphics, zoom, leftOffset, topOffset, stringFormat)
        End If

        ' Draw evaluation banner on top of page if not licensed and printing.
        If drawToPrinter = True Then
            ' The banner is drawn only for printer output while MyGlobalVariables.Evaluation is
            ' True; screen output never shows it.
            If MyGlobalVariables.Evaluation = True Then
                DrawEvaluationBanner(objGraphics, leftOffset, topOffset, zoom)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the same two-line text three times in one rectangle, at its top, middle and bottom, by
    ''' changing only the vertical alignment. The rectangle is the body area inset 100 page units
    ''' from top and bottom, scaled by zoom and shifted by the offsets. Example: m_top 180, m_height
    ''' 870, zoom 0.5 and offsetTop 0 give a top of 140 and a height of 335.
    ''' </summary>
    Public Sub DrawEvaluationBanner( _
    ByVal graphics As Graphics, _
    ByVal offsetLeft As Integer, _
    ByVal offsetTop As Integer, _
    ByVal zoom As Single)


        If (graphics Is Nothing) Then
            Throw New ArgumentNullException("graphics")
        End If

        'The text to render.
        Dim text As String = Nothing
        Dim stringFormat As StringFormat = Nothing
        Dim brush As SolidBrush = Nothing
        Dim font As Font = Nothing

        ' The Finally block disposes the brush, font and format even if creating or drawing
        ' throws; each is checked for Nothing because creation may have stopped part way.
        Try
            stringFormat = New StringFormat(StringFormat.GenericTypographic)
            stringFormat.FormatFlags = StringFormatFlags.NoClip
            brush = New SolidBrush(Color.FromArgb(220, 156, 156))
            font = FontUtilities.GetFontWithSafeStyle("Arial", 30, FontStyle.Bold)

            'The text will be drawn in a rectangle that is 
            'defined here.  It's sized just inside the 
            'drawable page area.
            Dim left As Integer = CInt(m_left * zoom - offsetLeft)
            Dim top As Integer = CInt((m_top + 100) * zoom - offsetTop)
            Dim width As Integer = CInt(m_width * zoom)
            Dim height As Integer = CInt((m_height - 200) * zoom)

            Dim rectangle As New Rectangle(left, top, width, height)

            'The string to print.
            text = "SCHOOLHOUSE BINGO" & vbCrLf & "by Northwind Learning"

            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Near
            graphics.DrawString(text, font, brush, rectangle, stringFormat)

            'Align the text in the center of the drawable 
            'space.
            stringFormat.LineAlignment = StringAlignment.Center
            graphics.DrawString(text, font, brush, rectangle, stringFormat)

            'Align the text to the bottom of the drawable 
            'space.
            stringFormat.LineAlignment = StringAlignment.Far
            graphics.DrawString(text, font, brush, rectangle, stringFormat)
        Finally
            If (brush IsNot Nothing) Then
                brush.Dispose()
            End If

            If (font IsNot Nothing) Then
                font.Dispose()
            End If

            If (stringFormat IsNot Nothing) Then
                stringFormat.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "  Disposal / IDisposable implementation "
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private disposedValue As Boolean ' To detect redundant calls
#End Region

End Class

Public Class CardPageCollection
    Inherits Collection(Of CardPage)
    Implements IDisposable

#Region "  Add  "
    ''' <summary>
    ''' Index is set from Count after the base Add, so it matches the page's position; pages added
    ''' through other Collection members do not get their Index set.
    ''' </summary>
    Public Overloads Sub Add(ByVal item As CardPage)
        If item Is Nothing Then
            Throw New ArgumentNullException("item")
        End If

        MyBase.Add(item)
        item.Index = Me.Count - 1
    End Sub
#End Region

#Region "  Disposal / IDisposable Implementation  "
    ''' <summary>
    ''' Disposes every page that is not Nothing, then empties the list; the flag stops a second call
    ''' from repeating it.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each item As CardPage In Me
                    If item IsNot Nothing Then
                        item.Dispose()
                    End If
                Next item
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private disposedValue As Boolean = False        ' To detect redundant calls
#End Region

End Class
