' Builds subtraction questions for a game. GetProperties lays out the options on a property grid.
' AcquireData turns generated number groups into clue and answer pairs, and WriteProperties and
' ReadProperties store the options as XML. AcquireData calls GenerateData, which draws a minuend
' and a subtrahend for each group from the two operand ranges and retries to keep differences
' non-negative and groups distinct. It then calls FormatNumbers and CalculateSolution for each
' group, in that order. Rounding and currency are only recorded on each number during generation
' and are applied in FormatNumbers, so checks that must match the shown value go through
' CheckedValue.
Imports System.ComponentModel
Imports VisualHint.SmartPropertyGrid

Public Class AdvancedSubtractionGame
    Inherits Game

#Region "Datamembers"

    Private _minuend As New MinuendProperties
    Private _subtrahend As New SubtrahendProperties
    ''' <summary>
    ''' Kept as text and handed to MyMath.Utilities.GetDecimalPlaces when data is generated;
    ''' defaults to "0".
    ''' </summary>
    Private _decimals As String = CStr(0)
    Private _currency As Boolean
    Private _allowNegativeDifferences As Boolean

#End Region

#Region "Properties"

    Public Property Minuend() As MinuendProperties
        Get
            Return _minuend
        End Get
        Set(ByVal value As MinuendProperties)
            _minuend = value
        End Set
    End Property
    Public Property Subtrahend() As SubtrahendProperties
        Get
            Return _subtrahend
        End Get
        Set(ByVal value As SubtrahendProperties)
            _subtrahend = value
        End Set
    End Property
    <Browsable(True)> _
    <Editor(GetType(PropertyEditors.EditorDecimals), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(TypeConverters.ConverterGeneric))> _
    Public Property Decimals() As String
        Get
            Return _decimals
        End Get
        Set(ByVal value As String)
            _decimals = value
        End Set
    End Property
    <PropertyValueDisplayedAs(New String() {"", ""})> _
    <Browsable(True)> _
    Public Property Currency() As Boolean
        Get
            Return _currency
        End Get
        Set(ByVal value As Boolean)
            _currency = value
        End Set
    End Property
    <PropertyValueDisplayedAs(New String() {"", ""})> _
    <Browsable(True)> _
    Public Property AllowNegativeDifferences() As Boolean
        Get
            Return _allowNegativeDifferences
        End Get
        Set(ByVal value As Boolean)
            _allowNegativeDifferences = value
        End Set
    End Property


#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds one root category and adds the base class's common rows. It then adds this game's
    ''' Currency, Decimals and Allow Negative Differences rows, and finally one subcategory each for
    ''' the minuend and the subtrahend. A Nothing grid throws ArgumentNullException before anything
    ''' is appended.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As PropertyGrid)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        Const multiplicity As Integer = 1
        Dim propEnum As PropertyEnumerator = Nothing
        Dim subcategoryEnum As PropertyEnumerator = Nothing
        'Add the category
        propEnum = propGrid.AppendRootCategory(multiplicity, "Advanced Subtraction Options")
        propEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Category
        ' The grid returned by GetInitialCommonProperties replaces propGrid, so every row below
        ' goes onto whatever grid it hands back.
        propGrid = GetInitialCommonProperties(propGrid, propEnum)
        subcategoryEnum = propGrid.AppendProperty(propEnum, 8, "Currency", Me, "Currency", "")
        subcategoryEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        subcategoryEnum.Property.Value.Look = New PropertyCheckboxLook()
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum.Property.Comment = "Determines whether questions are formatted as currency."
        subcategoryEnum = propGrid.AppendProperty(propEnum, 8001, "Decimals", Me, "Decimals", "")
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum.Property.Comment = "Sets the number of decimal places in each number."
        ' Decimals is greyed out only if Currency is already set when the grid is built.
        ' FormatNumbers forces two decimal places on currency numbers anyway, so a Decimals value
        ' has no effect then.
        If Currency = True Then propGrid.EnableProperty(subcategoryEnum, False)
        subcategoryEnum = propGrid.AppendProperty(propEnum, 2, "Allow Negative Differences", Me, "AllowNegativeDifferences", "")
        subcategoryEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        subcategoryEnum.Property.Value.Look = New PropertyCheckboxLook()
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum.Property.Comment = "Determines whether negative differences are allowed. If unchecked and the selected number ranges do not support non-negative solutions, the range for the minuend will be adjusted to prevent negative differences."
        ' Each operand appends its own subcategory under the same root category.
        Minuend.GetProperties(propGrid, propEnum, "Minuend")
        Subtrahend.GetProperties(propGrid, propEnum, "Subtrahend")
    End Sub

#End Region

#Region "Constructors"

    Public Sub New()
        MyBase.New()
        HasOptions = True
        OptionsFileName = "advancedSubtraction"
    End Sub


#End Region

#Region "Methods"

    ''' <summary>
    ''' Each group becomes one item: the answer is the solution's formatted value, and the clue
    ''' joins the two operands, for example "75 - 32 =". Numbers(0) is the minuend and Numbers(1)
    ''' the subtrahend, as GenerateData builds them.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection
        Dim numberSet As MyMath.NumberSet = GenerateData(NumberOfQuestions)
        Dim collection As New GameDataCollection()

        Dim i As Integer = 0
        For i = 0 To numberSet.Groups.Count - 1
            Dim data As New GameDataItem
            data.Answer = numberSet.Groups(i).Solution.FormattedValue
            data.Clue = numberSet.Groups(i).Numbers(0).FormattedValue & " - " & numberSet.Groups(i).Numbers(1).FormattedValue & " ="
            collection.Add(data)
        Next
        Return collection
    End Function
    ''' <summary>
    ''' Returns a set of numberOfItems groups, each with a minuend, a subtrahend and a computed
    ''' solution. A count of zero or less gives an empty set and leaves HasDuplicates False. Ranges,
    ''' distributions and the decimal list are read once before the loop, so every group uses the
    ''' same settings.
    ''' </summary>
    Private Function GenerateData(ByVal numberOfItems As Integer) As MyMath.NumberSet
        Dim numberSet As New MyMath.NumberSet
        Dim duplicates As Integer = 0
        Dim decimalAttempts As Integer = 0
        'Instantiate the groups
        Dim I As Integer = 0
        For I = 0 To numberOfItems - 1
            Dim numberGroup As New MyMath.NumberGroup
            Dim number As New MyMath.Number
            numberGroup.Numbers.Add(number)
            ' A fresh Number keeps the two list entries separate objects; adding the same instance
            ' twice would make the minuend and subtrahend share one value.
            number = New MyMath.Number
            numberGroup.Numbers.Add(number)
            numberSet.Groups.Add(numberGroup)
        Next
        'Get the properties
        Dim minuendMinValue As Integer = CInt(Minuend.RangeLow)
        ' CInt narrows each Long bound to Integer, so a bound outside the Integer range raises
        ' OverflowException here, before any number is drawn.
        Dim subtrahendMinValue As Integer = CInt(Subtrahend.RangeLow)
        Dim minuendMaxValue As Integer = CInt(Minuend.RangeHigh)
        Dim subtrahendMaxValue As Integer = CInt(Subtrahend.RangeHigh)
        Dim minuendDistribution As Enumerations.DistributionEnumeration = Minuend.Distribution
        Dim subtrahendDistribution As Enumerations.DistributionEnumeration = Subtrahend.Distribution
        'Check for valid minimum values and set the correct values
        minuendMinValue = MyMath.NumberSet.CheckMinValue(minuendMinValue, minuendMaxValue)
        subtrahendMinValue = MyMath.NumberSet.CheckMinValue(subtrahendMinValue, subtrahendMaxValue)
        ' Without negative differences, a minuend floor below the subtrahend floor is raised to
        ' it, and the ceiling follows if it would fall below. Example: minuend 10 to 20 and
        ' subtrahend 50 to 80 become minuend 50 to 50, so only a subtrahend of 50 gives a
        ' non-negative result.
        If AllowNegativeDifferences = False Then
            If minuendMinValue < subtrahendMinValue Then
                minuendMinValue = subtrahendMinValue
                If minuendMaxValue < minuendMinValue Then minuendMaxValue = minuendMinValue
            End If
        End If
        'Fix up the ranges in case they are the same
        Dim minuendRanges As MyCollections.TCollection(Of MyMath.DigitRange) = _
                                    MyMath.Utilities.SetRanges(minuendMinValue, _
                                            minuendMaxValue)
        Dim subtrahendRanges As MyCollections.TCollection(Of MyMath.DigitRange) = _
                                    MyMath.Utilities.SetRanges(subtrahendMinValue, _
                                            subtrahendMaxValue)

        'Now we have values so get the decimals ready
        Dim decimalPlaces() As Integer = MyMath.Utilities.GetDecimalPlaces(Decimals, 100)
        'Create the numbers
        Dim groupCounter As Integer = 0
        ' Each group is redrawn until CheckForDuplicates reports no clash, or until the clash
        ' limit below is reached.
        For Each numberGroup As MyMath.NumberGroup In numberSet.Groups
            Dim minuendNumber As MyMath.Number = numberGroup.Numbers.Item(0)
            Dim subtrahendNumber As MyMath.Number = numberGroup.Numbers.Item(1)
            Dim counter As Integer = 0
            Do 'Loop until they are different
                If AllowNegativeDifferences = False Then
                    Dim attempts As Integer = 0
                    ' Up to 101 draws per pass. If the 101st still gives a negative
                    ' difference, one operand is set to the other's shown value,
                    ' giving 0; that value may lie outside its range.
                    Do 'Loop until the difference is not negative
                        minuendNumber.GeneratedValue = MyMath.Utilities.GetRandomLong( _
                                        minuendMinValue, minuendMaxValue, _
                                        minuendDistribution, minuendRanges)
                        subtrahendNumber.GeneratedValue = MyMath.Utilities.GetRandomLong( _
                                        subtrahendMinValue, subtrahendMaxValue, _
                                        subtrahendDistribution, subtrahendRanges)
                        ' The test compares the values as they will be shown when rounding is on;
                        ' comparing raw values could accept a pair whose displayed forms give a
                        ' negative difference.
                        If CheckedValue(minuendNumber, Minuend.Round) - CheckedValue(subtrahendNumber, Subtrahend.Round) >= 0 Then Exit Do
                        If attempts = 100 Then
                            If Minuend.Round = True AndAlso Subtrahend.Round = False Then
                                subtrahendNumber.GeneratedValue = CLng(CheckedValue(minuendNumber, True))
                            Else
                                minuendNumber.GeneratedValue = CLng(CheckedValue(subtrahendNumber, Subtrahend.Round))
                            End If
                        End If
                        attempts += 1
                    Loop While attempts <= 100
                    ' Decimal places are chosen only after the integer pair is settled. The
                    ' minuend's scaled value, GeneratedValue times 0.1 to the power of its places,
                    ' is the bound the subtrahend must not exceed.
                    minuendNumber.DecimalPlaces = decimalPlaces(MyMath.Utilities.GetDecimalCounter())
                    Dim multiplier As Decimal = CDec(Math.Pow(0.1, minuendNumber.DecimalPlaces))
                    Dim minuendValue As Decimal = CheckedValue(minuendNumber, Minuend.Round) * multiplier
                    Dim subtrahendValue As Decimal
                    decimalAttempts = 0
                    ' Scaling can reverse a valid integer pair. Example: minuend 50 with one place
                    ' is 5.0, while subtrahend 30 with none stays 30, so the subtrahend's places
                    ' are redrawn; one place gives 3.0 and ends the loop.
                    Do 'Loop until the subtrahend is not larger than the minuend
                        subtrahendNumber.DecimalPlaces = decimalPlaces(MyMath.Utilities.GetDecimalCounter())
                        multiplier = CDec(Math.Pow(0.1, subtrahendNumber.DecimalPlaces))
                        subtrahendValue = CheckedValue(subtrahendNumber, Subtrahend.Round) * multiplier
                        decimalAttempts += 1
                        ' On the 50th draw the subtrahend takes the minuend's places whatever was
                        ' drawn. With equal places the scaled difference keeps the sign of the
                        ' integer difference checked above, which is non-negative.
                        If decimalAttempts >= 50 Then
                            subtrahendNumber.DecimalPlaces = minuendNumber.DecimalPlaces
                            Exit Do
                        End If
                    Loop While subtrahendValue > minuendValue
                Else
                    ' With negative differences allowed, both operands and both decimal counts are
                    ' drawn once, independently, with no ordering check.
                    minuendNumber.GeneratedValue = MyMath.Utilities.GetRandomLong( _
                                    minuendMinValue, minuendMaxValue, _
                                    minuendDistribution, minuendRanges)
                    subtrahendNumber.GeneratedValue = MyMath.Utilities.GetRandomLong( _
                                    subtrahendMinValue, subtrahendMaxValue, _
                                    subtrahendDistribution, subtrahendRanges)
                    minuendNumber.DecimalPlaces = decimalPlaces(MyMath.Utilities.GetDecimalCounter())
                    subtrahendNumber.DecimalPlaces = decimalPlaces(MyMath.Utilities.GetDecimalCounter())
                End If
                ' The non-negative checks above compare the values as they will be rounded;
                ' rounding is applied later in FormatNumbers.
                minuendNumber.Rounded = Minuend.Round
                subtrahendNumber.Rounded = Subtrahend.Round
                minuendNumber.Currency = Currency
                subtrahendNumber.Currency = Currency

                ' Every clash adds one to counter. The clash seen while counter is 1000 marks a
                ' duplicate and, once counter becomes 1001, ends the loop. So a group takes at
                ' most 1001 clashing draws and then keeps the last one.
                If numberSet.CheckForDuplicates(groupCounter, numberGroup) = False Then
                    Exit Do
                Else
                    If counter = 1000 Then duplicates += 1
                    counter += 1
                    If counter > 1000 Then Exit Do
                End If

            Loop

            'Format the numbers
            FormatNumbers(numberGroup)
            ' Runs after FormatNumbers for the same group; groupCounter then advances to the next
            ' group's index in the set.
            CalculateSolution(numberGroup)
            groupCounter += 1
        Next
        ' True when at least one group reached the clash limit and kept a repeated pair.
        If duplicates > 0 Then
            HasDuplicates = True
        Else
            HasDuplicates = False
        End If
        Return numberSet
    End Function
    ''' <summary>
    ''' Currency overrides any decimal count chosen during generation with two places, for both
    ''' operands. Rounding goes into ModifiedValue, so GeneratedValue keeps the raw draw, and each
    ''' number is padded to its decimal count before SetDecimalFormatting.
    ''' </summary>
    Private Sub FormatNumbers(ByVal numberGroup As MyMath.NumberGroup)
        For Each number As MyMath.Number In numberGroup.Numbers
            If number.Currency = True Then number.DecimalPlaces = 2
            If number.Rounded = True Then
                number.ModifiedValue = CDec(MyMath.Utilities.RoundToHighestValue(number.GeneratedValue))
            Else
                number.ModifiedValue = CDec(number.GeneratedValue)
            End If
            number.DecimalPadding = True
            number.SetDecimalFormatting()
        Next
    End Sub
    ''' <summary>
    ''' Returns the value as it will be shown, as a Decimal: the rounded form when round is True,
    ''' otherwise GeneratedValue unchanged. This keeps GenerateData's sign checks consistent with
    ''' what FormatNumbers later produces.
    ''' </summary>
    Private Shared Function CheckedValue(ByVal number As MyMath.Number, ByVal round As Boolean) As Decimal
        If round = True Then Return CDec(MyMath.Utilities.RoundToHighestValue(number.GeneratedValue))
        Return CDec(number.GeneratedValue)
    End Function
    Private Sub CalculateSolution(ByVal numberGroup As MyMath.NumberGroup)
        ' The solution is the minuend's DecimalValue minus the subtrahend's, so it can be negative
        ' when negative differences are allowed. Its decimal count comes from the result itself,
        ' and unlike the operands it is not padded.
        numberGroup.Solution.DecimalValue = numberGroup.Numbers.Item(0).DecimalValue - numberGroup.Numbers.Item(1).DecimalValue
        numberGroup.Solution.DecimalPlaces = MyMath.Utilities.GetNumberOfDecimalPlaces(numberGroup.Solution.DecimalValue)
        numberGroup.Solution.DecimalPadding = False
        numberGroup.Solution.Currency = Currency
        numberGroup.Solution.SetFormatting()
    End Sub
    ''' <summary>
    ''' A Nothing writer is returned as is, and nothing is written. Otherwise one
    ''' AdvancedSubtractionOptions element wraps this object's properties, followed by the minuend's
    ''' and the subtrahend's, which ReadProperties expects to find inside that element.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        If Not writer Is Nothing Then
            writer.WriteStartElement("AdvancedSubtractionOptions", "http://www.bingo-publisher.example")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Minuend.WriteProperties(writer)
            writer = Subtrahend.WriteProperties(writer)
            writer.WriteEndElement()
        End If
        Return writer
    End Function
    Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
        ' This object's own properties are read from the iterator first. The operands then read
        ' from a clone positioned on the AdvancedSubtractionOptions child in the same namespace
        ' WriteProperties uses.
        XmlUtilities.ReadProperties(iterator, Me, "AdvancedSubtractionOptions")
        'Get a pointer to the options node
        Dim node As System.Xml.XPath.XPathNodeIterator = _
            iterator.Current.SelectChildren("AdvancedSubtractionOptions", "http://www.bingo-publisher.example")
        node.MoveNext()
        ' Both operands receive the same clone, so node itself stays where MoveNext left it.
        Dim node1 As System.Xml.XPath.XPathNodeIterator = node.Clone
        'Pass the node to each operand
        Minuend.ReadProperties(node1)
        Subtrahend.ReadProperties(node1)
    End Sub

#End Region

End Class
