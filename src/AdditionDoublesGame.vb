Imports ZallaLor.SchoolhouseBingo3.MyMath

''' <summary>
''' Builds doubles facts: each item adds one addend to itself, so the clue reads "n + n =" and the
''' answer is 2n. The addend settings are those of the first addend of basic addition.
''' </summary>
Public Class AdditionDoublesGame : Inherits Game

  Private _addend As BasicAdditionAddend1 = New BasicAdditionAddend1
  Public Property Addend() As BasicAdditionAddend1
    Get
      Return _addend
    End Get
    Set(ByVal Value As BasicAdditionAddend1)
      _addend = Value
    End Set
  End Property

  ''' <summary>
  ''' Adds a root category, the common game properties and the Addend subcategory.
  ''' </summary>
  Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim propEnum1 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

    ' Create a category.
    propEnum1 = propGrid.AppendRootCategory(1, "Doubles Addition Options")
    propEnum1.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    ' Call routine to retrieve common property information.
    propGrid = Me.GetInitialCommonProperties(propGrid, propEnum1)

    ' Retrieve properties from the child object.
    Me.Addend.GetProperties(propGrid, propEnum1, "Addend")
  End Sub

  Public Sub New()
    Me.HasOptions = True
    Me.OptionsFileName = "additiondoubles"
  End Sub

#Region "Data Generation"

  ''' <summary>
  ''' One item per generated addend, in generation order. With the default range 1..9 there are only
  ''' nine distinct doubles, so longer lists repeat some and HasDuplicates is set.
  ''' </summary>
  Public Overrides Function AcquireData() As GameDataCollection
    Dim numberSet As New NumberSet
    Dim gameData As New GameDataCollection
    Dim gameDataItem As GameDataItem

    ' One number per group: the addend.
    For i As Integer = 0 To Me.NumberOfQuestions - 1
      Dim numberGroup As New NumberGroup
      numberGroup.Numbers.Add(New Number)
      numberSet.Groups.Add(numberGroup)
    Next

    ' Draw the addends, avoiding repeats where the range allows.
    Me.HasDuplicates = numberSet.GenerateNewValues(Me.Addend.RangeLow, Me.Addend.RangeHigh, Me.Addend.Distribution) > 0

    For Each numberGroup As NumberGroup In numberSet.Groups
      Dim addend As Number = numberGroup.Numbers(0)
      addend.ModifiedValue = CDec(addend.GeneratedValue)
      addend.DecimalPadding = True
      addend.SetDecimalFormatting()

      numberGroup.Solution.DecimalValue = addend.DecimalValue + addend.DecimalValue
      numberGroup.Solution.SetFormatting()

      gameDataItem = New GameDataItem
      gameDataItem.Answer = numberGroup.Solution.FormattedValue
      gameDataItem.Clue = addend.FormattedValue & " + " & addend.FormattedValue & " ="
      gameData.Add(gameDataItem)
    Next

    Return gameData
  End Function

#End Region

#Region "XML"

  ''' <summary>
  ''' Writes the game's own properties and the addend inside one AdditionDoublesOptions element. A
  ''' Nothing writer is returned unchanged.
  ''' </summary>
  Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
    If writer Is Nothing Then
      Return writer
    End If

    writer.WriteStartElement("AdditionDoublesOptions", "http://www.gamemaker.example")
    writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
    writer = Me.Addend.WriteProperties(writer)
    writer.WriteEndElement()

    Return writer
  End Function

  Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
    XmlUtilities.ReadProperties(iterator, Me, "AdditionDoublesOptions")

    ' The addend is read from the AdditionDoublesOptions element written above.
    Dim navigator As System.Xml.XPath.XPathNodeIterator = _
      iterator.Current.SelectChildren("AdditionDoublesOptions", "http://www.gamemaker.example")
    navigator.MoveNext()
    Me.Addend.ReadProperties(navigator.Clone)
  End Sub

#End Region

End Class
