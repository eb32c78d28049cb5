''' <summary>
''' One printed row of a call page, either the header row or a call item row. Its cells are laid out
''' left to right in the order they were added. The header and item constructors must produce the
''' same number of cells with the same widths so the header labels sit over their columns.
''' </summary>
Public Class CallPageRow
    Implements IDisposable

#Region "Declarations"

    Private _index As Integer
    Private _width As Integer
    Private _left As Integer
    Private _top As Integer
    Private _height As Integer

    Private _cells As New CallPageCellCollection
    Private _lineColor As Color = Color.Gray
    Private _lineWidth As Integer = 1

    Private _paddingTop As Integer
    Private _paddingBottom As Integer

#End Region

#Region "Properties"

    ''' <summary>Gets or sets the index of this row.</summary>
    ''' <remarks></remarks>
    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal value As Integer)
            _index = value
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


    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal value As Integer)
            _left = value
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

    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal value As Integer)
            _height = value
        End Set
    End Property

    Public ReadOnly Property Cells() As CallPageCellCollection
        Get
            Return _cells
        End Get
    End Property

    ''' <summary>Gets or sets the color of the Line of this CallPageRow.</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property LineColor() As Color
        Get
            Return _lineColor
        End Get
        Set(ByVal value As Color)
            _lineColor = value
        End Set
    End Property

    Public Property LineWidth() As Integer
        Get
            Return _lineWidth
        End Get
        Set(ByVal value As Integer)
            _lineWidth = value
        End Set
    End Property

    Public Property PaddingTop() As Integer
        Get
            Return _paddingTop
        End Get
        Set(ByVal value As Integer)
            _paddingTop = value
        End Set
    End Property

    Public Property PaddingBottom() As Integer
        Get
            Return _paddingBottom
        End Get
        Set(ByVal value As Integer)
            _paddingBottom = value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Header row constructor. Padding is fixed at 4 above and 2 below. It must be set before
    ''' AddHeaderCells because every cell copies the padding when it is created.
    ''' </summary>
    Public Sub New(ByVal width As Integer, ByVal maxIndexWidth As Integer, ByVal properties As CallSheetProperties)
        ' --- Defaults to Column Header Row.
        Me.Width = width
        Me.LineColor = properties.LineColor
        Me.PaddingTop = 4
        Me.PaddingBottom = 2
        Me.AddHeaderCells(width, maxIndexWidth, properties)

        ' --- Find the max height.
        Dim intHeight As Integer
        For Each cell As CallPageCell In Me.Cells
            If cell.Height > intHeight Then
                intHeight = cell.Height
            End If
        Next
        Me.Height = intHeight

        ' --- Each cell height already includes the padding, so nothing more is added here.

    End Sub

    ''' <summary>
    ''' Item row constructor. The row height is the tallest cell. Each cell height already includes
    ''' the padding passed to it, so nothing more is added here.
    ''' </summary>
    Public Sub New(ByVal callItem As CallItem, ByVal properties As CallSheetProperties, ByVal index As Integer, ByVal width As Integer, ByVal maxIndexWidth As Integer)
        Me.Index = index
        Me.Width = width
        Me.LineColor = properties.LineColor
        ' Padding must be set before AddCells, which hands it to every cell. An odd ItemPadding
        ' puts the extra unit at the bottom: 5 gives 2 on top and 3 below.
        Me.PaddingTop = properties.ItemPadding \ 2
        Me.PaddingBottom = properties.ItemPadding - Me.PaddingTop

        ' --- Create the cells.
        'Index, Clue, Column, Picture
        Me.AddCells(width, callItem, properties, maxIndexWidth)

        ' --- Find the max height.
        Dim intHeight As Integer
        For Each cell As CallPageCell In Me.Cells
            If cell.Height > intHeight Then
                intHeight = cell.Height
            End If
        Next
        Me.Height = intHeight
    End Sub

#End Region

#Region "Methods"

    ''' <summary>Creates the cells for each item on the call sheet.</summary>
    ''' <param name="width"></param>
    ''' <param name="callItem"></param>
    ''' <param name="properties"></param>
    ''' <param name="indexCellWidth"></param>
    ''' <remarks></remarks>
    Private Sub AddCells(ByVal width As Integer, ByVal callItem As CallItem, ByVal properties As CallSheetProperties, ByVal indexCellWidth As Integer)
        ' These widths must stay identical to AddHeaderCells. The check width, the index width and
        ' the optional column and picture widths are taken off first, and the rest is split
        ' between clue and answer.
        Dim intCheckCellWidth As Integer = 24
        Dim intAnswerCellWidth As Integer
        Dim intColumnCellWidth As Integer
        Dim intPictureCellWidth As Integer

        If properties.ShowColumns Then
            intColumnCellWidth = CInt(width * 0.15)
        End If

        If properties.ShowPictures Then
            intPictureCellWidth = 64
        End If

        ' Example: width 400, index 30, check 24, column CInt(400 * 0.15) = 60 and picture 64
        ' leave 222, split 111 and 111. An odd remainder goes to the clue cell. The width must
        ' exceed the sum of the fixed widths, or this goes negative.
        Dim intClueAnswerCellsWidth As Integer = width - indexCellWidth - intCheckCellWidth - intColumnCellWidth - intPictureCellWidth

        intAnswerCellWidth = intClueAnswerCellsWidth \ 2

        Dim intClueCellWidth As Integer = intClueAnswerCellsWidth - intAnswerCellWidth

        ' --- Create the check cell.
        Dim checkCell As CallPageCheckCell = New CallPageCheckCell(Me.PaddingTop, Me.PaddingBottom, intCheckCellWidth, properties)
        Me.Cells.Add(checkCell)

        ' --- Create the index cell.
        Dim indexCell As New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, indexCellWidth, CStr(callItem.Index + 1), properties)
        indexCell.Alignment = StringAlignment.Far
        Me.Cells.Add(indexCell)

        ' --- Create the next cells.
        Dim cell As CallPageTextCell
        Dim imagecell As CallPageImageCell
        ' Every mode adds exactly two text cells, matching the header's CALL and CARD cells. In
        ' the Clues modes the answer goes in the first cell and the clue in the second. A value
        ' outside these five cases adds no text cells, so the column and picture cells move left.
        Select Case properties.VisibleElements

            Case Enumerations.VisibleElementEnumeration.Answers
                ' --- Clues.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intClueCellWidth, callItem.Clue, properties)
                Me.Cells.Add(cell)
                ' --- Answer.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intAnswerCellWidth, callItem.Answer, properties)
                Me.Cells.Add(cell)

            Case Enumerations.VisibleElementEnumeration.PicturesWithAnswers
                ' --- Clues.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intClueCellWidth, callItem.Clue, properties)
                Me.Cells.Add(cell)
                ' --- Answer.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intAnswerCellWidth, callItem.Answer, properties)
                Me.Cells.Add(cell)

            Case Enumerations.VisibleElementEnumeration.Clues
                ' --- Answer.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intClueCellWidth, callItem.Answer, properties)
                Me.Cells.Add(cell)
                ' --- Clues.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intAnswerCellWidth, callItem.Clue, properties)
                Me.Cells.Add(cell)

            Case Enumerations.VisibleElementEnumeration.PicturesWithClues
                ' --- Answer.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intClueCellWidth, callItem.Answer, properties)
                Me.Cells.Add(cell)
                ' --- Clues.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intAnswerCellWidth, callItem.Clue, properties)
                Me.Cells.Add(cell)

            Case Enumerations.VisibleElementEnumeration.Pictures
                ' --- Clues.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intClueCellWidth, callItem.Clue, properties)
                Me.Cells.Add(cell)
                ' --- Answer.
                cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intAnswerCellWidth, callItem.Answer, properties)
                Me.Cells.Add(cell)

        End Select

        ' --- Only add the column cell if showing columns.
        If properties.ShowColumns Then
            ' Added after the text cells, in the same place as the COL header cell.
            cell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intColumnCellWidth, CStr(callItem.Column), properties)
            Me.Cells.Add(cell)
        End If

        ' --- Only add the picture cell if showing pictures.
        If properties.ShowPictures Then
            imagecell = New CallPageImageCell(Me.PaddingTop, Me.PaddingBottom, intPictureCellWidth, callItem.Picture, properties)
            Me.Cells.Add(imagecell)
        End If

    End Sub

    ''' <summary>Creates the header cells.</summary>
    ''' <param name="width"></param>
    ''' <param name="properties"></param>
    ''' <remarks></remarks>
    Private Sub AddHeaderCells(ByVal width As Integer, ByVal indexCellWidth As Integer, ByVal properties As CallSheetProperties)
        Dim intCheckCellWidth As Integer = 24
        Dim intAnswerCellWidth As Integer
        Dim intColumnCellWidth As Integer
        Dim intPictureCellWidth As Integer

        If properties.ShowColumns Then
            intColumnCellWidth = CInt(width * 0.15)
        End If

        If properties.ShowPictures Then
            intPictureCellWidth = 64
        End If

        Dim intClueAnswerCellsWidth As Integer = width - indexCellWidth - intCheckCellWidth - intColumnCellWidth - intPictureCellWidth

        intAnswerCellWidth = intClueAnswerCellsWidth \ 2

        Dim intClueCellWidth As Integer = intClueAnswerCellsWidth - intAnswerCellWidth

        ' --- Create the check cell.
        Dim celltext As CallPageTextCell = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intCheckCellWidth, String.Empty, properties)
        Me.Cells.Add(celltext)

        ' --- Create the index cell.
        celltext = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, indexCellWidth, String.Empty, properties)
        Me.Cells.Add(celltext)

        ' --- Create the clue column header cell.
        celltext = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intClueCellWidth, "CALL", properties)
        Me.Cells.Add(celltext)

        ' --- Create the answer column header cell.
        celltext = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intAnswerCellWidth, "CARD", properties)
        Me.Cells.Add(celltext)

        ' --- Only add the column cell if showing columns.
        If properties.ShowColumns Then
            celltext = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intColumnCellWidth, "COL", properties)
            Me.Cells.Add(celltext)
        End If

        ' --- Only add the picture cell if showing pictures.
        If properties.ShowPictures Then
            celltext = New CallPageTextCell(Me.PaddingTop, Me.PaddingBottom, intPictureCellWidth, "PIC", properties)
            Me.Cells.Add(celltext)
        End If

    End Sub

    ''' <summary>Positions the CallPageRow on the CallPageColumn, generating the rectangle location for each CallPageCell.</summary>
    ''' <param name="left"></param>
    ''' <param name="top"></param>
    ''' <param name="height"></param>
    ''' <remarks></remarks>
    Public Sub Position(ByVal left As Integer, ByVal top As Integer, ByVal height As Integer)
        ' Sets the cells edge to edge from the given left, each starting where the previous one
        ' ended. Every cell gets the row's height so their borders share a top and bottom. The
        ' height passed in replaces the one measured in the constructor.
        Me.Left = left
        Me.Top = top
        ' --- Default to the minimum height.
        Me.Height = height
        ' --- Set the CheckCellLeft.
        With Me
            Dim cellLeft As Integer = left
            ' --- Position each cell.
            For Each cell As CallPageCell In Me.Cells
                cell.Left = cellLeft
                cell.Top = Me.Top
                cell.Height = Me.Height
                cellLeft += cell.Width
            Next
        End With
    End Sub

    ''' <summary>Draws the CallPageRow.</summary>
    ''' <param name="myGraphics">Graphics to draw to.</param>
    ''' <param name="zoom">Amount to zoom.</param>
    ''' <param name="leftOffset">Amount of offset from the left of the page.</param>
    ''' <param name="topOffset">Amount of offset from the top of the page.</param>
    ''' <param name="objStringFormat">The StringFormat used to show the text in the cell.</param>
    ''' <remarks></remarks>
    Public Sub Draw(ByVal myGraphics As System.Drawing.Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As System.Drawing.StringFormat)
        ' --- Draw all of the cells on the sheet.
        For Each cell As CallPageCell In Me.Cells
            ' --- Let each cell draw themselves.
            cell.Draw(myGraphics, zoom, leftOffset, topOffset, objStringFormat)
        Next

        ' Drawn after the cells, so the row lines sit on top of the cell lines.
        Me.DrawBorder(myGraphics, zoom, leftOffset, topOffset)
    End Sub


    ''' <summary>
    ''' Draws only the left, top and bottom edges. Coordinates are page units times zoom minus the
    ''' offset: Left 100, zoom 1.5 and leftOffset 20 give x = 130. The pen width also scales, so
    ''' LineWidth 1 at zoom 2 draws 2 units wide.
    ''' </summary>
    Public Sub DrawBorder(ByVal myGraphics As System.Drawing.Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer)
        ' --- Set Border Line width.
        ' --- Default Width = 1 pixel (printer)
        Dim penWidth As Single = Me.LineWidth * zoom
        Dim linePen As New Pen(Me.LineColor, penWidth)

        ' --- Draw Left Side
        Dim x1 As Single = (Me.Left * zoom) - leftOffset
        Dim x2 As Single = (Me.Left * zoom) - leftOffset
        Dim y1 As Single = (Me.Top * zoom) - topOffset
        Dim y2 As Single = ((Me.Top + Me.Height) * zoom) - topOffset
        myGraphics.DrawLine(linePen, x1, y1, x2, y2)

        ' --- Draw Top
        x1 = (Me.Left * zoom) - leftOffset
        x2 = ((Me.Left + Me.Width) * zoom) - leftOffset
        y1 = (Me.Top * zoom) - topOffset
        y2 = (Me.Top * zoom) - topOffset
        myGraphics.DrawLine(linePen, x1, y1, x2, y2)

        ' --- Draw Bottom
        x1 = (Me.Left * zoom) - leftOffset
        x2 = ((Me.Left + Me.Width) * zoom) - leftOffset
        y1 = ((Me.Top + Me.Height) * zoom) - topOffset
        y2 = ((Me.Top + Me.Height) * zoom) - topOffset
        myGraphics.DrawLine(linePen, x1, y1, x2, y2)
        linePen.Dispose()

    End Sub

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The row holds nothing that needs freeing, and its cells are not disposed here.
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
