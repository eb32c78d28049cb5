' Defines the header settings for a bingo card, the drawn layout of a single card, and a
' collection that owns several cards. CardHeaderProperties holds the header's visibility, text,
' numbering mode, font and color. It adds them to a property grid and reads and writes them as XML
' under "CardHeader". CardTable takes those header settings together with the item and grid
' settings and computes the card's header, rows and columns once, in its constructor. Draw then
' paints the computed layout. CardTableCollection disposes every card it holds.
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports ZallaLor.SchoolhouseBingo3.PropertyEditors
Imports Keyoti.RapidSpell
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports VisualHint.SmartPropertyGrid
Imports System.Diagnostics.CodeAnalysis

Public Class CardHeaderProperties
    Implements IDisposable

    ''' <summary>
    ''' Sets whether the header is displayed
    ''' </summary>
    <Browsable(True), PropertyValueDisplayedAs("", "")> _
    Public Property Visible() As Boolean

    ''' <summary>
    ''' Sets the text for the header
    ''' </summary>
    <Browsable(True)> _
    Public Property Text() As String

    ''' <summary>
    ''' Sets whether the items in the bingo cards are numbered
    ''' </summary>
    <Browsable(True), PropertyValueDisplayedAs("None", "Sheet", "Continuous")> _
    Public Property Numbering() As NumberingEnumeration

    ''' <summary>
    ''' Backing field owned by this object: the setter and Dispose both dispose the font stored
    ''' here, so a font handed to HeaderFont must not be disposed or used elsewhere afterwards.
    ''' </summary>
    Private _headerFont As Font
    ''' <summary>
    ''' Sets the font to be used for the header
    ''' </summary>
    Public Property EditCardHeaderFont() As String

    ''' <summary>
    ''' Gets or sets the header font.
    ''' </summary>
    ''' <value>The font.</value>
    <Browsable(True)> _
    Public Property HeaderFont() As Font
        Get
            Return _headerFont
        End Get
        Set(ByVal value As Font)
            ' A font assigned here is disposed when replaced or with this object.
            If _headerFont IsNot Nothing AndAlso _headerFont IsNot value Then
                _headerFont.Dispose()
            End If
            _headerFont = value

            If _headerFont IsNot Nothing Then
                ' Keeps the text form shown in the grid in step with the font, as "name, size,
                ' style"; for example a 10 point bold Arial font gives "Arial, 10, Bold".
                Me.EditCardHeaderFont = _headerFont.Name & ", " & _headerFont.Size & ", " & _headerFont.Style.ToString()
            Else
                Me.EditCardHeaderFont = String.Empty
            End If
        End Set
    End Property

    ''' <summary>
    ''' The color to be used for the header
    ''' </summary>
    <Browsable(True), Editor(GetType(EditorColorPicker), GetType(Drawing.Design.UITypeEditor)), ForceEditor()> _
    Public Property HeaderColor() As Color

    ''' <summary>
    ''' Adds a "Card Header" root category to the grid and binds each entry to a property of this
    ''' instance by name. Entries tagged Refresh differ from Numbering, which is tagged Generate.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal parentCategory As PropertyEnumerator)
        If (propGrid Is Nothing) Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim chCat As PropertyEnumerator = Nothing
        Dim propEnum As PropertyEnumerator = Nothing

        chCat = propGrid.AppendRootCategory(1, "Card Header")
        chCat.Property.Tag = PropertyTagEnumeration.Category

        propEnum = propGrid.AppendProperty(chCat, 2, "Visible", Me, "Visible", "")
        ' The checkbox feel edits the value and the checkbox look draws it; both are needed for
        ' the value to show as a box rather than as text.
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        propEnum.Property.Value.Look = New PropertyCheckboxLook()
        propEnum.Property.Tag = PropertyTagEnumeration.Refresh
        propEnum.Property.Comment = "Determines whether a header is displayed on each card."

        propEnum = propGrid.AppendProperty(chCat, 1, "Text", Me, "Text", "")
        propEnum.Property.Tag = PropertyTagEnumeration.Refresh
        propEnum.Property.Comment = "Sets the text for the card header."

        propEnum = propGrid.AppendProperty(chCat, 3, "Numbering", Me, "Numbering", "")
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        propEnum.Property.Value.Look = New PropertyRadioButtonLook()
        ' Makes the radio group's row as many lines tall as there are displayed values, so each
        ' option (three from the attribute on Numbering) gets its own line.
        propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues().Length
        propEnum.Property.Tag = PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Specifies how the bingo cards are numbered."

        ' The "Font" entry binds to the EditCardHeaderFont string rather than to HeaderFont, so
        ' the grid shows and edits the text form behind an edit button.
        propEnum = propGrid.AppendProperty(chCat, 6, "Font", Me, "EditCardHeaderFont", "")
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("editbutton")
        propEnum.Property.Tag = PropertyTagEnumeration.Refresh
        propEnum.Property.Comment = "The font used to display the header text. Press the ellipsis button to display the font selection dialog. Maximum font size is 99 points."

        propEnum = propGrid.AppendProperty(chCat, 1, "Color", Me, "HeaderColor", "")
        propEnum.Property.Tag = PropertyTagEnumeration.Refresh
        propEnum.Property.Comment = "Specifies the color used to display the header text. Press the ellipsis button to display the color selection dialog."

    End Sub


    ''' <summary>
    ''' Initializes a new instance of the <see cref="CardHeaderProperties" /> class.
    ''' </summary>
    Public Sub New()
        Me.Visible = True
        Me.Text = String.Empty
        Me.Numbering = NumberingEnumeration.Sheet
        Me.EditCardHeaderFont = String.Empty
        Me.HeaderColor = Color.Black

        ' Assigned last because the HeaderFont setter overwrites EditCardHeaderFont; the empty
        ' string set above only lasts until this line.
        Me.HeaderFont = FontUtilities.GetFullStyleSansSerifFont(10)
    End Sub

    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As Xml.XmlTextWriter
        ' With a null writer nothing is written and Nothing is returned.
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "CardHeader")
        End If

        Return writer
    End Function

    Public Function ReadProperties(ByVal iterator As Xml.XPath.XPathNodeIterator) As Boolean
        ' The result is True whatever the XML contains.
        XmlUtilities.ReadProperties(iterator, Me, "CardHeader")

        Return True
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The font is released only on the first call and only when called through Dispose(), not
        ' from a finalizer.
        If Not Me.disposedValue Then
            If disposing AndAlso Me._headerFont IsNot Nothing Then
                ' dispose managed state (managed objects).
                Me._headerFont.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region


End Class

''' <summary>
''' One card laid out in page units. The constructor fixes the header, the grid rectangle, the rows
''' and the columns. Draw and DrawEvaluationBanner scale those units by a zoom factor and shift them
''' by a scroll offset.
''' </summary>
Public Class CardTable
    Implements IDisposable

    Public Property Index() As Integer
    Public Property Width() As Integer
    Public Property Height() As Integer
    Public Property Top() As Integer
    Public Property Left() As Integer
    Public Property GridTop() As Integer
    Public Property GridHeight() As Integer
    Public ReadOnly Property Cells() As New CardTableCellCollection()
    Public ReadOnly Property Rows() As New CardTableRowCollection()
    Public ReadOnly Property Columns() As New CardTableColumnCollection()
    Public Property BorderWidth() As Integer = 1
    Public Property BorderColor() As Color = Color.Black
    Public Property LinesWidth() As Integer = 1
    Public Property LinesColor() As Color = Color.Black
    Public Property BackgroundColor() As Color = Color.Black
    Public Property Header() As CardTableHeader

    Private m_columnHeaderBoxVisible As Boolean

    ''' <summary>
    ''' numberOfRows and numberOfColumns must be positive, because they divide the grid height and
    ''' the card width. gridProperties and headerProperties must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal index As Integer, ByVal numberOfColumns As Integer, ByVal numberOfRows As Integer, ByVal top As Integer, ByVal left As Integer, ByVal height As Integer, ByVal width As Integer, ByVal itemProperties As CardItemProperties, ByVal gridProperties As CardGridProperties, ByVal headerProperties As CardHeaderProperties, ByVal cardNumber As Integer, ByVal columnHeaderBoxVisible As Boolean)
        Me.Index = index
        Me.Top = top
        Me.Left = left
        Me.Height = height
        Me.Width = width

        Me.BorderWidth = gridProperties.CardBorder.LineWidth
        Me.BorderColor = gridProperties.CardBorder.Color
        Me.LinesWidth = gridProperties.CardLines.LineWidth
        Me.LinesColor = gridProperties.CardLines.Color
        Me.BackgroundColor = gridProperties.BackgroundColor

        Me.m_columnHeaderBoxVisible = columnHeaderBoxVisible

        Dim offset As Integer

        ' With no header, offset stays 0 and the grid fills the whole card height.
        If headerProperties.Visible Then
            Me.Header = New CardTableHeader(headerProperties, cardNumber, Me.Left, Me.Top, Me.Width)
            offset = Me.Header.Height + 2 'added 2 for the margin
        End If

        ' The grid starts below the header plus a 2-unit margin; for example Top 100 with a header
        ' 40 high gives GridTop 142, and Height 600 gives GridHeight 558.
        Me.GridTop = Me.Top + offset
        Me.GridHeight = Me.Height - offset

        Dim myRow As CardTableRow
        Dim myColumn As CardTableColumn

        Dim x, rowTop, rowHeight As Integer
        Dim y, columnLeft, columnWidth As Integer

        rowTop = Me.GridTop
        rowHeight = Me.GridHeight
        columnLeft = Me.Left
        ' CInt rounds, so the rows may not exactly fill the grid. For example GridHeight 558 over
        ' 5 rows gives 111.6, rounded to 112; five rows then take 560 units and overrun the grid
        ' by 2.
        rowHeight = CInt(rowHeight / numberOfRows)
        columnWidth = CInt(Me.Width / numberOfColumns)

        ' Rows hold only their top and height; the cells are built by each column below from the
        ' same rowHeight and row count, so the rows and the column cells line up.
        For x = 0 To numberOfRows - 1
            myRow = New CardTableRow(rowHeight, rowTop)
            Me.Rows.Add(myRow)
            rowTop = rowTop + rowHeight
        Next

        For y = 0 To numberOfColumns - 1
            myColumn = New CardTableColumn(y, columnWidth, columnLeft, Me.GridTop, numberOfRows, rowHeight, itemProperties)
            Me.Columns.Add(myColumn)
            columnLeft = columnLeft + columnWidth
        Next
    End Sub

    ''' <summary>
    ''' Paints in a fixed order: background and border, inner lines, header, then cells. The cells
    ''' come last so their contents sit on top of the grid.
    ''' </summary>
    Public Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat, ByVal drawToPrinter As Boolean, ByVal doNumbering As Boolean)
        Dim myBrush As New SolidBrush(Me.BackgroundColor)
        Dim myPen As Pen
        Dim lineWidth As Single = Me.BorderWidth * zoom
        myPen = New Pen(Me.BorderColor, lineWidth)

        Dim topStart, leftStart As Single
        Dim w, h As Integer
        ' Page units map to device units as value times zoom minus offset; for example Left 100 at
        ' zoom 0.5 with leftOffset 20 starts at 30.
        leftStart = (Me.Left * zoom) - leftOffset
        topStart = (Me.GridTop * zoom) - topOffset
        ' Assigning a Single product to an Integer rounds the scaled width and height.
        w = Me.Width * zoom
        h = Me.GridHeight * zoom

        ' Only the grid area is filled and outlined; the header above GridTop is left to the
        ' header's own Draw.
        myGraphics.FillRectangle(myBrush, leftStart, topStart, w, h)
        myGraphics.DrawRectangle(myPen, leftStart, topStart, w, h)
        myBrush.Dispose()
        myPen.Dispose()

        Dim x, y, offset As Integer
        Dim X1, Y1, X2, Y2 As Single

        lineWidth = Me.LinesWidth * zoom
        myPen = New Pen(Me.LinesColor, lineWidth)
        ' Starts at row 1 because row 0's top edge is the border already drawn.
        For x = 1 To Me.Rows.Count - 1
            X1 = (Me.Left * zoom) - leftOffset
            X2 = ((Me.Left + Me.Width) * zoom) - leftOffset
            Y1 = (Me.Rows(x).Top * zoom) - topOffset
            Y2 = (Me.Rows(x).Top * zoom) - topOffset
            myGraphics.DrawLine(myPen, X1, Y1, X2, Y2)
        Next

        ' With the column header box visible, the vertical lines start at row 1, leaving the first
        ' row as one band across all columns; this needs at least two rows.
        If Me.m_columnHeaderBoxVisible Then
            offset = 1
        Else
            offset = 0
        End If

        ' Starts at column 1 because column 0's left edge is the card border.
        For y = 1 To Me.Columns.Count - 1
            X1 = (Me.Columns(y).Left * zoom) - leftOffset
            X2 = (Me.Columns(y).Left * zoom) - leftOffset
            Y1 = (Me.Rows(offset).Top * zoom) - topOffset
            Y2 = ((Me.GridTop + Me.GridHeight) * zoom) - topOffset
            myGraphics.DrawLine(myPen, X1, Y1, X2, Y2)
        Next
        myPen.Dispose()

        If Me.Header IsNot Nothing Then
            Me.Header.Draw(myGraphics, zoom, leftOffset, topOffset, myStringFormat)
        End If

        For Each col As CardTableColumn In Me.Columns
            For Each cell As CardTableCell In col.Cells
                cell.Draw(myGraphics, zoom, leftOffset, topOffset, myStringFormat)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Writes the same two-line text three times, at the top, middle and bottom of a box inset 100
    ''' units from the card's top and bottom edges.
    ''' </summary>
    Public Sub DrawEvaluationBanner(ByVal graphics As Graphics, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal zoom As Single)
        If graphics Is Nothing Then
            Throw New ArgumentNullException("graphics")
        End If

        Dim evalBrush As SolidBrush = Nothing
        Dim evalFont As Font = Nothing
        Dim evalStringFormat As StringFormat = Nothing
        Try
            evalStringFormat = New StringFormat(StringFormat.GenericTypographic)
            evalStringFormat.FormatFlags = StringFormatFlags.NoClip
            evalBrush = New SolidBrush(Color.FromArgb(212, 178, 178))
            ' Integer division sets the size from the unscaled width; for example a width of 800
            ' gives 40.
            Dim fontsize As Single = Me.Width \ 20
            evalFont = FontUtilities.GetSafeFont("Arial", fontsize, FontStyle.Regular)
            ' Top + 100 and Height - 200 place the box's lower edge at Top + Height - 100, so the
            ' inset is equal at both ends.
            Dim rect As New Rectangle(CInt((Me.Left * zoom) - leftOffset), CInt(((Me.Top + 100) * zoom) - topOffset), CInt(Me.Width * zoom), CInt((Me.Height - 200) * zoom))
            Dim text As String = "SCHOOLHOUSE BINGO" + vbNewLine + "by Schoolhouse Technologies"
            evalStringFormat.Alignment = StringAlignment.Center
            evalStringFormat.LineAlignment = StringAlignment.Near
            graphics.DrawString(text, evalFont, evalBrush, rect, evalStringFormat)
            evalStringFormat.LineAlignment = StringAlignment.Center
            graphics.DrawString(text, evalFont, evalBrush, rect, evalStringFormat)
            evalStringFormat.LineAlignment = StringAlignment.Far
            graphics.DrawString(text, evalFont, evalBrush, rect, evalStringFormat)
        Finally
            If evalBrush IsNot Nothing Then evalBrush.Dispose()
            If evalFont IsNot Nothing Then evalFont.Dispose()
            If evalStringFormat IsNot Nothing Then evalStringFormat.Dispose()
        End Try
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Disposing a CardTable releases nothing; it only sets the flag.
        If Not Me.disposedValue Then
            If disposing Then
                ' dispose managed state (managed objects).
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class

''' <summary>
''' Owns its cards: disposing the collection disposes every card and then empties the list.
''' </summary>
Public Class CardTableCollection
    Inherits System.Collections.ObjectModel.Collection(Of CardTable)
    Implements IDisposable

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each table As CardTable In Me
                    ' Skips Nothing entries, which the base collection allows.
                    If table IsNot Nothing Then
                        table.Dispose()
                    End If
                Next
                ' Cleared after the loop, so that disposed cards cannot be reached through the
                ' collection.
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
