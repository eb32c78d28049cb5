' Builds the data for an addition game: GenerateData makes one two-number group per question,
' fills each with random addends and keeps retrying to avoid duplicate groups, then formats the
' numbers and stores their sum, and AcquireData turns every group into a clue and answer item. The
' three option objects (Addend1, Addend2, LimitSums) hold the settings that GenerateData reads
' once at the start of each run. Each option object also adds its settings to a SmartPropertyGrid
' and saves or loads them through XmlUtilities. WriteProperties and ReadProperties both visit the
' children in the same order: Addend1, Addend2, LimitSums.
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports ZallaLor.SchoolhouseBingo3.Enumerations

''' <summary>
''' Game subclass whose AcquireData, GetProperties, WriteProperties and ReadProperties overrides are
''' driven by the three option objects below.
''' </summary>
Public Class AdditionGame : Inherits Game

  ''' <summary>
  ''' Starts with a default instance, so GenerateData, GetProperties and the XML methods can use it
  ''' at once; they would fail with a NullReferenceException only if the setter were given Nothing.
  ''' </summary>
  Private _addend1 As BasicAdditionAddend1 = New BasicAdditionAddend1
  Public Property Addend1() As BasicAdditionAddend1
    Get
      Return _addend1
    End Get
    Set(ByVal Value As BasicAdditionAddend1)
      _addend1 = Value
    End Set
  End Property

  Private _addend2 As BasicAdditionAddend2 = New BasicAdditionAddend2
  Public Property Addend2() As BasicAdditionAddend2
    Get
      Return _addend2
    End Get
    Set(ByVal Value As BasicAdditionAddend2)
      _addend2 = Value
    End Set
  End Property

  Private _limitSums As BasicAdditionLimitSums = New BasicAdditionLimitSums
  Public Property LimitSums() As BasicAdditionLimitSums
    Get
      Return _limitSums
    End Get
    Set(ByVal Value As BasicAdditionLimitSums)
      _limitSums = Value
    End Set
  End Property

  ''' <summary>
  ''' Adds one root category, then the inherited common properties, then one subcategory per option
  ''' object, in display order Addend 1, Addend 2, Limit Sums.
  ''' </summary>
  Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
    ' Stops before any grid call, because every later step dereferences propGrid.
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    ' Create a PropertyEnumerator, which contains the 
    ' commands that specify new categories or properties.
    Dim propEnum1 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
    Dim propEnum2 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

    ' Create a category.
    propEnum1 = propGrid.AppendRootCategory(1, "Basic Addition Options")

    ' Set Tag property of the category.
    propEnum1.Property.Tag = Enumerations.PropertyTagEnumeration.Category

    ' Call routine to retrieve common property information.
    propGrid = Me.GetInitialCommonProperties(propGrid, propEnum1)

    ' Retrieve properties from child objects.
    Me.Addend1.GetProperties(propGrid, propEnum1, "Addend 1")
    Me.Addend2.GetProperties(propGrid, propEnum1, "Addend 2")
    Me.LimitSums.GetProperties(propGrid, propEnum1, "Limit Sums")
  End Sub

  ''' <summary>
  ''' Sets two inherited members: the flag that says this game has options, and the options file
  ''' name "addition".
  ''' </summary>
  Public Sub New()
    Me.HasOptions = True
    Me.OptionsFileName = "addition"
  End Sub

#Region "Data Generation"

  ''' <summary>
  ''' The result has one item per number group, in the same order. For addends 3 and 4 the clue
  ''' reads "3 + 4 =" and the answer is the solution's formatted text for 7.
  ''' </summary>
  Public Overrides Function AcquireData() As GameDataCollection
    Dim numberSet As NumberSet = GenerateData(Me.NumberOfQuestions)
    Dim gameData As New GameDataCollection
    Dim gameDataItem As GameDataItem

    ' Convert the number sets to game data items.
    For i As Integer = 0 To numberSet.Groups.Count - 1
      gameDataItem = New GameDataItem

      ' All we need to add are the answers, clues, and possible answers.
      gameDataItem.Answer = numberSet.Groups(i).Solution.FormattedValue

      ' Set the clue.
      gameDataItem.Clue = numberSet.Groups(i).Numbers(0).FormattedValue & " + " & numberSet.Groups(i).Numbers(1).FormattedValue & " ="

      ' Add to the game data collection.
      gameData.Add(gameDataItem)
    Next

    Return gameData
  End Function

  ''' <summary>
  ''' Works in two passes: it first allocates numberOfItems empty groups of two numbers each, then
  ''' fills them one by one. Each group is tested with CheckForDuplicates, which receives the
  ''' running index c of the current group. Zero or a negative count leaves the set empty, and the
  ''' method still resets HasDuplicates.
  ''' </summary>
  Private Function GenerateData(ByVal numberOfItems As Integer) As NumberSet
    ' Get the number ranges from string values.
    Dim inputCollection1 As TCollection(Of DigitRange)
    Dim inputCollection2 As TCollection(Of DigitRange)

    ' Get the other criteria.
    Dim type1 As DistributionEnumeration
    Dim type2 As DistributionEnumeration

    ' Check duplicates variable.
    Dim duplicates As Integer

    ' Declare other variables.
    Dim c As Integer, counter As Integer
    Dim rangeHigh1 As Long, rangeLow1 As Long
    Dim rangeHigh2 As Long, rangeLow2 As Long
    ' These sum values are Integer while the addend bounds are Long, so the clamping below
    ' converts the bounds with CInt.
    Dim sum As Integer, sumMin As Integer, sumMax As Integer

    ' Number variables.
    Dim number As Number
    Dim numberGroup As NumberGroup

    ' Declare a set to hold number values.
    Dim numberSet As New NumberSet

    '
    ' Instantiate number pairs and add to the set.
    '
    For i As Integer = 0 To numberOfItems - 1

      ' Create a new number group.
      numberGroup = New NumberGroup

      ' Create a number object for the first addend.
      number = New Number
      numberGroup.Numbers.Add(number)

      ' Create a number object for the second addend.
      number = New Number
      numberGroup.Numbers.Add(number)

      ' Add the group to the number set.
      numberSet.Groups.Add(numberGroup)

    Next

    '
    ' Assign random values to all the numbers, avoiding duplicates.
    '

    ' Set local variables from the criteria for convenience.
    rangeLow1 = Me.Addend1.RangeLow
    ' The settings are copied once per call, so changes made while the loop runs have no effect
    ' until the next call.
    rangeLow2 = Me.Addend2.RangeLow
    rangeHigh1 = Me.Addend1.RangeHigh
    rangeHigh2 = Me.Addend2.RangeHigh
    type1 = Me.Addend1.Distribution
    type2 = Me.Addend2.Distribution
    sumMin = Me.LimitSums.MinimumSum
    sumMax = Me.LimitSums.MaximumSum

    ' Declare and instantiate other variables.
    Dim random As New Random

    ' Check data to avoid exceptions.
    rangeLow1 = NumberSet.CheckMinValue(rangeLow1, rangeHigh1)
    rangeLow2 = NumberSet.CheckMinValue(rangeLow2, rangeHigh2)
    sumMin = NumberSet.CheckMinValue(sumMin, sumMax)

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
      Dim number1 As Number = numberObject.Numbers(0)
      Dim number2 As Number = numberObject.Numbers(1)

      ' Keep generating new numbers until a unique group is created.
      counter = 0
      Do
        ' First number.
        If Not Me.LimitSums.Limit Then
          number1.GeneratedValue = _
            MyMath.Utilities.GetRandomLong(rangeLow1, rangeHigh1, type1, inputCollection1)
          number2.GeneratedValue = _
            MyMath.Utilities.GetRandomLong(rangeLow2, rangeHigh2, type2, inputCollection2)
        Else
          ' Assign random number.

          Dim limitedRange1High As Long = GetLimitedRangeValue(CInt(rangeHigh1), sumMax)
          ' A low bound above sumMax is also lowered to sumMax. Example: low 7 with sumMax 5
          ' becomes 5.
          Dim limitedRange1Low As Long = GetLimitedRangeValue(CInt(rangeLow1), sumMax)

          Dim limitedRange2High As Long = GetLimitedRangeValue(CInt(rangeHigh2), sumMax)
          Dim limitedRange2Low As Long = GetLimitedRangeValue(CInt(rangeLow2), sumMax)

          ' Generate values that will produce a sum within limits.
          Dim isLimited As Boolean = False
          ' Makes up to 101 tries (0 To 100) to draw a pair whose sum lies in [sumMin, sumMax].
          ' Example: sumMin 15 with both ranges 1 to 9; 3 + 4 = 7 is rejected and drawn again,
          ' while 9 + 8 = 17 is accepted.
          For i As Integer = 0 To 100
            number1.GeneratedValue = MyMath.Utilities.GetRandomLong(limitedRange1Low, limitedRange1High, type1, inputCollection1)
            number2.GeneratedValue = MyMath.Utilities.GetRandomLong(limitedRange2Low, limitedRange2High, type2, inputCollection2)

            ' Both bounds are inclusive; the non-short-circuit And evaluates both sides, which has
            ' no side effects here.
            If number1.GeneratedValue + number2.GeneratedValue <= sumMax And _
              number1.GeneratedValue + number2.GeneratedValue >= sumMin Then
              isLimited = True
              Exit For
            End If
          Next
          ' When every try missed, it picks the sum first and then splits it, which always lands
          ' inside the limits but ignores the addend ranges and distributions. Example: sum 12,
          ' number1 drawn from 0 to 12 as 5, so number2 is 7. Either addend can be 0.
          If Not isLimited Then
            ' Create values to satisfy sum limits if the algorithm above fails.
            sum = random.Next(sumMin, sumMax + 1)
            number1.GeneratedValue = random.Next(sum + 1)
            number2.GeneratedValue = sum - number1.GeneratedValue
          End If
        End If

        ' Quit if unique group created.
        If Not numberSet.CheckForDuplicates(c, numberObject) Then Exit Do

        ' Increment the duplicate counter.
        If counter = 1000 Then
          ' The group counts as a lasting duplicate only on the last allowed attempt, when counter
          ' is 1000.
          duplicates += 1
        End If

        ' Increment the counter.
        counter += 1
        ' Trace: counter runs 0 to 1000, which allows 1001 attempts. If the 1001st attempt is
        ' still a duplicate, duplicates goes up by one, counter becomes 1001, and the loop ends
        ' with the duplicate values kept in the group.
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
      ' True when at least one group still matched another after its retries ran out.
      Me.HasDuplicates = True
    Else
      Me.HasDuplicates = False
    End If

    Return numberSet

  End Function

  ''' <summary>
  ''' Copies each generated Long into ModifiedValue as a Decimal, turns rounding and currency off
  ''' and decimal padding on, then calls SetDecimalFormatting. GenerateData calls this before
  ''' CalculateSolution, which reads each number's DecimalValue rather than GeneratedValue.
  ''' </summary>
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

  ''' <summary>
  ''' Adds the two DecimalValues into the solution, then calls SetFormatting on it. AcquireData uses
  ''' the solution's FormattedValue as the answer, so formatting has to happen here.
  ''' </summary>
  Private Sub CalculateSolution(ByVal numberGroup As NumberGroup)
    ' Get the values from the group.
    Dim number1 As Number = numberGroup.Numbers(0)
    Dim number2 As Number = numberGroup.Numbers(1)

    ' Solve the problem using formatted objects.
    numberGroup.Solution.DecimalValue = number1.DecimalValue + number2.DecimalValue

    ' Set the formatting on the solution.
    numberGroup.Solution.SetFormatting()

  End Sub

  ''' <summary>
  ''' Returns the smaller of the two values. Example: (9, 5) gives 5, and (3, 5) gives 3.
  ''' </summary>
  Private Shared Function GetLimitedRangeValue(ByVal currentValue As Integer, ByVal limitedValue As Integer) As Integer
    If currentValue > limitedValue Then
      Return limitedValue
    Else
      Return currentValue
    End If
  End Function

#End Region

#Region "XML"

  ''' <summary>
  ''' A Nothing writer is returned unchanged without writing anything. Otherwise it opens an
  ''' AdditionOptions element in the game namespace, writes this object's own properties, writes
  ''' each child's properties inside that element, and closes it.
  ''' </summary>
  Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
    If writer Is Nothing Then
      Return writer
    End If

    ' Write the headers.
    writer.WriteStartElement("AdditionOptions", "http://www.gamemaker.example")

    ' Write properties.
    writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

    ' Write properties of containers.
    writer = Me.Addend1.WriteProperties(writer)
    ' This child order must match the order used in ReadProperties.
    writer = Me.Addend2.WriteProperties(writer)
    writer = Me.LimitSums.WriteProperties(writer)

    ' End the game element.
    writer.WriteEndElement()

    Return writer
  End Function

  ''' <summary>
  ''' First reads this object's own properties, then moves to the AdditionOptions child of the
  ''' current node and passes one cloned iterator to every child. Each child looks up its own
  ''' element name through XmlUtilities.
  ''' </summary>
  Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
    ' Load properties.
    XmlUtilities.ReadProperties(iterator, Me, "AdditionOptions")

    ' Load subordinate properties.
    Dim navigator As System.Xml.XPath.XPathNodeIterator = _
      iterator.Current.SelectChildren("AdditionOptions", "http://www.gamemaker.example")

    ' A new XPathNodeIterator sits before its first match, so MoveNext is needed to move Current
    ' onto the AdditionOptions element. The Boolean result is not checked.
    navigator.MoveNext()

    ' Clone returns a separate iterator at the same position; it is shared by all three child
    ' reads.
    Dim propNavigator As System.Xml.XPath.XPathNodeIterator = navigator.Clone

    ' Read child elements.
    Me.Addend1.ReadProperties(propNavigator)
    Me.Addend2.ReadProperties(propNavigator)
    Me.LimitSums.ReadProperties(propNavigator)
  End Sub

#End Region

End Class

''' <summary>
''' Range and distribution settings for the first addend. The defaults are 1 to 9 with Normal
''' distribution.
''' </summary>
Public Class BasicAdditionAddend1
#Region "Declarations Section"

  ''' <summary>
  ''' Default high bound 9; GenerateData reads it as rangeHigh1.
  ''' </summary>
  Private _rangeHigh As Long = 9
  ''' <summary>
  ''' Default low bound 1; GenerateData passes it through CheckMinValue before use.
  ''' </summary>
  Private _rangeLow As Long = 1
  Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal

#End Region

#Region "Accessors"
  ''' <summary>
  ''' The grid's MinMax validator limits edits to 0 to 9999; the setter itself accepts any Long,
  ''' including values set from XML.
  ''' </summary>
  <System.ComponentModel.Browsable(True)> _
  <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0L, 9999L)> _
  Public Property RangeHigh() As Long
    Get
      Return _rangeHigh
    End Get
    Set(ByVal Value As Long)
      _rangeHigh = Value
    End Set
  End Property

  <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0L, 9999L)> _
  <System.ComponentModel.Browsable(True)> _
  Public Property RangeLow() As Long
    Get
      Return _rangeLow
    End Get
    Set(ByVal Value As Long)
      _rangeLow = Value
    End Set
  End Property

  ''' <summary>
  ''' The grid shows the two enum values with the labels Normal and Balanced.
  ''' </summary>
  <System.ComponentModel.Browsable(True)> _
  <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
  Public Property Distribution() As DistributionEnumeration
    Get
      Return _distribution
    End Get
    Set(ByVal Value As DistributionEnumeration)
      _distribution = Value
    End Set
  End Property
#End Region

  ''' <summary>
  ''' Adds a subcategory under the given parent, then three properties bound by name to this
  ''' instance: Range High, Range Low and Distribution. All three are tagged Generate. propGrid must
  ''' not be Nothing.
  ''' </summary>
  Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal categoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator, ByVal subcategoryName As String)
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    ' Create a PropertyEnumerator, which contains the 
    ' commands that specify new categories or properties.
    Dim propEnum1 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
    Dim propEnum2 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

    ' Create a category.
    propEnum1 = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

    ' Formats the bounds with the current culture's N0 pattern. Example: under en-US this gives "0
    ' to 9,999".
    Dim validValues As String = 0.ToString("N0", System.Globalization.CultureInfo.CurrentCulture) _
      + " to " & 9999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

    propEnum2 = propGrid.AppendProperty(propEnum1, 1, "Range High", Me, "RangeHigh")
    propEnum2.Property.Comment = "Sets the high end of the value range. Valid values: " & validValues
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate

    propEnum2 = propGrid.AppendProperty(propEnum1, 1, "Range Low", Me, "RangeLow")
    propEnum2.Property.Comment = "Sets the low end of the value range. Valid values: " & validValues
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate

    propEnum2 = propGrid.AppendProperty(propEnum1, 3, "Distribution", Me, "Distribution")
    propEnum2.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
    propEnum2.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyRadioButtonLook
    ' One row per displayed value, so both radio buttons fit (2 rows here).
    propEnum2.Property.HeightMultiplier = propEnum2.Property.Value.GetDisplayedValues.Length
    propEnum2.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate
  End Sub

  ''' <summary>
  ''' A Nothing writer is returned unchanged; otherwise the properties are written under the name
  ''' Addend1.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
    If writer Is Nothing Then
      Return writer
    End If

    writer = XmlUtilities.WriteProperties(writer, Me, "Addend1")

    Return writer
  End Function

  ''' <summary>
  ''' Always returns True, whatever XmlUtilities.ReadProperties finds.
  ''' </summary>
  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
    XmlUtilities.ReadProperties(iterator, Me, "Addend1")
    Return True
  End Function
End Class

''' <summary>
''' Same settings as the first addend's class, plus a Clone method.
''' </summary>
Public Class BasicAdditionAddend2 : Implements ICloneable

#Region "Declarations Section"

  Private _rangeHigh As Long = 9
  Private _rangeLow As Long = 1
  Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal

#End Region

#Region "Methods"

  ''' <summary>
  ''' MemberwiseClone copies the fields. All of them are value types (Long and an enum), so the copy
  ''' does not share state with the original.
  ''' </summary>
  Public Function Clone() As Object Implements System.ICloneable.Clone
    Dim NewDifSet As BasicAdditionAddend2
    NewDifSet = CType(MemberwiseClone(), BasicAdditionAddend2)
    Return NewDifSet
  End Function

#End Region

#Region "Accessors"

  <System.ComponentModel.Browsable(True)> _
  <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0L, 9999L)> _
  Public Property RangeHigh() As Long
    Get
      Return _rangeHigh
    End Get
    Set(ByVal Value As Long)
      _rangeHigh = Value
    End Set
  End Property

  <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0L, 9999L)> _
  <System.ComponentModel.Browsable(True)> _
  Public Property RangeLow() As Long
    Get
      Return _rangeLow
    End Get
    Set(ByVal Value As Long)
      _rangeLow = Value
    End Set
  End Property

  <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
  <System.ComponentModel.Browsable(True)> _
  Public Property Distribution() As DistributionEnumeration
    Get
      Return _distribution
    End Get
    Set(ByVal Value As DistributionEnumeration)
      _distribution = Value
    End Set
  End Property

#End Region

  ''' <summary>
  ''' Builds the same three grid rows as the first addend, bound to this instance.
  ''' </summary>
  Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal categoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator, ByVal subcategoryName As String)
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    ' Create a PropertyEnumerator, which contains the 
    ' commands that specify new categories or properties.
    Dim propEnum1 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
    Dim propEnum2 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

    ' Create a category.
    propEnum1 = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

    ' Example: under en-US this gives "0 to 9,999".
    Dim validValues As String = 0.ToString("N0", System.Globalization.CultureInfo.CurrentCulture) _
      + " to " & 9999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

    propEnum2 = propGrid.AppendProperty(propEnum1, 1, "Range High", Me, "RangeHigh")
    propEnum2.Property.Comment = "Sets the high end of the value range. Valid values: " & validValues
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate

    propEnum2 = propGrid.AppendProperty(propEnum1, 1, "Range Low", Me, "RangeLow")
    propEnum2.Property.Comment = "Sets the low end of the value range. Valid values: " & validValues
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate

    propEnum2 = propGrid.AppendProperty(propEnum1, 3, "Distribution", Me, "Distribution")
    propEnum2.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
    propEnum2.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyRadioButtonLook
    ' Sizes the radio list to its two displayed values.
    propEnum2.Property.HeightMultiplier = propEnum2.Property.Value.GetDisplayedValues.Length
    propEnum2.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate
  End Sub

  ''' <summary>
  ''' Writes under the name Addend2, which ReadProperties must match.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
    If writer Is Nothing Then
      Return writer
    End If

    writer = XmlUtilities.WriteProperties(writer, Me, "Addend2")

    Return writer
  End Function

  ''' <summary>
  ''' Always returns True.
  ''' </summary>
  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
    XmlUtilities.ReadProperties(iterator, Me, "Addend2")
    Return True
  End Function
End Class

''' <summary>
''' Holds the optional sum limits. Limit defaults to False, which leaves the sum unconstrained, and
''' the minimum and maximum sums default to 1 and 20.
''' </summary>
Public Class BasicAdditionLimitSums : Implements ICloneable

#Region "Declarations Section"

  ''' <summary>
  ''' False by default, so GenerateData takes the unconstrained path unless the user turns limits
  ''' on.
  ''' </summary>
  Private _limit As Boolean
  Private _sumMinimum As Integer = 1
  Private _sumMaximum As Integer = 20

#End Region

#Region "Methods"
  ''' <summary>
  ''' A shallow copy is enough here, because the Boolean and two Integer fields are value types.
  ''' </summary>
  Public Function Clone() As Object Implements System.ICloneable.Clone
    Dim NewDifSet As BasicAdditionLimitSums
    NewDifSet = CType(MemberwiseClone(), BasicAdditionLimitSums)
    Return NewDifSet
  End Function

#End Region

#Region "Accessors"

  <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs(New String() {"", ""})> _
  <System.ComponentModel.Browsable(True)> _
  Public Property Limit() As Boolean
    Get
      Return _limit
    End Get
    Set(ByVal Value As Boolean)
      _limit = Value
    End Set
  End Property

  ''' <summary>
  ''' The validator runs only in the grid; the setter stores any Integer.
  ''' </summary>
  <System.ComponentModel.Browsable(True)> _
  <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0, 9999)> _
  Public Property MinimumSum() As Integer
    Get
      Return _sumMinimum
    End Get
    Set(ByVal Value As Integer)
      _sumMinimum = Value
    End Set
  End Property

  <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0, 9999)> _
  <System.ComponentModel.Browsable(True)> _
  Public Property MaximumSum() As Integer
    Get
      Return _sumMaximum
    End Get
    Set(ByVal Value As Integer)
      _sumMaximum = Value
    End Set
  End Property

#End Region

  ''' <summary>
  ''' Adds a checkbox row for Limit, then Minimum Sum and Maximum Sum rows, all tagged Generate.
  ''' </summary>
  Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal categoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator, ByVal subcategoryName As String)
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    ' Create a PropertyEnumerator, which contains the 
    ' commands that specify new categories or properties.
    Dim propEnum1 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
    Dim propEnum2 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

    ' Create a category.
    propEnum1 = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

    ' Create a Boolean property enumerator
    propEnum2 = propGrid.AppendProperty(propEnum1, 2, "Apply Limits", Me, "Limit")
    propEnum2.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
    propEnum2.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate
    propEnum2.Property.Comment = "Specifies whether sums are limited based on the selected minimum and maximum. May override settings for addends."

    ' Create a regular property enumerator.
    propEnum2 = propGrid.AppendProperty(propEnum1, 1, "Minimum Sum", Me, "MinimumSum")
    propEnum2.Property.Comment = "Limits sums to the selected minimum. May override settings for addends."
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate

    ' Create a regular property enumerator.
    propEnum2 = propGrid.AppendProperty(propEnum1, 1, "Maximum Sum", Me, "MaximumSum")
    propEnum2.Property.Comment = "Limits sums to the selected maximum. May override settings for addends."
    propEnum2.Property.Tag = PropertyTagEnumeration.Generate

  End Sub

  ''' <summary>
  ''' Writes under the name LimitSums, matching ReadProperties.
  ''' </summary>
  Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
    If writer Is Nothing Then
      Return writer
    End If

    writer = XmlUtilities.WriteProperties(writer, Me, "LimitSums")

    Return writer
  End Function

  ''' <summary>
  ''' Always returns True.
  ''' </summary>
  Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
    XmlUtilities.ReadProperties(iterator, Me, "LimitSums")
    Return True
  End Function
End Class
