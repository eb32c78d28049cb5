' Holds the settings of a call sheet and moves them between three places: a property grid, an XML
' stream, and the nested header, footer and page-setting objects. GetProperties binds a set of
' properties to grid rows by name, so edits in the grid go straight into this object through its
' setters. WriteProperties and ReadProperties save and load the same settings under a
' CallSheetOptions element. This object's own values are handled first, then header, footer and
' page settings in a fixed order. Disposing the object disposes the header and footer objects it
' holds.
Imports System.Xml.XPath
Imports System.ComponentModel


Public Class CallSheetProperties
    Implements IDisposable

    ''' <summary>
    ''' Defaults to 70 and is not among the rows GetProperties adds to the grid.
    ''' </summary>
    Private _zoom As Integer = 70

    Public Property Zoom() As Integer
        Get
            Return _zoom
        End Get
        Set(ByVal Value As Integer)
            _zoom = Value
        End Set
    End Property

    ''' <summary>
    ''' Page settings, header and footer objects are created with this instance and replaced whole
    ''' by their setters. WriteProperties, ReadProperties and Dispose all act on whichever object is
    ''' held at the time.
    ''' </summary>
    Private _pageSettings As New MyPageSettings
    Public Property PageSettings() As MyPageSettings
        Get
            Return _pageSettings
        End Get

        Set(ByVal value As MyPageSettings)
            _pageSettings = value
        End Set
    End Property

    Private _headerProperties As New PageHeaderProperties
    Public Property HeaderProperties() As PageHeaderProperties
        Get
            Return _headerProperties
        End Get
        Set(ByVal value As PageHeaderProperties)
            _headerProperties = value
        End Set
    End Property

    Private _footerProperties As New PageFooterProperties
    Public Property FooterProperties() As PageFooterProperties
        Get
            Return _footerProperties
        End Get
        Set(ByVal value As PageFooterProperties)
            _footerProperties = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to Answers and, like Zoom, gets no grid row here.
    ''' </summary>
    Private _visibleElements As Enumerations.VisibleElementEnumeration = Enumerations.VisibleElementEnumeration.Answers
    Public Property VisibleElements() As Enumerations.VisibleElementEnumeration
        Get
            Return _visibleElements
        End Get
        Set(ByVal Value As Enumerations.VisibleElementEnumeration)
            _visibleElements = Value
        End Set
    End Property

    Private _numberOfCallItems As Enumerations.CallItemsEnumeration = Enumerations.CallItemsEnumeration.SameAsActive
    ''' <summary>
    ''' The display strings pair with the enumeration's values by position, so the first value shows
    ''' as "Same as Active". An added enumeration member needs a matching string here.
    ''' </summary>
    <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAsAttribute(New String() {"Same as Active", "2 x Active", "3 x Active", "4 x Active", "5 x Active"})> _
    <Browsable(True)> _
    Public Property NumberOfCallItems() As Enumerations.CallItemsEnumeration
        Get
            Return _numberOfCallItems
        End Get
        Set(ByVal Value As Enumerations.CallItemsEnumeration)
            _numberOfCallItems = Value
        End Set
    End Property

    Private _columns As Integer = 2
    ''' <summary>
    ''' The 1 to 5 limit comes from the grid's validator attribute, not the setter, so code that
    ''' assigns Columns directly can store any integer.
    ''' </summary>
    <Browsable(True)> _
    <VisualHint.SmartPropertyGrid.PropertyValidatorAttribute(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 1, 5)> _
    Public Property Columns() As Integer
        Get
            Return _columns
        End Get
        Set(ByVal Value As Integer)
            _columns = Value
        End Set
    End Property

    ''' <summary>
    ''' Text form of CallFont, kept in step by the CallFont setter. The grid's font row is bound to
    ''' this string rather than to the Font itself.
    ''' </summary>
    Private _editCallFont As String = String.Empty
    Public Property EditCallFont() As String
        Get
            Return _editCallFont
        End Get
        Set(ByVal value As String)
            _editCallFont = value
        End Set
    End Property

    Private _callFont As Font
    <Browsable(True)> _
    Public Property CallFont() As Font
        Get
            Return _callFont
        End Get
        Set(ByVal Value As Font)
            ' Rewrites EditCallFont as name, size and style joined by commas. For example, a
            ' 10-point regular Arial font gives "Arial, 10, Regular", and a Nothing font clears it
            ' to an empty string.
            _callFont = Value
            If Not _callFont Is Nothing Then
                EditCallFont = _callFont.Name & ", " & _callFont.Size & ", " & _callFont.Style.ToString
            Else
                EditCallFont = String.Empty
            End If
        End Set
    End Property

    Private _foreColor As Color = Color.Black
    <Browsable(True), Editor(GetType(PropertyEditors.EditorColorPicker), GetType(System.Drawing.Design.UITypeEditor)), VisualHint.SmartPropertyGrid.ForceEditor()> _
    Public Property ForeColor() As Color
        Get
            Return _foreColor
        End Get
        Set(ByVal Value As Color)
            _foreColor = Value
        End Set
    End Property

    ''' <summary>
    ''' As with Columns, the 0 to 50 range is checked only by the grid's validator; the setter takes
    ''' any value.
    ''' </summary>
    Private _itemPadding As Integer = 8
    <Browsable(True)> _
    <VisualHint.SmartPropertyGrid.PropertyValidatorAttribute(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0, 50)> _
    Public Property ItemPadding() As Integer
        Get
            Return _itemPadding
        End Get
        Set(ByVal Value As Integer)
            _itemPadding = Value
        End Set
    End Property

    Private _showPictures As Boolean
    ''' <summary>
    ''' Both states display as a single space, so in the grid only the checkbox look shows the
    ''' value.
    ''' </summary>
    <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAsAttribute(New String() {" ", " "})> _
    <Browsable(True)> _
    Public Property ShowPictures() As Boolean
        Get
            Return _showPictures
        End Get
        Set(ByVal Value As Boolean)
            _showPictures = Value
        End Set
    End Property

    Private _showColumns As Boolean
    <Browsable(True), VisualHint.SmartPropertyGrid.PropertyValueDisplayedAsAttribute(New String() {" ", " "})> _
    Public Property ShowColumns() As Boolean
        Get
            Return _showColumns
        End Get
        Set(ByVal Value As Boolean)
            _showColumns = Value
        End Set
    End Property


    Private _lineColor As Color = Color.Silver
    <Browsable(True), Editor(GetType(PropertyEditors.EditorColorPicker), GetType(System.Drawing.Design.UITypeEditor)), VisualHint.SmartPropertyGrid.ForceEditor()> _
    Public Property LineColor() As Color
        Get
            Return _lineColor
        End Get
        Set(ByVal Value As Color)
            _lineColor = Value
        End Set
    End Property

    Private _itemOrder As Enumerations.CallItemOrder = Enumerations.CallItemOrder.Random
    <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAsAttribute(New String() {"Random", "Alphabetical"})> _
    <Browsable(True)> _
    Public Property ItemOrder() As Enumerations.CallItemOrder
        Get
            Return _itemOrder
        End Get
        Set(ByVal Value As Enumerations.CallItemOrder)
            _itemOrder = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds one "Call Sheet" root category with nine rows, each bound to a property of this object
    ''' by its name string. Each row is tagged Generate or Refresh, so code handling grid changes
    ''' can tell the two kinds of setting apart.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
        ' A null grid is rejected before any category or row is added.
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        With propGrid
            Dim p As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
            Dim pChild As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

            p = .AppendRootCategory(1, "Call Sheet")
            p.Property.Tag = Enumerations.PropertyTagEnumeration.Category

            ' The last argument must match a public property name exactly; renaming a property
            ' without updating its string here breaks that row's binding.
            pChild = .AppendProperty(p, 1, _
                "Number of Call Items", Me, "NumberOfCallItems")
            pChild.Property.Feel = .GetRegisteredFeel("list")
            pChild.Property.Comment = "Specifies the number of call items displayed on the call sheet."
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

            pChild = .AppendProperty(p, 4, _
                "Number of Columns", Me, "Columns")
            pChild.Property.Feel = .GetRegisteredFeel("editupdown")
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Refresh
            pChild.Property.Comment = "Sets the number of columns on the call sheet. Use the up and down buttons or type a number to set the desired value. Range 1 to 5."

            ' This row edits the EditCallFont text with an edit-button feel; CallFont itself has
            ' no row in the grid.
            pChild = .AppendProperty(p, 6, _
                "Font", Me, "EditCallFont")
            pChild.Property.Feel = .GetRegisteredFeel("editbutton")
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Refresh
            pChild.Property.Comment = "The font used to display the call sheet items. Press the ellipsis button to display the font selection dialog. Maximum font size is 99 points."

            pChild = .AppendProperty(p, 1, _
                "Color", Me, "ForeColor")
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Refresh
            pChild.Property.Comment = "Specifies the color used to display the call sheet items. Press the ellipsis button to display the color selection dialog."

            pChild = .AppendProperty(p, 4, _
                "Item Padding", Me, "ItemPadding")
            pChild.Property.Feel = .GetRegisteredFeel("editupdown")
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Refresh
            pChild.Property.Comment = "Sets the padding around items on the call sheet. Use the up and down buttons or type a number to set the desired value. Range 0 to 50."

            pChild = .AppendProperty(p, 2, _
                "Show Pictures", Me, "ShowPictures")
            pChild.Property.Feel = .GetRegisteredFeel("checkbox")
            pChild.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
            pChild.Property.Comment = "Determines whether pictures are shown on the call sheet."

            pChild = .AppendProperty(p, 2, _
                            "Show Assigned Columns", Me, "ShowColumns")
            pChild.Property.Feel = .GetRegisteredFeel("checkbox")
            pChild.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
            pChild.Property.Comment = "Determines whether the columns the items are assigned to are shown on the call sheet."

            pChild = .AppendProperty(p, 1, _
                "Line Color", Me, "LineColor")
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Refresh
            pChild.Property.Comment = "Specifies the color used to display the grid lines. Press the ellipsis button to display the color selection dialog."

            pChild = .AppendProperty(p, 3, _
                "Call Item Order", Me, "ItemOrder")
            pChild.Property.Feel = .GetRegisteredFeel("radiobutton")
            pChild.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyRadioButtonLook
            ' Makes the row as tall as the number of displayed values, one line per radio button.
            ' With the two names on ItemOrder, "Random" and "Alphabetical", the multiplier is 2.
            pChild.Property.HeightMultiplier = pChild.Property.Value.GetDisplayedValues().Length
            pChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
            pChild.Property.Comment = "Specifies the order of call items on the call sheet."
        End With
    End Sub

    Public Sub New()
        MyBase.New()
        ' Assigned through the property rather than the field, so the setter also fills
        ' EditCallFont for the starting font.
        CallFont = FontUtilities.GetFullStyleSansSerifFont(10.0F)
    End Sub

    ''' <summary>
    ''' A Nothing writer skips all output and comes back as Nothing. Otherwise each helper returns
    ''' the writer, and it is reassigned so the next step uses what the previous one handed back.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

        If Not writer Is Nothing Then
            writer.WriteStartElement("CallSheetOptions", "http://www.zallalor.com")

            ' This object's own properties are written first inside CallSheetOptions, followed by
            ' header, footer and page settings. ReadProperties looks for the nested parts inside
            ' that same element.
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

            writer = Me.HeaderProperties.WriteProperties(writer, "HeaderProperties")

            writer = Me.FooterProperties.WriteProperties(writer, "FooterProperties")

            writer = Me.PageSettings.WriteProperties(writer)

            ' Closed only after the nested objects have written, so their elements end up inside
            ' CallSheetOptions.
            writer.WriteEndElement() '"CallSheetOptions"
        End If

        Return writer
    End Function

    ''' <summary>
    ''' Returns True whenever it finishes; the result does not reflect whether any values were
    ''' found.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

        XmlUtilities.ReadProperties(iterator, Me, "CallSheetOptions")

        ' After this object's own values are read, the CallSheetOptions child of the iterator's
        ' current node is selected, and the iterator is moved onto that element.
        Dim headercoll As XPathNodeIterator = iterator.Current.SelectChildren( _
            "CallSheetOptions", "http://www.zallalor.com")
        headercoll.MoveNext()
        ' All three nested readers receive this one clone, positioned on the CallSheetOptions
        ' element, rather than the original iterator.
        Dim coll2 As XPathNodeIterator = headercoll.Clone

        Me.HeaderProperties.ReadProperties(coll2, "HeaderProperties")

        Me.FooterProperties.ReadProperties(coll2, "FooterProperties")

        Me.PageSettings.ReadProperties(coll2)

        Return True

    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean 'To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag makes a second call do nothing. The header and footer are disposed only when
        ' disposing is True.
        If Not Me.disposedValue Then
            If disposing Then
                If Not _headerProperties Is Nothing Then
                    _headerProperties.Dispose()
                End If

                If Not _footerProperties Is Nothing Then
                    _footerProperties.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Because cleanup has already run through Dispose(True), the runtime is told to skip
        ' finalization for this object.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region
End Class
