' Holds the settings for how text in bingo card cells looks: which data element is shown, the
' font, automatic sizing and the color. GetProperties adds these settings to the property grid,
' binding each grid row to a property of this object by name, so edits in the grid go through the
' setters below. Setting ItemFont also rebuilds the EditItemFont text, which is the value the
' grid's font row shows. WriteProperties and ReadProperties save and restore the settings as XML
' through XmlUtilities under the name CardItems.
Option Explicit On
Option Strict On

Imports VisualHint.SmartPropertyGrid
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing
Imports ZallaLor.SchoolhouseBingo3.PropertyEditors

Public Class CardItemProperties
    Implements IDisposable

#Region "  Properties  "
    ''' <summary>
    ''' The five labels are shown in place of the enumeration values in the grid, and GetProperties
    ''' uses their count to size the radio-button row.
    ''' </summary>
    <PropertyValueDisplayedAs( _
    New String() {"Answers", "Pictures", "Clues", "Pictures with Answers", "Pictures with Clues"}), _
     Browsable(True)> _
    Public Property VisibleElements() As Enumerations.VisibleElementEnumeration
        Get
            Return _visibleElements
        End Get
        Set(ByVal value As Enumerations.VisibleElementEnumeration)
            _visibleElements = value
        End Set
    End Property

    ''' <summary>
    ''' Text form of ItemFont that the grid's Font row shows; ItemFont's setter keeps it in step,
    ''' but assigning this property directly does not change ItemFont.
    ''' </summary>
    Public Property EditItemFont() As String
        Get
            Return _editItemFont
        End Get
        Set(ByVal value As String)
            _editItemFont = value
        End Set
    End Property

    <Browsable(True)> _
    Public Property ItemFont() As Font
        Get
            Return _itemFont
        End Get
        Set(ByVal value As Font)
            _itemFont = value
            ' Joins name, size and style with commas: a 12 point bold Arial font gives "Arial, 12,
            ' Bold", and combined styles appear as several comma-separated names such as "Bold,
            ' Italic". A Nothing font clears the text instead.
            If _itemFont Is Nothing = False Then
                Me.EditItemFont = _itemFont.Name & ", " & _itemFont.Size & ", " & _itemFont.Style.ToString
            Else
                Me.EditItemFont = String.Empty
            End If
        End Set
    End Property

    <Browsable(True), PropertyValueDisplayedAs(New String() {"", ""})> _
    Public Property AutoSize() As Boolean
        Get
            Return _autoSize
        End Get
        Set(ByVal value As Boolean)
            _autoSize = value
        End Set
    End Property

    <EditorAttribute(GetType(EditorColorPicker), GetType(UITypeEditor)), _
     Browsable(True), _
     ForceEditor()> _
    Public Property ItemColor() As Color
        Get
            Return _itemColor
        End Get
        Set(ByVal value As Color)
            _itemColor = value
        End Set
    End Property
#End Region

#Region "  Methods  "
    ''' <summary>
    ''' Adds a root category and four rows to the grid. parentCategory is never used, so these rows
    ''' always form their own top-level category. Each AppendProperty call binds a row to the named
    ''' property of Me.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim category As PropertyEnumerator = Nothing
        Dim prop As PropertyEnumerator = Nothing
        category = propGrid.AppendRootCategory(1, "Card Items")
        category.Property.Tag = Enumerations.PropertyTagEnumeration.Category
        prop = propGrid.AppendProperty(category, 3, "Visible Elements", Me, "VisibleElements", "")
        prop.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        prop.Property.Value.Look = New PropertyRadioButtonLook
        ' Row height becomes the number of displayed values, five from the attribute on
        ' VisibleElements, so each radio button gets its own line.
        prop.Property.HeightMultiplier = prop.Property.Value.GetDisplayedValues.Length
        prop.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        prop.Property.Comment = "Specifies the data element that appears on the bingo cards."
        ' The Font row edits the EditItemFont string rather than the Font object, with an edit
        ' button beside it.
        prop = propGrid.AppendProperty(category, 6, "Font", Me, "EditItemFont", "")
        prop.Property.Feel = propGrid.GetRegisteredFeel("editbutton")
        prop.Property.Tag = Enumerations.PropertyTagEnumeration.Refresh
        prop.Property.Comment = "The font used to display the card items. Press the ellipsis button to display the font selection dialog. Maximum font size is 99 points."
        prop = propGrid.AppendProperty(category, 2, "Auto Size", Me, "AutoSize", "")
        prop.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        prop.Property.Value.Look = New PropertyCheckboxLook
        prop.Property.Tag = Enumerations.PropertyTagEnumeration.Refresh
        prop.Property.Comment = "Determines whether the size of the text is automatically adjusted to fit the cell without wrapping."
        ' The Color row gets no feel from this method; its editor is named by the
        ' EditorColorPicker and ForceEditor attributes on ItemColor.
        prop = propGrid.AppendProperty(category, 1, "Color", Me, "ItemColor", "")
        prop.Property.Tag = Enumerations.PropertyTagEnumeration.Refresh
        prop.Property.Comment = "Specifies the color used to display the card items. Press the ellipsis button to display the color selection dialog."
    End Sub

    ''' <summary>
    ''' Assigning through the ItemFont property rather than the field also fills EditItemFont, so
    ''' the grid shows the starting font.
    ''' </summary>
    Public Sub New()
        Me.ItemFont = FontUtilities.GetFullStyleSansSerifFont(14)
    End Sub

#End Region

#Region "  Private Member Variables  "
    Private _visibleElements As Enumerations.VisibleElementEnumeration = Enumerations.VisibleElementEnumeration.Answers
    Private _editItemFont As String = String.Empty
    Private _itemFont As Font
    Private _autoSize As Boolean = True
    Private _itemColor As Color = Color.Black
#End Region

#Region "  PropertyReaderWriter Implementation  "
    ''' <summary>
    ''' Wraps the properties in a CardItems element in the same XML namespace the other sections
    ''' use; a Nothing writer is returned unchanged and nothing is written.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As Xml.XmlTextWriter) As Xml.XmlTextWriter
        If writer Is Nothing = False Then
            writer.WriteStartElement("CardItems", "http://www.bingo-sheets.example")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If

        Return writer
    End Function

    ''' <summary>
    ''' Returns True whatever XmlUtilities finds, so a caller cannot tell missing data from the
    ''' result.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As Xml.XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "CardItems")
        Return True
    End Function

#End Region

#Region "  Disposal / IDisposable Implementation  "
    ''' <summary>
    ''' Only records that disposal happened; the flag makes later calls do nothing further.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private disposedValue As Boolean ' To detect redundant calls
#End Region

End Class
