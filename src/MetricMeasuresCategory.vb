Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' One kind of metric measure (Length, Mass or Capacity) and its units, smallest first. Name must
''' equal the MetricCategoryEnumeration member name, because the game finds a category that way.
''' </summary>
Public Class MetricMeasuresCategory
    Private _name As String = String.Empty
    Private _checked As Boolean
    Private _isExpanded As Boolean
    Private _units As New MyCollections.TCollection(Of MetricMeasuresUnit)

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property Checked() As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            _checked = value
        End Set
    End Property

    ''' <summary>
    ''' Whether the selector's tree shows the category opened, kept so it reopens as it was left.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property IsExpanded() As Boolean
        Get
            Return _isExpanded
        End Get
        Set(ByVal value As Boolean)
            _isExpanded = value
        End Set
    End Property

    Public ReadOnly Property Units() As MyCollections.TCollection(Of MetricMeasuresUnit)
        Get
            Return _units
        End Get
    End Property

    ''' <summary>
    ''' Writes one Category element: the category's stored (Browsable) properties first, then one Unit
    ''' element per unit in collection order, which is the order ReadMeasuresXml reads them back by.
    ''' Only the check and expansion states are stored; names and levels come from the game.
    ''' </summary>
    Public Function WriteXml(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing Then Return writer

        writer.WriteStartElement("Category")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        For Each unit As MetricMeasuresUnit In Units
            writer.WriteStartElement("Unit")
            writer = XmlUtilities.WriteProperties(writer, unit, String.Empty)
            writer.WriteEndElement()
        Next
        writer.WriteEndElement()

        Return writer
    End Function

    ''' <summary>
    ''' Reads a Category element written by WriteXml; the iterator must be positioned on it. Units
    ''' are matched by position, so units missing from the file keep their defaults.
    ''' </summary>
    Public Sub ReadMeasuresXml(ByVal iterator As XPathNodeIterator)
        If iterator Is Nothing OrElse iterator.Current Is Nothing Then Exit Sub

        XmlUtilities.ReadProperties(iterator, Me)

        Dim unitIterator As XPathNodeIterator = iterator.Current.SelectChildren(XPathNodeType.Element)
        Dim index As Integer
        While unitIterator.MoveNext() AndAlso index < Units.Count
            If unitIterator.Current.LocalName = "Unit" Then
                XmlUtilities.ReadProperties(unitIterator, Units(index))
                index += 1
            End If
        End While
    End Sub
End Class
