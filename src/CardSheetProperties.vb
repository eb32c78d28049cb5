' Gathers every card-sheet setting section into one object that is the root for showing, saving
' and loading them. GetProperties asks seven of the sections to add their rows to the property
' grid in a fixed order. WriteProperties opens a CardSheetOptions element, writes this object's
' own properties, then has each section write inside it; ReadProperties reads its own properties
' and hands every section one shared iterator positioned on that element. Every section object is
' created when this object is built, so none is Nothing unless a setter replaces it.
Option Explicit On
Option Strict On

Imports VisualHint.SmartPropertyGrid
Imports System.ComponentModel
Imports System.Xml.XPath
Imports System.Xml

Public Class CardSheetProperties
    Implements IDisposable

#Region "  Public Member Properties  "
    ''' <summary>
    ''' Defaults to 70 and gets no grid row from GetProperties.
    ''' </summary>
    Public Property Zoom() As Integer
        Get
            Return _zoom
        End Get
        Set(ByVal Value As Integer)
            _zoom = Value
        End Set
    End Property

    Public Property PageSettings() As MyPageSettings
        Get
            Return _pageSettings
        End Get
        Set(ByVal Value As MyPageSettings)
            _pageSettings = Value
        End Set
    End Property

    Public Property HeaderProperties() As PageHeaderProperties
        Get
            Return _headerProperties
        End Get
        Set(ByVal Value As PageHeaderProperties)
            _headerProperties = Value
        End Set
    End Property

    Public Property FooterProperties() As PageFooterProperties
        Get
            Return _footerProperties
        End Get
        Set(ByVal Value As PageFooterProperties)
            _footerProperties = Value
        End Set
    End Property

    Public Property CardSheetLayout() As CardSheetLayoutProperties
        Get
            Return _cardSheetLayout
        End Get
        Set(ByVal Value As CardSheetLayoutProperties)
            _cardSheetLayout = Value
        End Set
    End Property

    Public Property CardSize() As CardSizeProperties
        Get
            Return _cardSize
        End Get
        Set(ByVal Value As CardSizeProperties)
            _cardSize = Value
        End Set
    End Property

    Public Property CardItems() As CardItemProperties
        Get
            Return _cardItems
        End Get
        Set(ByVal Value As CardItemProperties)
            _cardItems = Value
        End Set
    End Property

    Public Property FreeCell() As FreeCellProperties
        Get
            Return _freeCell
        End Get
        Set(ByVal Value As FreeCellProperties)
            _freeCell = Value
        End Set
    End Property

    Public Property ColumnHeaders() As CardColumnHeaderProperties
        Get
            Return _columnHeaders
        End Get
        Set(ByVal Value As CardColumnHeaderProperties)
            _columnHeaders = Value
        End Set
    End Property

    Public Property CardHeader() As CardHeaderProperties
        Get
            Return _cardHeader
        End Get
        Set(ByVal Value As CardHeaderProperties)
            _cardHeader = Value
        End Set
    End Property

    Public Property CardGrid() As CardGridProperties
        Get
            Return _cardGrid
        End Get
        Set(ByVal Value As CardGridProperties)
            _cardGrid = Value
        End Set
    End Property
#End Region

#Region "  Methods  "
    ''' <summary>
    ''' category stays Nothing, so every section receives Nothing as parentCategory; CardItems and
    ''' CardSheetLayout start their own root categories anyway, and the call order sets the order of
    ''' the categories in the grid. HeaderProperties, FooterProperties and PageSettings add no rows
    ''' here.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As PropertyGrid)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim category As PropertyEnumerator = Nothing
        CardSheetLayout.GetProperties(propGrid, category)
        CardSize.GetProperties(propGrid, category)
        CardItems.GetProperties(propGrid, category)
        FreeCell.GetProperties(propGrid, category)
        ColumnHeaders.GetProperties(propGrid, category)
        CardGrid.GetProperties(propGrid, category)
        CardHeader.GetProperties(propGrid, category)
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sections are written in the order below inside CardSheetOptions; page header and footer are
    ''' given explicit element names, which ReadProperties repeats. A Nothing writer is returned as
    ''' is.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As Xml.XmlTextWriter) As Xml.XmlTextWriter
        If writer Is Nothing = False Then
            writer.WriteStartElement("CardSheetOptions", "http://www.bingo-sheets.example")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Me.CardSheetLayout.WriteProperties(writer)
            writer = Me.CardItems.WriteProperties(writer)
            writer = Me.FreeCell.WriteProperties(writer)
            writer = Me.CardSize.WriteProperties(writer)
            writer = Me.ColumnHeaders.WriteProperties(writer)
            writer = Me.CardHeader.WriteProperties(writer)
            writer = Me.CardGrid.WriteProperties(writer)
            writer = Me.HeaderProperties.WriteProperties(writer, "HeaderProperties")
            writer = Me.FooterProperties.WriteProperties(writer, "FooterProperties")
            writer = PageSettings.WriteProperties(writer)
            writer.WriteEndElement()
        End If

        Return writer
    End Function

    ''' <summary>
    ''' iterator must not be Nothing, and its Current node must contain the CardSheetOptions
    ''' element. Sections are read in a different order from the one they are written in, so each
    ''' one has to find its own data by name rather than by position.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As XPath.XPathNodeIterator) As Boolean
        Dim cardSheetOptionsIterator As XPath.XPathNodeIterator
        XmlUtilities.ReadProperties(iterator, Me, "CardSheetOptions")

        'Read properties of aggregated objects (1 step deeper).
        cardSheetOptionsIterator = iterator.Current.SelectChildren("CardSheetOptions", "http://www.bingo-sheets.example")
        ' A fresh iterator from SelectChildren starts before its first match; MoveNext puts
        ' Current on the CardSheetOptions element.
        cardSheetOptionsIterator.MoveNext()
        Dim testIterator As XPath.XPathNodeIterator = cardSheetOptionsIterator.Clone

        ' The same cloned iterator goes to every reader, so a reader that moved it would change
        ' what the later ones see; CardSheetLayoutProperties reads its child through a separate
        ' iterator and leaves this one in place.
        Me.CardSheetLayout.ReadProperties(testIterator)
        Me.CardItems.ReadProperties(testIterator)
        Me.FreeCell.ReadProperties(testIterator)
        Me.CardSize.ReadProperties(testIterator)
        Me.ColumnHeaders.ReadProperties(testIterator)
        Me.CardGrid.ReadProperties(testIterator)
        Me.CardHeader.ReadProperties(testIterator)
        ' The names passed here match those passed to WriteProperties, so each section reads back
        ' its own element.
        Me.HeaderProperties.ReadProperties(testIterator, "HeaderProperties")
        Me.FooterProperties.ReadProperties(testIterator, "FooterProperties")
        Me.PageSettings.ReadProperties(testIterator)
        Return True
    End Function

#End Region

#Region "  Private Member Variables  "
    ''' <summary>
    ''' Each section is created here, before the constructor body runs, so the methods above can
    ''' call into them without Nothing checks.
    ''' </summary>
    Private _zoom As Integer = 70
    Private _pageSettings As New MyPageSettings
    Private _headerProperties As New PageHeaderProperties
    Private _footerProperties As New PageFooterProperties
    Private _cardSheetLayout As New CardSheetLayoutProperties
    Private _cardSize As New CardSizeProperties
    Private _cardItems As New CardItemProperties
    Private _freeCell As New FreeCellProperties
    Private _columnHeaders As New CardColumnHeaderProperties
    Private _cardHeader As New CardHeaderProperties
    Private _cardGrid As New CardGridProperties
#End Region

#Region "  Disposal / IDisposable Implementation  "
    ''' <summary>
    ''' Disposes the layout, item, free-cell, size, column-header, grid, card-header, page-header
    ''' and page-footer sections, skipping any that are Nothing; the flag makes later calls do
    ''' nothing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me._cardSheetLayout IsNot Nothing Then
                    Me._cardSheetLayout.Dispose()
                End If

                If Me._cardItems IsNot Nothing Then
                    Me._cardItems.Dispose()
                End If

                If Me._freeCell IsNot Nothing Then
                    Me._freeCell.Dispose()
                End If

                If Me._cardSize IsNot Nothing Then
                    Me._cardSize.Dispose()
                End If

                If Me._columnHeaders IsNot Nothing Then
                    Me._columnHeaders.Dispose()
                End If

                If Me._cardGrid IsNot Nothing Then
                    Me._cardGrid.Dispose()
                End If

                If Me._cardHeader IsNot Nothing Then
                    Me._cardHeader.Dispose()
                End If

                If Me._headerProperties IsNot Nothing Then
                    Me._headerProperties.Dispose()
                End If

                If Me._footerProperties IsNot Nothing Then
                    Me._footerProperties.Dispose()
                End If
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
