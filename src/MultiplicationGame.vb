' Builds multiplication questions for the game and holds the options that shape them.
' GetProperties puts the common Game options and the Multiplicand and Multiplier settings into one
' SmartPropertyGrid category. AcquireData calls GenerateData, which draws two numbers per question
' from the two ranges, redraws to avoid duplicate questions, formats the numbers and multiplies
' them; each result becomes a clue and an answer. WriteProperties nests the game and both settings
' objects in one MultiplicationOptions element, and ReadProperties finds that element again to
' restore them. The Multiplicand and Multiplier classes share one shape: bounds, a distribution,
' grid rows and XML persistence.
Option Explicit On 
Option Strict On

Imports System.Globalization
Imports System.Xml
Imports System.Xml.XPath
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports VisualHint.SmartPropertyGrid

#Region "MultiplicationGame"

''' <summary>
''' Overrides the grid, data and XML members of Game; the two settings objects are the only state
''' added here.
''' </summary>
Public Class MultiplicationGame
    Inherits Game

#Region " Private Members "

  ''' <summary>
  ''' Both settings objects start with their field defaults, 1 to 9 and Normal, so data can be
  ''' generated before any options are loaded.
  ''' </summary>
  Private _multiplicand As New BasicMultiplicationMultiplicand
  Private _multiplier As New BasicMultiplicationMultiplier

#End Region

#Region " Public Properties "

  ''' <summary>
  ''' Setting a new object changes what GenerateData reads next, but grid rows built earlier stay
  ''' bound to the old object until GetProperties runs again.
  ''' </summary>
  Public Property Multiplicand() As BasicMultiplicationMultiplicand
    Get
      Return _multiplicand
    End Get
    Set(ByVal Value As BasicMultiplicationMultiplicand)
      _multiplicand = Value
    End Set
  End Property

  Public Property Multiplier() As BasicMultiplicationMultiplier
    Get
      Return _multiplier
    End Get
    Set(ByVal Value As BasicMultiplicationMultiplier)
      _multiplier = Value
    End Set
  End Property

#End Region


#Region " User Methods "

  ''' <summary>
  ''' Builds the grid: a root category tagged Category, then the common Game options, then the
  ''' Multiplicand and Multiplier subcategories, appended in that order.
  ''' </summary>
  Public Overrides Sub GetProperties(ByVal propGrid As PropertyGrid)

    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    ' create property enumerators
    Dim catEnum As PropertyEnumerator = Nothing
    Dim propEnum As PropertyEnumerator = Nothing

    ' append root category
    catEnum = propGrid.AppendRootCategory(1, "Basic Multiplication Options")
    catEnum.Property.Tag = PropertyTagEnumeration.Category

    ' GetInitialCommonProperties returns a grid, and the calls that follow use that returned grid.
    propGrid = Me.GetInitialCommonProperties(propGrid, catEnum)

    Me.Multiplicand.GetProperties(propGrid, catEnum, "Multiplicand")
    Me.Multiplier.GetProperties(propGrid, catEnum, "Multiplier")

  End Sub

  ''' <summary>
  ''' Marks the game as having options and gives "multiplication" as its options file name on the
  ''' base class.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    MyBase.HasOptions = True
    MyBase.OptionsFileName = "multiplication"
  End Sub

  ''' <summary>
  ''' Turns each generated group into one GameDataItem: the answer is the solution's formatted value
  ''' and the clue is the two formatted numbers joined by the multiplication symbol and ending in "
  ''' =". For 7 and 8 the clue reads "7", the symbol, "8 =" and the answer holds the formatted 56. A
  ''' NumberOfQuestions of zero gives an empty collection.
  ''' </summary>
  Public Overrides Function AcquireData() As GameDataCollection

    Dim newSet As MyMath.NumberSet = Me.GenerateData(Me.NumberOfQuestions)
    Dim dataCol As New GameDataCollection
    Dim group As MyMath.NumberGroup
    Dim dataItem As GameDataItem

    ' The resource symbol is padded with a space on each side, and equalSymbol adds one space
    ' before "=".
    Dim divisionSymbol As String = " " & My.Resources.SymbolMultiplication & " "
    Dim equalSymbol As String = " ="
    Dim j As Integer

    ' GenerateData adds exactly NumberOfQuestions groups, so this loop makes one item per
    ' question.
    For j = 0 To newSet.Groups.Count - 1
      group = newSet.Groups(j)
      dataItem = New GameDataItem
      dataItem.Answer = group.Solution.FormattedValue
      dataItem.Clue = group.Numbers(0).FormattedValue & divisionSymbol & _
          group.Numbers(1).FormattedValue & equalSymbol
      dataCol.Add(dataItem)
    Next

    Return dataCol

  End Function

  ''' <summary>
  ''' Works in four steps: build empty two-number groups, read the options once, draw values group
  ''' by group while avoiding duplicates, then format and solve each group; HasDuplicates records
  ''' whether any duplicate was kept.
  ''' </summary>
  Private Function GenerateData(ByVal numberOfItems As Integer) As MyMath.NumberSet

    Dim numbers As New MyMath.NumberSet
    Dim group As MyMath.NumberGroup
    Dim number1 As MyMath.Number
    Dim number2 As MyMath.Number
    Dim newGroup As MyMath.NumberGroup
    Dim multiplicandRanges As MyCollections.TCollection(Of MyMath.DigitRange)
    Dim multiplierRanges As MyCollections.TCollection(Of MyMath.DigitRange)
    Dim multiplicandDistribution As DistributionEnumeration
    Dim multiplierDistribution As DistributionEnumeration
    ' Counts groups still duplicated after every attempt; only whether it is above zero is used,
    ' to set HasDuplicates.
    Dim duplicateCount As Integer
    Dim tries As Integer
    ' Starts at 0 and rises by one after each group, and is passed with the current group to
    ' CheckForDuplicates.
    Dim groupIndex As Integer
    Dim i As Integer

    ' Populate the array
    For i = 0 To numberOfItems - 1

      ' Each group gets exactly two Numbers, index 0 for the multiplicand and index 1 for the
      ' multiplier; all later code relies on these two positions.
      newGroup = New MyMath.NumberGroup
      number1 = New MyMath.Number
      newGroup.Numbers.Add(number1)
      number1 = New MyMath.Number
      newGroup.Numbers.Add(number1)
      numbers.Groups.Add(newGroup)

    Next

    ' The options are copied into locals once, so every group in this run uses the same bounds and
    ' distributions.
    Dim multiplicandLow As Long = Me.Multiplicand.RangeLow
    Dim multiplierLow As Long = Me.Multiplier.RangeLow
    Dim multiplicandHigh As Long = Me.Multiplicand.RangeHigh
    Dim multiplierHigh As Long = Me.Multiplier.RangeHigh

    multiplicandDistribution = Me.Multiplicand.Distribution
    multiplierDistribution = Me.Multiplier.Distribution

    ' don't allow the user to set the low end of the range higher than the high end
    multiplicandLow = MyMath.NumberSet.CheckMinValue(multiplicandLow, multiplicandHigh)
    multiplierLow = MyMath.NumberSet.CheckMinValue(multiplierLow, multiplierHigh)

    ' set the ranges from which we will draw the numbers
    multiplicandRanges = MyMath.Utilities.SetRanges(multiplicandLow, multiplicandHigh)
    multiplierRanges = MyMath.Utilities.SetRanges(multiplierLow, multiplierHigh)

    ' iterate through set, setting values and making sure there are no duplicate groups
    For Each group In numbers.Groups

      ' set references to the numbers in the group
      number1 = group.Numbers(0)
      number2 = group.Numbers(1)

      ' tries restarts at 0 for each group, and the loop runs while tries <= 1000, so a group gets
      ' up to 1001 draws; if the draw made at tries = 1000 still duplicates, duplicateCount rises,
      ' tries becomes 1001, the loop ends and those values are kept.
      tries = 0

      ' try up to 1,000 times to avoid clumsy situations (for example: all of which are "7 x 7") but don't get stuck forever
      Do

        ' The numbers are the same objects held in the set, so each redraw is what the duplicate
        ' check sees next.
        number1.GeneratedValue = MyMath.Utilities.GetRandomLong(multiplicandLow, multiplicandHigh, multiplicandDistribution, multiplicandRanges)
        number2.GeneratedValue = MyMath.Utilities.GetRandomLong(multiplierLow, multiplierHigh, multiplierDistribution, multiplierRanges)

        ' if we don't find a duplicate group, quit trying and move on
        If Not numbers.CheckForDuplicates(groupIndex, group) Then Exit Do

        ' otherwise, increase our duplicate count, try again to make a better game
        If tries = 1000 Then duplicateCount += 1

        ' increase ours tries, in a loop to generate a non-duplicate group
        tries += 1

      Loop While tries <= 1000

      ' increase our group index
      groupIndex += 1

      ' create a displayed value
      Me.FormatNumbers(group)

      ' calculate the solution
      Me.CalculateSolution(group)

    Next

    ' indicate if the final set has duplicates
    If duplicateCount > 0 Then HasDuplicates = True Else HasDuplicates = False

    ' Each returned group has been formatted and then solved, in that order, inside the loop.
    Return numbers

  End Function

  ''' <summary>
  ''' Sets the display options of both numbers alike: not rounded, decimal padding on, not currency,
  ''' then applies them.
  ''' </summary>
  Private Sub FormatNumbers(ByVal numberGroup As MyMath.NumberGroup)
    ' these values will always be whole numbers, but we still want 0 padded on the right
    numberGroup.Numbers(0).ModifiedValue = numberGroup.Numbers(0).GeneratedValue
    numberGroup.Numbers(0).Rounded = False
    numberGroup.Numbers(0).DecimalPadding = True
    numberGroup.Numbers(0).Currency = False
    numberGroup.Numbers(0).SetDecimalFormatting()

    numberGroup.Numbers(1).ModifiedValue = numberGroup.Numbers(1).GeneratedValue
    numberGroup.Numbers(1).Rounded = False
    numberGroup.Numbers(1).DecimalPadding = True
    numberGroup.Numbers(1).Currency = False
    numberGroup.Numbers(1).SetDecimalFormatting()
  End Sub

  ''' <summary>
  ''' Runs after FormatNumbers for the same group, so both numbers have had their formatting step
  ''' before their DecimalValue is read.
  ''' </summary>
  Private Sub CalculateSolution(ByVal numberGroup As MyMath.NumberGroup)

    Dim num1 As MyMath.Number = numberGroup.Numbers(0)
    Dim num2 As MyMath.Number = numberGroup.Numbers(1)

    ' The product of the two DecimalValues, for example 12 and 9 giving 108, is formatted here
    ' before AcquireData reads it.
    numberGroup.Solution.DecimalValue = num1.DecimalValue * num2.DecimalValue
    numberGroup.Solution.SetFormatting()

  End Sub

  ''' <summary>
  ''' Opens one MultiplicationOptions element in the zallalor namespace, writes the game's own
  ''' properties, then Multiplicand and Multiplier inside it; the end call closes it, so all three
  ''' stay nested, the layout ReadProperties expects.
  ''' </summary>
  Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
    If writer IsNot Nothing Then
      writer.WriteStartElement("MultiplicationOptions", "http://www.zallalor.com")
      writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
      writer = Me.Multiplicand.WriteProperties(writer)
      writer = Me.Multiplier.WriteProperties(writer)
      writer.WriteEndElement()
    End If
    Return writer
  End Function

  ''' <summary>
  ''' Reads the game's own properties first, then finds the child MultiplicationOptions element and
  ''' lets each settings object read from there.
  ''' </summary>
  Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)

    XmlUtilities.ReadProperties(iterator, Me, "MultiplicationOptions")

    ' Name and namespace match what WriteProperties writes, so the element written there is the
    ' one found here.
    Dim subIterator As XPathNodeIterator = iterator.Current.SelectChildren("MultiplicationOptions", "http://www.zallalor.com")
    ' MoveNext puts the iterator on the first match; it has to come before Clone so the copy
    ' starts on that element.
    subIterator.MoveNext()
    ' The one positioned copy goes to both readers, each of which is called with its own element
    ' name.
    Dim childIter As XPathNodeIterator = subIterator.Clone()

    Me.Multiplicand.ReadProperties(childIter)

    Me.Multiplier.ReadProperties(childIter)

  End Sub

#End Region


End Class

#End Region


#Region "BasicMultiplicationMultiplicand class"

''' <summary>
''' Settings for the multiplicand: bounds defaulting to 1 and 9 that accept 0 to 999, and a
''' distribution, shown in the grid and saved as "Multiplicand".
''' </summary>
Public Class BasicMultiplicationMultiplicand
  Implements ICloneable


#Region " Private Members "

  Private _rangeHigh As Long = 9
  Private _rangeLow As Long = 1
  Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal

#End Region


#Region " Public Constructors "

  ''' <summary>
  ''' All fields are value types, so the MemberwiseClone copy can be changed without affecting this
  ''' instance.
  ''' </summary>
  Public Function Clone() As Object Implements System.ICloneable.Clone
    Dim c As BasicMultiplicationMultiplicand
    c = DirectCast(MemberwiseClone(), BasicMultiplicationMultiplicand)
    Return c
  End Function

#End Region


#Region " Public Properties "

  ''' <summary>
  ''' Zero is allowed, so zero can be chosen in the grid.
  ''' </summary>
  <System.ComponentModel.Browsable(True), PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), 0L, 999L)> _
  Public Property RangeHigh() As Long
    Get
      Return _rangeHigh
    End Get
    Set(ByVal Value As Long)
      _rangeHigh = Value
    End Set
  End Property


  <System.ComponentModel.Browsable(True), PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), 0L, 999L)> _
  Public Property RangeLow() As Long
    Get
      Return _rangeLow
    End Get
    Set(ByVal Value As Long)
      _rangeLow = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
  Public Property Distribution() As DistributionEnumeration
    Get
      Return _distribution
    End Get
    Set(ByVal Value As DistributionEnumeration)
      _distribution = Value
    End Set
  End Property

#End Region

#Region " Public Methods "

  ''' <summary>
  ''' Binds a caller-named subcategory's rows to this object by property-name strings, which must
  ''' match the property names.
  ''' </summary>
  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal categoryEnum As PropertyEnumerator, ByVal subcategoryName As String)

    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    ' create property enumerators
    Dim subCatEnum As PropertyEnumerator = Nothing
    Dim propEnum As PropertyEnumerator = Nothing

    ' append subcategory/property
    subCatEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

    ' create a range string for property comments
    Dim rangeString As String = 0.ToString("N0", System.Globalization.CultureInfo.CurrentCulture) & " to " & 999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

    'append properties, name them according to their value property name, add a comment
    propEnum = propGrid.AppendProperty(subCatEnum, 1, "Range High", Me, "RangeHigh", "")
    ' rangeString repeats the validator's 0 and 999 by hand and needs changing with it.
    propEnum.Property.Comment = "Sets the high end of the value range. Valid values: " & rangeString
    propEnum.Property.Tag = PropertyTagEnumeration.Generate


    ' the following is redundant, used for consistency, and it could be removed
    propEnum = propGrid.AppendProperty(subCatEnum, 1, "Range Low", Me, "RangeLow", "")
    propEnum.Property.Comment = "Sets the low end of the value range. Valid values: " & rangeString
    propEnum.Property.Tag = PropertyTagEnumeration.Generate

    ' add radio button look for better graphical display
    propEnum = propGrid.AppendProperty(subCatEnum, 3, "Distribution", Me, "Distribution", "")
    propEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
    propEnum.Property.Value.Look = New PropertyRadioButtonLook()
    ' One row of height per displayed value gives each radio choice its own line.
    propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues().Length

    propEnum.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
    propEnum.Property.Tag = PropertyTagEnumeration.Generate

  End Sub

  ''' <summary>
  ''' The name "Multiplicand" must match the one ReadProperties uses for the saved value to be found
  ''' again.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
    If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Multiplicand")
    Return writer
  End Function


  ''' <summary>
  ''' Always returns True, whether or not a "Multiplicand" value was present.
  ''' </summary>
  Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

    XmlUtilities.ReadProperties(iterator, Me, "Multiplicand")

    Return True

  End Function

#End Region

End Class

#End Region

#Region "BasicMultiplicationMultiplier class"

''' <summary>
''' Settings for the multiplier, with the same defaults and 0 to 999 limits as the multiplicand,
''' saved under "Multiplier".
''' </summary>
Public Class BasicMultiplicationMultiplier
  Implements ICloneable


#Region " Private Members "

  Private _rangeHigh As Long = 9
  Private _rangeLow As Long = 1
  Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal

#End Region


#Region " Public Constructors "

  ''' <summary>
  ''' The copy shares no state with the original, since every field is a Long or an enum.
  ''' </summary>
  Public Function Clone() As Object Implements System.ICloneable.Clone
    Dim c As BasicMultiplicationMultiplier
    c = DirectCast(MemberwiseClone(), BasicMultiplicationMultiplier)
    Return c
  End Function

#End Region


#Region " Public Properties "

  ''' <summary>
  ''' Zero passes the validator, so zero can be set from the grid.
  ''' </summary>
  <System.ComponentModel.Browsable(True), PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), 0L, 999L)> _
  Public Property RangeHigh() As Long
    Get
      Return _rangeHigh
    End Get
    Set(ByVal Value As Long)
      _rangeHigh = Value
    End Set
  End Property


  <System.ComponentModel.Browsable(True), PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), 0L, 999L)> _
  Public Property RangeLow() As Long
    Get
      Return _rangeLow
    End Get
    Set(ByVal Value As Long)
      _rangeLow = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
  Public Property Distribution() As DistributionEnumeration
    Get
      Return _distribution
    End Get
    Set(ByVal Value As DistributionEnumeration)
      _distribution = Value
    End Set
  End Property

#End Region

#Region " Public Methods "

  ''' <summary>
  ''' GenerateData reads this object's values through the Multiplier property.
  ''' </summary>
  Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal categoryEnum As PropertyEnumerator, ByVal subcategoryName As String)

    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    ' create property enumerators
    Dim subCatEnum As PropertyEnumerator = Nothing
    Dim propEnum As PropertyEnumerator = Nothing

    ' append subcategory/property
    subCatEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

    ' create a range string for property comments
    Dim rangeString As String = 0.ToString("N0", System.Globalization.CultureInfo.CurrentCulture) & " to " & 999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

    'append properties, name them according to their value property name, add a comment
    propEnum = propGrid.AppendProperty(subCatEnum, 1, "Range High", Me, "RangeHigh", "")
    ' The text prints "0 to 999" and is kept in step with the validator attribute by hand.
    propEnum.Property.Comment = "Sets the high end of the value range. Valid values: " & rangeString
    propEnum.Property.Tag = PropertyTagEnumeration.Generate


    ' the following is redundant, used for consistency, and it could be removed
    propEnum = propGrid.AppendProperty(subCatEnum, 1, "Range Low", Me, "RangeLow", "")
    propEnum.Property.Comment = "Sets the low end of the value range. Valid values: " & rangeString
    propEnum.Property.Tag = PropertyTagEnumeration.Generate

    ' add radio button look for better graphical display
    propEnum = propGrid.AppendProperty(subCatEnum, 3, "Distribution", Me, "Distribution", "")
    propEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
    propEnum.Property.Value.Look = New PropertyRadioButtonLook()
    ' The row height is multiplied by the number of displayed values, so each choice has its own
    ' line.
    propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues().Length

    propEnum.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
    propEnum.Property.Tag = PropertyTagEnumeration.Generate

  End Sub

  ''' <summary>
  ''' A Nothing writer is returned as is, with nothing written.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
    If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Multiplier")
    Return writer
  End Function


  ''' <summary>
  ''' The result is True in every case, so it cannot signal a missing "Multiplier" value.
  ''' </summary>
  Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

    XmlUtilities.ReadProperties(iterator, Me, "Multiplier")

    Return True

  End Function

#End Region

End Class

#End Region
