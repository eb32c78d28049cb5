' Defines the settings objects for bingo card layout: size, free cell, grid background, border,
' grid lines and column headers. Each class keeps its values in private fields behind public
' properties and offers the same three operations. GetProperties adds its rows to a property grid,
' WriteProperties writes its values to an XmlTextWriter and ReadProperties reads them back from an
' XPath iterator. CardGridProperties owns a CardBorderProperties and a CardGridLineProperties and
' forwards all three operations to them, so their rows and XML nest inside its own. Disposal
' releases only the Font instances and child objects a class holds.
Imports ZallaLor.SchoolhouseBingo3.CardToolkit
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports ZallaLor.SchoolhouseBingo3.PropertyEditors
Imports VisualHint.SmartPropertyGrid

''' <summary>
''' Holds the card's column and row counts, each allowed from 3 to 7. The counts are tagged in the
''' grid as Generate values, unlike the purely visual settings elsewhere in this file.
''' </summary>
Public Class CardSizeProperties
  Implements IDisposable

  ''' <summary>
  ''' Both counts start at 5, which lies inside the 3 to 7 range the validators enforce, so a new
  ''' card is 5 by 5.
  ''' </summary>
  Private _cardColumns As Integer = 5
  Private _cardRows As Integer = 5

  ''' <summary>
  ''' The grid enforces the min and max given to PropertyValidatorMinMax. The "Range 3 to 7" text
  ''' added in GetProperties repeats those bounds, so the two must be changed together.
  ''' </summary>
  <System.ComponentModel.Browsable(True)> _
  <PropertyValidator(GetType(PropertyValidatorMinMax), 3, 7)> _
  Public Property CardColumns() As Integer
    Get
      Return _cardColumns
    End Get
    Set(ByVal Value As Integer)
      _cardColumns = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  <PropertyValidator(GetType(PropertyValidatorMinMax), 3, 7)> _
  Public Property CardRows() As Integer
    Get
      Return _cardRows
    End Get
    Set(ByVal Value As Integer)
      _cardRows = Value
    End Set
  End Property

  ''' <summary>
  ''' Throws ArgumentNullException when propGrid is Nothing. Otherwise it adds a root "Card Size"
  ''' category holding two up-down rows. parentCategory is accepted so every settings class has the
  ''' same signature, but a root category does not use it.
  ''' </summary>
  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)

    'add properties to grid

    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim p As PropertyEnumerator = Nothing
    Dim pp As PropertyEnumerator = Nothing

    ' The category row is tagged Category so it can be told apart from the editable rows beneath
    ' it.
    p = propGrid.AppendRootCategory(1, "Card Size")
    p.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    ' The row is bound to this instance through the property name passed as a string, so renaming
    ' CardColumns means updating this literal too.
    pp = propGrid.AppendProperty(p, 4, "Card Columns", Me, "CardColumns", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
    ' Tagging the row Generate, rather than Refresh as the visual settings are, lets code that
    ' handles edits tell a size change apart from a cosmetic one.
    pp.Property.Tag = PropertyTagEnumeration.Generate
    pp.Property.Comment = "Sets the number of columns on each bingo card. " _
                          & "Use the up and down buttons or type a number to set the desired value. " _
                          & "Range 3 to 7."

    pp = propGrid.AppendProperty(p, 4, "Card Rows", Me, "CardRows", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
    pp.Property.Tag = PropertyTagEnumeration.Generate
    pp.Property.Comment = "Sets the number of rows on each bingo card. " _
                          & "Use the up and down buttons or type a number to set the desired value. " _
                          & "Range 3 to 7."

  End Sub
#Region " Save and Load Xml "

  ''' <summary>
  ''' When writer is Nothing, nothing is written and Nothing is returned. Otherwise it returns
  ''' whatever XmlUtilities.WriteProperties returns, so callers must carry on with the returned
  ''' writer.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

    'store specified public properties to Xml
    If writer Is Nothing = False Then writer = XmlUtilities.WriteProperties(writer, Me, "CardSize")
    Return writer

  End Function

  ''' <summary>
  ''' Reads under the same "CardSize" name that WriteProperties writes. It returns True whenever
  ''' XmlUtilities.ReadProperties returns without throwing.
  ''' </summary>
  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

    'read specified public properties from Xml
    XmlUtilities.ReadProperties(iterator, Me, "CardSize")
    Return True

  End Function

#End Region
#Region " IDisposable Support "

  ''' <summary>
  ''' Set by Dispose(Boolean), so the cleanup body runs only on the first call.
  ''' </summary>
  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
      End If
    End If
    ' Set even when disposing is False, so a later call of either Dispose overload does nothing.
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

#End Region

End Class

''' <summary>
''' Version of CardSizeProperties with limited max size
''' </summary>
Public Class CardSizePropertiesLimited
  Implements System.IDisposable

  ''' <summary>
  ''' Both counts start at 5, the top of this class's 3 to 5 range.
  ''' </summary>
  Private _cardColumns As Integer = 5
  Private _cardRows As Integer = 5

  ''' <summary>
  ''' The validator allows 3 to 5 here, against 3 to 7 in CardSizeProperties. The "Range 3 to 5"
  ''' text in GetProperties must follow any change to these bounds.
  ''' </summary>
  <System.ComponentModel.Browsable(True)> _
  <PropertyValidator(GetType(PropertyValidatorMinMax), 3, 5)> _
  Public Property CardColumns() As Integer
    Get
      Return _cardColumns
    End Get
    Set(ByVal Value As Integer)
      _cardColumns = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
   <PropertyValidator(GetType(PropertyValidatorMinMax), 3, 5)> _
   Public Property CardRows() As Integer
    Get
      Return _cardRows
    End Get
    Set(ByVal Value As Integer)
      _cardRows = Value
    End Set
  End Property

  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)

    'add properties to grid
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim p As PropertyEnumerator = Nothing
    Dim pp As PropertyEnumerator = Nothing

    ' Uses the same "Card Size" category title as CardSizeProperties, so either class fills the
    ' grid with the same two rows and differs only in range.
    p = propGrid.AppendRootCategory(1, "Card Size")
    p.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    pp = propGrid.AppendProperty(p, 4, "Card Columns", Me, "CardColumns", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
    pp.Property.Tag = PropertyTagEnumeration.Generate
    pp.Property.Comment = "Sets the number of columns on each bingo card. " _
                          & "Use the up and down buttons or type a number to set the desired value. " _
                          & "Range 3 to 5."

    pp = propGrid.AppendProperty(p, 4, "Card Rows", Me, "CardRows", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
    pp.Property.Tag = PropertyTagEnumeration.Generate
    pp.Property.Comment = "Sets the number of rows on each bingo card. " _
                          & "Use the up and down buttons or type a number to set the desired value. " _
                          & "Range 3 to 5."

  End Sub
#Region " Save and Load Xml "

  ''' <summary>
  ''' Uses the element name "CardSize", the same as CardSizeProperties, so both classes read and
  ''' write their counts under one name.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

    'store specified public properties to Xml
    If writer Is Nothing = False Then writer = XmlUtilities.WriteProperties(writer, Me, "CardSize")
    Return writer

  End Function

  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

    'read specified public properties from Xml
    XmlUtilities.ReadProperties(iterator, Me, "CardSize")
    Return True

  End Function

#End Region
#Region " IDisposable Support "

  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
      End If
    End If
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

#End Region

End Class

''' <summary>
''' Settings for the free cell: whether it is shown, whether it is placed randomly, its text, font
''' and color. The Font object and the EditFreeFont string are kept in step so that the grid can
''' show a font as text.
''' </summary>
Public Class FreeCellProperties
  Implements IDisposable

  Private _visible As Boolean = True
  Private _random As Boolean = False
  Private _text As String = "FREE"
  ''' <summary>
  ''' A display string built from _font by the Font setter. The grid's "Font" row is bound to this
  ''' string, not to the Font object.
  ''' </summary>
  Private _editFreeFont As String = String.Empty
  ''' <summary>
  ''' Owned by this instance and disposed in Dispose, so a font assigned through Font must not be
  ''' shared with another object that disposes it.
  ''' </summary>
  Private _font As Font
  Private _color As Color = Color.Black

  <System.ComponentModel.Browsable(True)> _
  <PropertyValueDisplayedAs("", "")> _
  Public Property Visible() As Boolean
    Get
      Return _visible
    End Get
    Set(ByVal Value As Boolean)
      _visible = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  <PropertyValueDisplayedAs("", "")> _
  Public Property Random() As Boolean
    Get
      Return _random
    End Get
    Set(ByVal Value As Boolean)
      _random = Value
    End Set
  End Property


  <System.ComponentModel.Browsable(True)> _
  Public Property Text() As String
    Get
      Return _text
    End Get
    Set(ByVal Value As String)
      _text = Value
    End Set
  End Property

  ''' <summary>
  ''' Assigning this string directly does not change _font. The sync runs one way only, from Font to
  ''' this string.
  ''' </summary>
  Public Property EditFreeFont() As String
    Get
      Return _editFreeFont
    End Get
    Set(ByVal Value As String)
      _editFreeFont = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  Public Property Font() As Font
    Get
      Return _font
    End Get
    Set(ByVal Value As Font)
      _font = Value
      ' Builds the text as name, size and style. For example, a 14 point bold font named Sans
      ' gives "Sans, 14, Bold". A Nothing font gives an empty string, so the row never shows stale
      ' text.
      If _font IsNot Nothing Then
        EditFreeFont = _font.Name & ", " & _font.Size & ", " & _font.Style.ToString
      Else
        EditFreeFont = String.Empty
      End If
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  <System.ComponentModel.Editor(GetType(EditorColorPicker), GetType(System.Drawing.Design.UITypeEditor))> _
  <ForceEditor()> _
  Public Property Color() As Color
    Get
      Return _color
    End Get
    Set(ByVal Value As Color)
      _color = Value
    End Set
  End Property

  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)

    'add properties to grid

    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim p As PropertyEnumerator = Nothing
    Dim pp As PropertyEnumerator = Nothing

    p = propGrid.AppendRootCategory(1, "Free Cell")
    p.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    ' Visible and Random Position are checkbox rows and, like the size rows, are tagged Generate.
    ' Text, Font and Color are presentation rows, and Font and Color are tagged Refresh.
    pp = propGrid.AppendProperty(p, 2, "Visible", Me, "Visible", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
    pp.Property.Value.Look = New PropertyCheckboxLook
    pp.Property.Tag = PropertyTagEnumeration.Generate
    pp.Property.Comment = "Determines whether a free cell is added to the center cell of each card. " _
                          & "Best suited for cards with an odd number of columns and rows."

    pp = propGrid.AppendProperty(p, 2, "Random Position", Me, "Random", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
    pp.Property.Value.Look = New PropertyCheckboxLook
    pp.Property.Tag = PropertyTagEnumeration.Generate
    pp.Property.Comment = "If selected the free cell is placed randomly on the card. " _
                          & "If not selected, the free cell is centered on the card."

    pp = propGrid.AppendProperty(p, 1, "Text", Me, "Text", "")
    pp.Property.Tag = PropertyTagEnumeration.Generate
    pp.Property.Comment = "Sets the text for the free cell."

    ' Bound to EditFreeFont, so the row shows the formatted font text and uses an edit-button feel
    ' instead of a Font object editor.
    pp = propGrid.AppendProperty(p, 6, "Font", Me, "EditFreeFont", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("editbutton")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "The font used to display the free cell text. " _
                          & "Press the ellipsis button to display the font selection dialog. " _
                          & "Maximum font size is 99 points."

    pp = propGrid.AppendProperty(p, 1, "Color", Me, "Color", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Specifies the color used to display the free cell text. " _
                          & "Press the ellipsis button to display the color selection dialog."

  End Sub

  Sub New()

    ' Assigns through the Font property, not the field, so EditFreeFont is filled from the start
    ' with the default 14 point sans serif font.
    Font = FontUtilities.GetFullStyleSansSerifFont(14.0F)

  End Sub

#Region " Save and Load Xml "

  ''' <summary>
  ''' Writes under "FreeCell". When writer is Nothing, nothing is written and Nothing is returned.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

    'store specified public properties to Xml
    If writer Is Nothing = False Then writer = XmlUtilities.WriteProperties(writer, Me, "FreeCell")
    Return writer

  End Function

  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

    'read specified public properties from Xml
    XmlUtilities.ReadProperties(iterator, Me, "FreeCell")
    Return True

  End Function

#End Region
#Region " IDisposable Support "

  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
        ' Disposes only the font currently assigned. A font that was replaced earlier through the
        ' Font setter is not disposed here.
        If _font IsNot Nothing Then _font.Dispose()
      End If
    End If
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

#End Region

End Class

''' <summary>
''' Card Grid properties
''' </summary>
Public Class CardGridProperties
  Implements IDisposable

  ''' <summary>
  ''' The background defaults to white, while border and line colors default to black.
  ''' </summary>
  Private _backgroundColor As Color = Color.White
  ''' <summary>
  ''' Both child settings objects are created with the instance, so CardBorder and CardLines are not
  ''' Nothing unless a caller assigns Nothing to them.
  ''' </summary>
  Private _cardBorder As New CardBorderProperties
  Private _cardLines As New CardGridLineProperties

  <System.ComponentModel.Browsable(True)> _
  <System.ComponentModel.Editor(GetType(EditorColorPicker), GetType(System.Drawing.Design.UITypeEditor))> _
  <ForceEditor()> _
  Public Property BackgroundColor() As Color
    Get
      Return _backgroundColor
    End Get
    Set(ByVal Value As Color)
      _backgroundColor = Value
    End Set
  End Property

  Public Property CardBorder() As CardBorderProperties
    Get
      Return _cardBorder
    End Get
    Set(ByVal Value As CardBorderProperties)
      _cardBorder = Value
    End Set
  End Property

  Public Property CardLines() As CardGridLineProperties
    Get
      Return _cardLines
    End Get
    Set(ByVal Value As CardGridLineProperties)
      _cardLines = Value
    End Set
  End Property

  ''' <summary>
  ''' Adds a root "Card Grid" category with the background color row. It then has the border and
  ''' grid line objects append their own subcategories under it.
  ''' </summary>
  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)

    'add properties to a grid

    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim p As PropertyEnumerator = Nothing
    Dim pp As PropertyEnumerator = Nothing

    p = propGrid.AppendRootCategory(1, "Card Grid")
    p.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    pp = propGrid.AppendProperty(p, 1, "Background Color", Me, "BackgroundColor", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Specifies the color used for the card background. " _
                          & "Press the ellipsis button to display the color selection dialog."

    ' Passes this class's category p as the parent, so the "Border" and "Grid Lines" subcategories
    ' nest under "Card Grid" instead of becoming root categories.
    CardBorder.GetProperties(propGrid, p)
    CardLines.GetProperties(propGrid, p)

  End Sub

#Region " Save and Load Xml "

  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

    'store specified public properties to Xml
    If writer Is Nothing = False Then
      ' Opens a namespaced CardGrid element. The grid's own values and both children are written
      ' inside it, and the matching WriteEndElement below closes it.
      writer.WriteStartElement("CardGrid", "http://www.zallalor.com")
      ' Passes String.Empty as the name because the enclosing CardGrid element has already been
      ' opened above.
      writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
      ' Border is written before lines. ReadProperties reads them in the same order.
      writer = CardBorder.WriteProperties(writer)
      writer = CardLines.WriteProperties(writer)
      writer.WriteEndElement()
    End If
    Return writer

  End Function

  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

    ' Reads the grid's own values under "CardGrid" before descending into the children.
    XmlUtilities.ReadProperties(iterator, Me, "CardGrid")

    'select children
    Dim childrenIterator As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren("CardGrid", "http://www.zallalor.com")
    ' MoveNext positions the iterator on the first matching CardGrid child before it is cloned for
    ' the nested readers.
    childrenIterator.MoveNext()
    ' Both nested readers receive the same cloned iterator, positioned on the CardGrid element.
    Dim i As System.Xml.XPath.XPathNodeIterator = childrenIterator.Clone

    CardBorder.ReadProperties(i)
    CardLines.ReadProperties(i)

    Return True

  End Function

#End Region
#Region " IDisposable Support "

  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
        ' Disposes the child settings objects this instance holds, each only if it is not Nothing.
        If _cardBorder IsNot Nothing Then _cardBorder.Dispose()
        If _cardLines IsNot Nothing Then _cardLines.Dispose()
      End If
    End If
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

#End Region

End Class

''' <summary>
''' Border line width and color for the card. GetProperties adds them as a subcategory under a
''' parent category passed in by the caller.
''' </summary>
Public Class CardBorderProperties
  Implements IDisposable

  Private _lineWidth As Integer = 1
  Private _color As Color = Color.Black

  ''' <summary>
  ''' Line width defaults to 1 and is limited to 1 to 10, matching the "Range 1 to 10" text in
  ''' GetProperties.
  ''' </summary>
  <System.ComponentModel.Browsable(True)> _
  <PropertyValidator(GetType(PropertyValidatorMinMax), 1, 10)> _
  Public Property LineWidth() As Integer
    Get
      Return _lineWidth
    End Get
    Set(ByVal Value As Integer)
      _lineWidth = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  <System.ComponentModel.Editor(GetType(EditorColorPicker), GetType(System.Drawing.Design.UITypeEditor))> _
  <ForceEditor()> _
  Public Property Color() As Color
    Get
      Return _color
    End Get
    Set(ByVal Value As Color)
      _color = Value
    End Set
  End Property

  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)

    'add properties to a grid
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim p As PropertyEnumerator = Nothing
    Dim pp As PropertyEnumerator = Nothing

    ' Unlike the root-category classes, this one uses parentCategory. Passing Nothing would leave
    ' the grid to decide where the subcategory goes.
    p = propGrid.AppendSubCategory(parentCategory, 1, "Border")
    p.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    pp = propGrid.AppendProperty(p, 4, "Line Width", Me, "LineWidth", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the width of the border line. " _
                          & "Use the up and down buttons or type a number to set the desired value. " _
                          & "Range 1 to 10."

    pp = propGrid.AppendProperty(p, 1, "Color", Me, "Color", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Specifies the color used to display the border. " _
                          & "Press the ellipsis button to display the color selection dialog."

  End Sub

#Region " Save and Load Xml "

  ''' <summary>
  ''' Writes under "CardBorder". CardGridProperties calls this inside its open CardGrid element.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

    'store specified public properties to Xml
    If writer Is Nothing = False Then writer = XmlUtilities.WriteProperties(writer, Me, "CardBorder")
    Return writer

  End Function

  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

    'read specified public properties from Xml
    XmlUtilities.ReadProperties(iterator, Me, "CardBorder")
    Return True

  End Function

#End Region
#Region " IDisposable Support "

  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
      End If
    End If
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

#End Region

End Class

''' <summary>
''' Has the same shape as CardBorderProperties but describes the inner grid lines and uses its own
''' category title and XML name.
''' </summary>
Public Class CardGridLineProperties
  Implements IDisposable

  Private _lineWidth As Integer = 1
  Private _color As Color = Color.Black

  <System.ComponentModel.Browsable(True)> _
  <PropertyValidator(GetType(PropertyValidatorMinMax), 1, 10)> _
  Public Property LineWidth() As Integer
    Get
      Return _lineWidth
    End Get
    Set(ByVal Value As Integer)
      _lineWidth = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  <System.ComponentModel.Editor(GetType(EditorColorPicker), GetType(System.Drawing.Design.UITypeEditor))> _
  <ForceEditor()> _
  Public Property Color() As Color
    Get
      Return _color
    End Get
    Set(ByVal Value As Color)
      _color = Value
    End Set
  End Property

  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)

    'add properties to a grid
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim p As PropertyEnumerator = Nothing
    Dim pp As PropertyEnumerator = Nothing

    ' Nests as "Grid Lines" under the category passed in, which CardGridProperties supplies.
    p = propGrid.AppendSubCategory(parentCategory, 1, "Grid Lines")
    p.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    pp = propGrid.AppendProperty(p, 4, "Line Width", Me, "LineWidth", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the width of the card grid lines. " _
                          & "Use the up and down buttons or type a number to set the desired value. " _
                          & "Range 1 to 10."

    pp = propGrid.AppendProperty(p, 1, "Color", Me, "Color", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Specifies the color used to display the card grid lines. " _
                          & "Press the ellipsis button to display the color selection dialog."

  End Sub

#Region " Save and Load Xml "

  ''' <summary>
  ''' Writes under "CardGridLines", the name ReadProperties uses to find these values again.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

    'store specified public properties to Xml
    If writer Is Nothing = False Then writer = XmlUtilities.WriteProperties(writer, Me, "CardGridLines")
    Return writer

  End Function

  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

    'read specified public properties from Xml
    XmlUtilities.ReadProperties(iterator, Me, "CardGridLines")
    Return True

  End Function

#End Region
#Region " IDisposable Support "

  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
      End If
    End If
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

#End Region

End Class

''' <summary>
''' Text, visibility, font and color for the card's column headers. It provides seven header slots,
''' one for each column the largest card size allows.
''' </summary>
Public Class CardColumnHeaderProperties
  Implements IDisposable

  ''' <summary>
  ''' The first five slots default to the letters B, I, N, G, O for a 5 column card.
  ''' </summary>
  Private _column1 As String = "B"
  Private _column2 As String = "I"
  Private _column3 As String = "N"
  Private _column4 As String = "G"
  Private _column5 As String = "O"
  ''' <summary>
  ''' Slots 6 and 7 start empty and are only used on cards wider than 5 columns.
  ''' </summary>
  Private _column6 As String = String.Empty
  Private _column7 As String = String.Empty
  Private _headersVisible As Boolean = True
  Private _headerBoxVisible As Boolean = True
  ''' <summary>
  ''' A display string kept in step with _headerFont by the HeaderFont setter. The grid's "Font" row
  ''' is bound to it.
  ''' </summary>
  Private _editColumnHeaderFont As String = String.Empty
  ''' <summary>
  ''' Owned by this instance and disposed in Dispose, so a font assigned through HeaderFont must not
  ''' be shared with another object that disposes it.
  ''' </summary>
  Private _headerFont As Font
  Private _headerColor As Color = Color.Black

  <System.ComponentModel.Browsable(True)> _
  Public Property Column1() As String
    Get
      Return _column1
    End Get
    Set(ByVal Value As String)
      _column1 = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  Public Property Column2() As String
    Get
      Return _column2
    End Get
    Set(ByVal Value As String)
      _column2 = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  Public Property Column3() As String
    Get
      Return _column3
    End Get
    Set(ByVal Value As String)
      _column3 = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  Public Property Column4() As String
    Get
      Return _column4
    End Get
    Set(ByVal Value As String)
      _column4 = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  Public Property Column5() As String
    Get
      Return _column5
    End Get
    Set(ByVal Value As String)
      _column5 = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  Public Property Column6() As String
    Get
      Return _column6
    End Get
    Set(ByVal Value As String)
      _column6 = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
   Public Property Column7() As String
    Get
      Return _column7
    End Get
    Set(ByVal Value As String)
      _column7 = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  <PropertyValueDisplayedAs("", "")> _
  Public Property HeadersVisible() As Boolean
    Get
      Return _headersVisible
    End Get
    Set(ByVal Value As Boolean)
      _headersVisible = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  <PropertyValueDisplayedAs("", "")> _
  Public Property HeaderBoxVisible() As Boolean
    Get
      Return _headerBoxVisible
    End Get
    Set(ByVal Value As Boolean)
      _headerBoxVisible = Value
    End Set
  End Property

  ''' <summary>
  ''' Assigning this string directly does not change _headerFont. The sync runs one way only, from
  ''' HeaderFont to this string.
  ''' </summary>
  Public Property EditColumnHeaderFont() As String
    Get
      Return _editColumnHeaderFont
    End Get
    Set(ByVal Value As String)
      _editColumnHeaderFont = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  Public Property HeaderFont() As Font
    Get
      Return _headerFont
    End Get
    Set(ByVal Value As Font)
      _headerFont = Value
      ' Formats the same way as the free cell font. For example, a 14 point regular font named
      ' Sans gives "Sans, 14, Regular", and Nothing gives an empty string.
      If _headerFont IsNot Nothing Then
        EditColumnHeaderFont = _headerFont.Name & ", " & _headerFont.Size & ", " & _headerFont.Style.ToString
      Else
        EditColumnHeaderFont = String.Empty
      End If
    End Set
  End Property

  <System.ComponentModel.Browsable(True)> _
  <System.ComponentModel.Editor(GetType(EditorColorPicker), GetType(System.Drawing.Design.UITypeEditor))> _
  <ForceEditor()> _
  Public Property HeaderColor() As Color
    Get
      Return _headerColor
    End Get
    Set(ByVal Value As Color)
      _headerColor = Value
    End Set
  End Property

  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal parentCategory As PropertyEnumerator)

    'add properties to grid
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim p As PropertyEnumerator = Nothing
    Dim pp As PropertyEnumerator = Nothing

    ' Every row in this category is tagged Refresh, since header settings change only how cards
    ' look.
    p = propGrid.AppendRootCategory(1, "Column Headers")
    p.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    pp = propGrid.AppendProperty(p, 1, "Column 1", Me, "Column1", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the text for the card column header."

    pp = propGrid.AppendProperty(p, 1, "Column 2", Me, "Column2", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the text for the card column header."

    pp = propGrid.AppendProperty(p, 1, "Column 3", Me, "Column3", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the text for the card column header."

    pp = propGrid.AppendProperty(p, 1, "Column 4", Me, "Column4", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the text for the card column header."

    pp = propGrid.AppendProperty(p, 1, "Column 5", Me, "Column5", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the text for the card column header."

    pp = propGrid.AppendProperty(p, 1, "Column 6", Me, "Column6", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the text for the card column header."

    pp = propGrid.AppendProperty(p, 1, "Column 7", Me, "Column7", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Sets the text for the card column header."

    pp = propGrid.AppendProperty(p, 2, "Headers Visible", Me, "HeadersVisible", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
    pp.Property.Value.Look = New PropertyCheckboxLook
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Determines whether the column headers are displayed on each card."

    pp = propGrid.AppendProperty(p, 2, "Header Box Visible", Me, "HeaderBoxVisible", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
    pp.Property.Value.Look = New PropertyCheckboxLook
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Determines whether the column header box is displayed on each card. " _
                          & "If the column header box is not displayed the column headers will not be displayed."

    ' Bound to EditColumnHeaderFont, so the row shows the formatted text through an edit-button
    ' feel rather than a Font object editor.
    pp = propGrid.AppendProperty(p, 6, "Font", Me, "EditColumnHeaderFont", "")
    pp.Property.Feel = propGrid.GetRegisteredFeel("editbutton")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "The font used to display the column headers. " _
                          & "Press the ellipsis button to display the font selection dialog. " _
                          & "Maximum font size is 99 points."

    pp = propGrid.AppendProperty(p, 1, "Color", Me, "HeaderColor", "")
    pp.Property.Tag = PropertyTagEnumeration.Refresh
    pp.Property.Comment = "Specifies the color used to display the column headers. " _
                          & "Press the ellipsis button to display the color selection dialog."

  End Sub

  Sub New()

    ' Assigns through HeaderFont so that EditColumnHeaderFont is filled at once from the default
    ' 14 point sans serif font.
    HeaderFont = FontUtilities.GetFullStyleSansSerifFont(14.0F)

  End Sub

#Region " Save and Load Xml "

  ''' <summary>
  ''' Writes all header settings under "CardColumnHeaders". When writer is Nothing, nothing is
  ''' written and Nothing is returned.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

    'store specified public properties to Xml
    If writer Is Nothing = False Then writer = XmlUtilities.WriteProperties(writer, Me, "CardColumnHeaders")
    Return writer

  End Function

  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

    'read specified public properties from Xml
    XmlUtilities.ReadProperties(iterator, Me, "CardColumnHeaders")
    Return True

  End Function

#End Region
#Region " IDisposable Support "

  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
        ' Disposes the header font currently held, if there is one.
        If _headerFont IsNot Nothing Then _headerFont.Dispose()
      End If
    End If
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

#End Region

End Class
