Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports ZallaLor.SchoolhouseBingo3.Enumerations

''' <summary>
''' Builds whole-number division items. Index 0 is the divisor and index 1 is the dividend, and
''' the dividend is always generated as divisor times quotient.
''' </summary>
Public Class DivisionGame : Inherits Game

  Private _divisor As BasicDivisionDivisor = New BasicDivisionDivisor
  Public Property Divisor() As BasicDivisionDivisor
    Get
      Return _divisor
    End Get
    Set(ByVal Value As BasicDivisionDivisor)
      _divisor = Value
    End Set
  End Property

  Private _quotient As BasicDivisionQuotient = New BasicDivisionQuotient
  Public Property Quotient() As BasicDivisionQuotient
    Get
      Return _quotient
    End Get
    Set(ByVal Value As BasicDivisionQuotient)
      _quotient = Value
    End Set
  End Property

  Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    ' Create a PropertyEnumerator, which contains the 
    ' commands that specify new categories or properties.
    Dim propEnum1 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
    Dim propEnum2 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

    ' Create a category.
    propEnum1 = propGrid.AppendRootCategory(1, "Basic Division Options")

    ' Set Tag property of the category.
    propEnum1.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    ' Call routine to retrieve common property information.
    propGrid = Me.GetInitialCommonProperties(propGrid, propEnum1)

    ' Retrieve properties from child objects.
    Me.Divisor.GetProperties(propGrid, propEnum1, "Divisor")
    Me.Quotient.GetProperties(propGrid, propEnum1, "Quotient")
  End Sub

  Public Sub New()
    Me.HasOptions = True
    Me.OptionsFileName = "division"
  End Sub

#Region "Data Generation"

  Public Overrides Function AcquireData() As GameDataCollection
    Dim numberSet As NumberSet = GenerateData(Me.NumberOfQuestions)
    Dim gameData As New GameDataCollection
    Dim gameDataItem As GameDataItem

    ' Set the operand and solution symbols.
    Dim operand As String = " " + My.Resources.SymbolDivision + " "
    Dim solution As String = " ="

    ' Convert the NumberSet collection to a GameDataCollection.
    For i As Integer = 0 To numberSet.Groups.Count - 1
      ' The clue lists the dividend (index 1) before the divisor (index 0), which is the reverse
      ' of the storage order.
      gameDataItem = New GameDataItem

      ' All we need to add are the answers, clues, and possible answers.
      gameDataItem.Answer = numberSet.Groups(i).Solution.FormattedValue

      ' Set the clue.
      gameDataItem.Clue = numberSet.Groups(i).Numbers(1).FormattedValue + operand + numberSet.Groups(i).Numbers(0).FormattedValue + solution

      ' Add to the game data collection.
      gameData.Add(gameDataItem)
    Next

    Return gameData
  End Function

  ''' <summary>
  ''' The quotient range drives the answer, while the divisor range drives the shown operand. The
  ''' dividend is derived from both and has no range of its own.
  ''' </summary>
  Private Function GenerateData(ByVal numberOfItems As Integer) As NumberSet
    ' Get the number ranges from string values.
    Dim inputCollection1 As TCollection(Of DigitRange)
    Dim inputCollection2 As TCollection(Of DigitRange)

    ' Get the other criteria.
    Dim type1 As DistributionEnumeration
    Dim type2 As DistributionEnumeration

    ' Check duplicates variable.
    Dim c As Integer
    Dim duplicates As Integer

    ' Declare other variables.
    Dim counter As Integer
    Dim rangeHigh1 As Long, rangeLow1 As Long
    Dim rangeHigh2 As Long, rangeLow2 As Long

    ' Number variables.
    Dim number As Number, number1 As Number, number2 As Number
    Dim numberGroup As NumberGroup

    ' Declare a set to hold number values.
    Dim numberSet As New NumberSet

    '
    ' Instantiate number pairs and add to the set.
    '
    For i As Integer = 0 To numberOfItems - 1

      ' Create a new number group.
      numberGroup = New NumberGroup

      ' Create a number object for the divisor.
      number = New Number
      numberGroup.Numbers.Add(number)

      ' Create a number object for the dividend.
      number = New Number
      numberGroup.Numbers.Add(number)

      ' Add the group to the number set.
      numberSet.Groups.Add(numberGroup)

    Next

    '
    ' Assign random values to all the numbers, avoiding duplicates.
    '

    ' Set local variables from the criteria for convenience.
    rangeLow1 = Me.Divisor.RangeLow
    rangeLow2 = Me.Quotient.RangeLow
    rangeHigh1 = Me.Divisor.RangeHigh
    rangeHigh2 = Me.Quotient.RangeHigh
    type1 = Me.Divisor.Distribution
    type2 = Me.Quotient.Distribution

    ' Reset the duplicate counter.
    duplicates = 0

    ' Check data to avoid exceptions.
    rangeLow1 = NumberSet.CheckMinValue(rangeLow1, rangeHigh1)
    rangeLow2 = NumberSet.CheckMinValue(rangeLow2, rangeHigh2)

    '
    ' Generate the digits to be used in the Numbers.
    '
    inputCollection1 = MyMath.Utilities.SetRanges(rangeLow1, rangeHigh1)
    inputCollection2 = MyMath.Utilities.SetRanges(rangeLow2, rangeHigh2)

    '
    ' Generate random numbers for each group.
    '
    For Each numberObject As NumberGroup In numberSet.Groups

      ' Get the group members.
      number1 = numberObject.Numbers(0)
      number2 = numberObject.Numbers(1)

      ' Keep generating new numbers until a unique group is created.
      counter = 0
      ' This retry loop works the same way as the addition one. It makes at most 1,001 draws,
      ' and a group still duplicated after that is kept and counted.
      Do
        number1.GeneratedValue = _
          MyMath.Utilities.GetRandomLong(rangeLow1, rangeHigh1, type1, inputCollection1)
        Dim generatedValue As Long = _
          MyMath.Utilities.GetRandomLong(rangeLow2, rangeHigh2, type2, inputCollection2)
        ' Because the dividend is built this way, every problem divides exactly. For example,
        ' divisor 7 and quotient 6 give 42, with the clue "42 ÷ 7 =" and the answer 6.
        number2.GeneratedValue = number1.GeneratedValue * generatedValue

        ' Quit if unique group created.
        If Not numberSet.CheckForDuplicates(c, numberObject) Then Exit Do

        ' Increment the duplicate counter.
        If counter = 1000 Then
          duplicates += 1
        End If

        ' Increment the counter.
        counter += 1
        If counter > 1000 Then Exit Do
      Loop

      ' Format the numbers.
      Me.FormatNumbers(numberObject)

      ' Solve the problems.
      Me.CalculateSolution(numberObject)

      ' Increment the member.
      c += 1

    Next

    ' Set the duplicate message.
    If duplicates > 0 Then
      Me.HasDuplicates = True
    Else
      Me.HasDuplicates = False
    End If

    Return numberSet

  End Function

  Private Sub FormatNumbers(ByVal numberGroup As NumberGroup)
    ' Pass the rounding option from the UI.
    numberGroup.Numbers(0).ModifiedValue = CDec(numberGroup.Numbers(0).GeneratedValue)
    numberGroup.Numbers(0).Rounded = False
    numberGroup.Numbers(0).DecimalPadding = True
    numberGroup.Numbers(0).Currency = False

    ' Set decimal formatting.
    numberGroup.Numbers(0).SetDecimalFormatting()

    ' Pass the rounding option from the UI.
    numberGroup.Numbers(1).ModifiedValue = CDec(numberGroup.Numbers(1).GeneratedValue)
    numberGroup.Numbers(1).Rounded = False
    numberGroup.Numbers(1).DecimalPadding = True
    numberGroup.Numbers(1).Currency = False

    ' Set decimal formatting.
    numberGroup.Numbers(1).SetDecimalFormatting()
  End Sub

  Private Sub CalculateSolution(ByVal numberGroup As NumberGroup)
    ' Get the values from the group.
    Dim number As Number = numberGroup.Numbers(0)
    Dim number1 As Number = numberGroup.Numbers(1)

    ' Solve the problem using formatted objects.
    If number.DecimalValue = 0 Then
      ' A zero divisor yields a dividend of 0, and the answer is set to 0 here because integer
      ' division by zero would throw.
      numberGroup.Solution.DecimalValue = 0
    Else
      ' The integer division is exact, because the dividend is a multiple of the divisor. The
      ' result is therefore the quotient that was drawn.
      numberGroup.Solution.DecimalValue = _
        CDec(CLng(number1.DecimalValue) \ CLng(number.DecimalValue))
    End If

    ' Set the formatting on the solution.
    numberGroup.Solution.SetFormatting()

  End Sub

#End Region

#Region "XML"

  ''' <summary>
  ''' The element names "DivisionOptions", and those used by the child writers, must match what
  ''' ReadProperties selects.
  ''' </summary>
  Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
    If writer Is Nothing Then
      Return writer
    End If

    ' Write the headers.
    writer.WriteStartElement("DivisionOptions", "http://www.gamemaker.example")

    ' Write properties.
    writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

    ' Write properties of containers.
    writer = Me.Divisor.WriteProperties(writer)
    writer = Me.Quotient.WriteProperties(writer)

    ' End the game element.
    writer.WriteEndElement()

    Return writer
  End Function

  Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
    ' Load properties.
    XmlUtilities.ReadProperties(iterator, Me, "DivisionOptions")

    ' Load subordinate properties.
    Dim navigator As System.Xml.XPath.XPathNodeIterator = _
      iterator.Current.SelectChildren("DivisionOptions", "http://www.gamemaker.example")

    navigator.MoveNext()

    Dim propNavigator As System.Xml.XPath.XPathNodeIterator = navigator.Clone

    ' Load child elements.
    Me.Divisor.ReadProperties(propNavigator)
    Me.Quotient.ReadProperties(propNavigator)
  End Sub

#End Region
End Class
