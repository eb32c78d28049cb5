' Holds the number of card columns and rows placed on each printed sheet, each limited to 1
' through 5 by grid validators, with defaults of one column and three rows. GetProperties places
' the two settings in a Layout subcategory under the category its caller passes in, and the XML
' methods save and restore them under the name CardLayout.
Imports VisualHint.SmartPropertyGrid
Imports System.ComponentModel

Public Class CardLayoutProperties
    Implements IDisposable

#Region "  Properties  "
    ''' <summary>
    ''' The validator attribute enforces the 1 to 5 range in the grid; the setter itself stores any
    ''' value.
    ''' </summary>
    <PropertyValidator(GetType(PropertyValidatorMinMax), 1, 5), Browsable(True)> _
    Public Property SheetColumns() As Integer
        Get
            Return _sheetColumns
        End Get
        Set(ByVal Value As Integer)
            _sheetColumns = Value
        End Set
    End Property

    <PropertyValidator(GetType(PropertyValidatorMinMax), 1, 5), Browsable(True)> _
    Public Property SheetRows() As Integer
        Get
            Return _sheetRows
        End Get
        Set(ByVal Value As Integer)
            _sheetRows = Value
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
        ' Unlike the root sections, this one nests under parentCategory, which
        ' CardSheetLayoutProperties supplies as its Card Sheets category.
        category = propGrid.AppendSubCategory(parentCategory, 1, "Layout")
        category.Property.Tag = Enumerations.PropertyTagEnumeration.Category
        prop = propGrid.AppendProperty(category, 4, "Columns of Cards Per Sheet", Me, "SheetColumns", "")
        prop.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
        ' Both rows carry the Generate tag, the same tag as the Visible Elements row.
        prop.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        prop.Property.Comment = "Sets the number of columns of bingo cards on each card sheet. Use the up and down buttons or type a number to set the desired value. Range 1 to 5."
        prop = propGrid.AppendProperty(category, 4, "Rows of Cards Per Sheet", Me, "SheetRows", "")
        prop.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
        prop.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        prop.Property.Comment = "Sets the number of rows of bingo cards on each card sheet. Use the up and down buttons or type a number to set the desired value. Range 1 to 5."
    End Sub

    Public Sub New()

    End Sub

#End Region

#Region "  Private Member Variables  "
    ''' <summary>
    ''' With these defaults each sheet holds one column of three cards.
    ''' </summary>
    Private _sheetColumns As Integer = 1
    Private _sheetRows As Integer = 3
#End Region

#Region "  PropertyReaderWriter Implementation  "
    ''' <summary>
    ''' No enclosing element is started here; the name CardLayout is handed to XmlUtilities instead,
    ''' and CardSheetLayoutProperties has already opened its CardSheetLayout element around this
    ''' call.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As Xml.XmlTextWriter) As Xml.XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, "CardLayout")
        End If

        Return writer
    End Function

    ''' <summary>
    ''' Expects an iterator positioned on the CardSheetLayout element, as CardSheetLayoutProperties
    ''' passes it; always returns True.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As Xml.XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "CardLayout")
        Return True
    End Function

#End Region

#Region "  Disposal / IDisposable Implementation  "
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

    Private disposedValue As Boolean 'To detect redundant calls
#End Region

End Class
