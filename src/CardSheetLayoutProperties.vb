' Holds the sheet-level settings: how many card sheets to produce, 1 to 1000 and 10 by default,
' and the per-sheet card layout kept in a nested CardLayoutProperties. It adds both to the
' property grid, the layout nested under this object's category, and saves them as a
' CardSheetLayout XML element with the layout inside it, reading them back in the same nesting.
Imports VisualHint.SmartPropertyGrid
Imports System.ComponentModel

Public Class CardSheetLayoutProperties
    Implements IDisposable

#Region "  Properties  "
    ''' <summary>
    ''' The validator limits grid input to 1 to 1000; the setter stores any value.
    ''' </summary>
    <PropertyValidator(GetType(PropertyValidatorMinMax), 1, 1000), Browsable(True)> _
    Public Property CardSheets() As Integer
        Get
            Return _cardSheets
        End Get
        Set(ByVal Value As Integer)
            _cardSheets = Value
        End Set
    End Property

    Public Property CardLayout() As CardLayoutProperties
        Get
            Return _cardLayout
        End Get
        Set(ByVal Value As CardLayoutProperties)
            _cardLayout = Value
        End Set
    End Property
#End Region

#Region "  Methods  "
    Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim category As PropertyEnumerator = Nothing
        Dim prop As PropertyEnumerator = Nothing
        category = propGrid.AppendRootCategory(1, "Card Sheets")
        category.Property.Tag = Enumerations.PropertyTagEnumeration.Category
        prop = propGrid.AppendProperty(category, 4, "Number of Card Sheets", Me, "CardSheets", "")
        prop.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
        prop.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        prop.Property.Comment = "Sets the number of card sheets. Use the up and down buttons or type a number to set the desired value. Range 1 to 1000. "
        ' The new category is passed down so the Layout subcategory is added under it, after the
        ' sheet count row.
        Me.CardLayout.GetProperties(propGrid, category)
    End Sub

    Public Sub New()
    End Sub

#End Region

#Region "  Private Member Variables  "
    Private _cardSheets As Integer = 10
    Private _cardLayout As New CardLayoutProperties
#End Region

#Region "  PropertyReaderWriter Implementation  "
    Public Function WriteProperties(ByVal writer As Xml.XmlTextWriter) As Xml.XmlTextWriter
        If writer Is Nothing = False Then
            writer.WriteStartElement("CardSheetLayout", "http://www.bingo-sheets.example")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            ' The layout is written before the end element, so its data nests inside
            ' CardSheetLayout.
            writer = Me.CardLayout.WriteProperties(writer)
            writer.WriteEndElement()
        End If

        Return writer
    End Function

    ''' <summary>
    ''' iterator must not be Nothing and its Current node must be the element that contains
    ''' CardSheetLayout; the layout is read through a separate iterator on that child, so the
    ''' caller's iterator is not moved. Always returns True.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As Xml.XPath.XPathNodeIterator) As Boolean
        Dim cardSheetLayoutIterator As Xml.XPath.XPathNodeIterator

        'Read properties of this object.
        XmlUtilities.ReadProperties(iterator, Me, "CardSheetLayout")

        'Read properties of aggregated objects (1 step deeper).
        cardSheetLayoutIterator = iterator.Current.SelectChildren("CardSheetLayout", "http://www.bingo-sheets.example")
        ' A fresh iterator from SelectChildren starts before its first match, so Current is the
        ' CardSheetLayout element only after this call.
        cardSheetLayoutIterator.MoveNext()
        Dim testIterator As Xml.XPath.XPathNodeIterator = cardSheetLayoutIterator.Clone

        Me.CardLayout.ReadProperties(testIterator)
        Return True
    End Function

#End Region

#Region "  Disposal / IDisposable Implementation  "
    ''' <summary>
    ''' Disposes the nested layout object it owns.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me._cardLayout IsNot Nothing Then
                    Me._cardLayout.Dispose()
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

    Private disposedValue As Boolean 'To detect redundant calls
#End Region

End Class
