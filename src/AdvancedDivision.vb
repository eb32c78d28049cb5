' Builds division questions for the bingo game. GenerateData draws a dividend and a divisor for
' each question from the settings in DividendProperties and DivisorProperties, and redraws when
' CheckForDuplicates reports a clash. FormatNumbers and CalculateSolution then turn each pair into
' formatted operands and a rounded quotient, which AcquireData joins into clues and answers.
' GetProperties shows these options on a property grid, and WriteProperties and ReadProperties
' store them as one namespaced XML element: the game's own settings first, then Divisor, then
' Dividend.
#Region "ADVANCED DIVISION CLASSES"
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports VisualHint.SmartPropertyGrid
Imports System.Globalization
Imports System.Xml
Imports System.Xml.XPath
Imports System.Reflection
Imports System.ComponentModel

''' <summary>
''' Division game. Its options live partly on the class (Currency, RoundAnswers) and partly on the
''' two operand option objects. The generator reads all of them each time AcquireData runs, so
''' changes made in the grid apply to the next set of questions.
''' </summary>
Public Class AdvancedDivisionGame
    Inherits Game

#Region "INSTANCED VARIABLES"
    ''' <summary>
    ''' Defaults to RoundTo3. CalculateSolution gets the number of decimal places by adding one to
    ''' the enum's underlying value, so renumbering or reordering the enum changes how answers are
    ''' rounded.
    ''' </summary>
    Private _roundAnswers As DecimalRoundingEnumeration = DecimalRoundingEnumeration.RoundTo3
    ''' <summary>
    ''' When set, only the dividend and the quotient are marked as currency. FormatNumbers then
    ''' forces the dividend to two decimal places, and the grid disables the dividend's Decimals
    ''' row.
    ''' </summary>
    Private _currency As Boolean
    ''' <summary>
    ''' The operand option objects are created with the game, so their defaults (dividend 100 to
    ''' 999, divisor 10 to 99) apply before any options file is read.
    ''' </summary>
    Private _dividend As New DividendProperties
    Private _divisor As New DivisorProperties
#End Region

#Region "PUBLIC PROPERTIES - OPTIONS"
    <System.ComponentModel.Browsable(True), _
    PropertyValueDisplayedAs(New String() {"1 Decimal", "2 Decimals", "3 Decimals", "4 Decimals", "5 Decimals", "6 Decimals"})> _
    Public Property RoundAnswers() As DecimalRoundingEnumeration
        Get
            Return _roundAnswers
        End Get
        Set(ByVal value As DecimalRoundingEnumeration)
            _roundAnswers = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    PropertyValueDisplayedAs(New String() {"", ""})> _
    Public Property Currency() As Boolean
        Get
            Return _currency
        End Get
        Set(ByVal value As Boolean)
            _currency = value
        End Set
    End Property

    Public Property Dividend() As DividendProperties
        Get
            Return _dividend
        End Get
        Set(ByVal value As DividendProperties)
            _dividend = value
        End Set
    End Property

    Public Property Divisor() As DivisorProperties
        Get
            Return _divisor
        End Get
        Set(ByVal value As DivisorProperties)
            _divisor = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the grid in this order: one root category tagged Category, the base class's common
    ''' options, Currency, Round Answers, then a Divisor subcategory and a Dividend subcategory.
    ''' Each option row is tagged Generate.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As PropertyGrid)
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        Dim catCurriculumEnum As PropertyEnumerator = Nothing
        Dim pEnum As PropertyEnumerator = Nothing

        catCurriculumEnum = propGrid.AppendRootCategory(1, "Advanced Division Options")
        catCurriculumEnum.Property.Tag = PropertyTagEnumeration.Category
        ' The base class appends its shared options under the same category and returns the grid,
        ' which the rest of the method keeps using.
        propGrid = GetInitialCommonProperties(propGrid, catCurriculumEnum)

        pEnum = propGrid.AppendProperty(catCurriculumEnum, 8, "Currency", Me, "Currency", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        pEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
        pEnum.Property.Tag = PropertyTagEnumeration.Generate
        pEnum.Property.Comment = "Determines whether questions are formatted as currency."

        pEnum = propGrid.AppendProperty(catCurriculumEnum, 1, "Round Answers", Me, "RoundAnswers", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("list")
        pEnum.Property.Tag = PropertyTagEnumeration.Generate
        pEnum.Property.Comment = "Determines how many decimal places the answers are rounded to."

        Divisor.GetProperties(propGrid, catCurriculumEnum, "Divisor")
        ' Currency is passed by value at this moment. Toggling it later does not enable or disable
        ' the dividend's Decimals row until the grid is rebuilt.
        Dividend.GetProperties(propGrid, catCurriculumEnum, "Dividend", Currency)
    End Sub
#End Region

#Region "CONSTRUCTOR"
    Public Sub New()
        MyBase.New()

        Me.HasOptions = True
        Me.OptionsFileName = "advancedDivision"
    End Sub
#End Region

#Region "ACQUIRE DATA"
    ''' <summary>
    ''' Generates NumberOfQuestions groups and turns each into one item. The clue is the formatted
    ''' dividend, the resource division symbol, the formatted divisor and a trailing " =", and the
    ''' answer is the formatted quotient. Items keep the order of the groups.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection
        Dim _numbers As NumberSet = Me.GenerateData(Me.NumberOfQuestions)
        Dim _data As New GameDataCollection
        Dim _item As GameDataItem
        ' The spaces around the symbol keep the operands apart in the clue; the equals text has
        ' only a leading space.
        Dim _divisionSymbol As String = " " & My.Resources.SymbolDivision & " "
        Dim _equalsSymbol As String = " ="

        For _counter As Int32 = 0 To _numbers.Groups.Count - 1
            _item = New GameDataItem
            _item.Answer = _numbers.Groups(_counter).Solution.FormattedValue
            _item.Clue = _numbers.Groups(_counter).Numbers(0).FormattedValue & _
            _divisionSymbol & _
            _numbers.Groups(_counter).Numbers(1).FormattedValue & _
            _equalsSymbol
            _data.Add(_item)
        Next

        Return _data
    End Function
#End Region

#Region "GENERATE DATA"
    ''' <summary>
    ''' Creates numberOfItems empty two-number groups, then fills each group in turn. It draws both
    ''' operands and retries while CheckForDuplicates reports a clash. After the retry limit it
    ''' keeps the last draw and records that a duplicate remains. A zero or negative numberOfItems
    ''' yields an empty set with HasDuplicates False.
    ''' </summary>
    Private Function GenerateData(ByVal numberOfItems As Int32) As NumberSet
        Dim _answerSet As New NumberSet
        Dim _ng As NumberGroup
        Dim _n As Number
        Dim _duplicateCounter As Int32
        Dim _number1 As Number
        Dim _number2 As Number
        Dim _ng2 As NumberGroup
        Dim _rangeHigh1, _rangeHigh2, _rangeLow1, _rangeLow2 As Long
        Dim _distribution1, _distribution2 As DistributionEnumeration
        Dim _duplicateCount As Int32
        Dim _iterationsCounter As Int32
        ' Retry limit per group. A clash jumps back while the counter is still at most this value,
        ' so one group gets up to 1001 draws in total.
        Const _getOutCounter As Int32 = 1000

        'construct number groups
        For _c As Int32 = 0 To numberOfItems - 1
            _ng2 = New NumberGroup
            _n = New Number
            _ng2.Numbers.Add(_n)
            _n = New Number
            _ng2.Numbers.Add(_n)
            _answerSet.Groups.Add(_ng2)
        Next

        'assign ranges and distributions
        _rangeLow1 = Me.Dividend.RangeLow
        _rangeLow2 = Me.Divisor.RangeLow
        _rangeHigh1 = Me.Dividend.RangeHigh
        _rangeHigh2 = Me.Divisor.RangeHigh
        _distribution1 = Me.Dividend.Distribution
        _distribution2 = Me.Divisor.Distribution
        _duplicateCount = 0
        ' The low ends go through CheckMinValue against the high ends before the digit ranges are
        ' built, so SetRanges and GetRandomLong both see the adjusted bounds.
        _rangeLow1 = NumberSet.CheckMinValue(_rangeLow1, _rangeHigh1)
        _rangeLow2 = NumberSet.CheckMinValue(_rangeLow2, _rangeHigh2)
        Dim _plRanges1 As TCollection(Of DigitRange) = MyMath.Utilities.SetRanges(_rangeLow1, _rangeHigh1)
        Dim _plRanges2 As TCollection(Of DigitRange) = MyMath.Utilities.SetRanges(_rangeLow2, _rangeHigh2)
        ' Built once per call from each operand's Decimals text. Each draw then takes one entry,
        ' at the index GetDecimalCounter returns.
        Dim _plDifferences1() As Int32 = MyMath.Utilities.GetDecimalPlaces(Me.Dividend.Decimals, 100)
        Dim _plDifferences2() As Int32 = MyMath.Utilities.GetDecimalPlaces(Me.Divisor.Decimals, 100)

        'randomly assign values and check for duplicates
        For Each _ng In _answerSet.Groups
            _number1 = _ng.Numbers(0)
            _number2 = _ng.Numbers(1)
            _iterationsCounter = 0

        ' Retry target. Each pass redraws both operands and resets all their settings, not only
        ' the operand that clashed.
        LoopRandomValuesDivision:
            'assign random values
            _number1.GeneratedValue = MyMath.Utilities.GetRandomLong(_rangeLow1, _rangeHigh1, _distribution1, _plRanges1)
            _number2.GeneratedValue = MyMath.Utilities.GetRandomLong(_rangeLow2, _rangeHigh2, _distribution2, _plRanges2)
            ' The dividend and the divisor each call GetDecimalCounter separately, so their table
            ' indexes come from different calls.
            _number1.DecimalPlaces = _plDifferences1(MyMath.Utilities.GetDecimalCounter)
            _number2.DecimalPlaces = _plDifferences2(MyMath.Utilities.GetDecimalCounter)
            _number1.Rounded = Me.Dividend.Round
            _number2.Rounded = Me.Divisor.Round
            _number1.Currency = Me.Currency
            ' The divisor is never currency, so only the dividend and the quotient carry currency
            ' formatting.
            _number2.Currency = False

            'check for duplicates, make new assignments if so
            If _answerSet.CheckForDuplicates(_duplicateCounter, _ng) = True Then
                If _iterationsCounter = _getOutCounter Then _duplicateCount += 1
                _iterationsCounter += 1
                If _iterationsCounter <= _getOutCounter Then GoTo LoopRandomValuesDivision
            End If

            ' Formatting runs first, so CalculateSolution reads each operand's DecimalValue after
            ' the currency places, rounding and SetDecimalFormatting have been applied.
            FormatNumbers(_ng)
            CalculateSolution(_ng)
            ' Raised only once the group is complete, so the next CheckForDuplicates call sees one
            ' more finished group.
            _duplicateCounter += 1
        Next

        ' HasDuplicates is set on every call, so it describes only the most recently generated
        ' set.
        If _duplicateCount > 0 Then
            Me.HasDuplicates = True
        Else
            Me.HasDuplicates = False
        End If
        Return _answerSet
    End Function
#End Region

#Region "FORMAT NUMBERS"
    ''' <summary>
    ''' Prepares each operand for display. A currency number gets exactly two decimal places,
    ''' whatever count was drawn. A rounded number takes RoundToHighestValue of its generated value
    ''' as its modified value; any other number keeps the generated value. Padding is switched on
    ''' before SetDecimalFormatting runs.
    ''' </summary>
    Private Sub FormatNumbers(ByVal numberGroup As NumberGroup)
        Dim _number As Number

        For Each _number In numberGroup.Numbers
            If _number.Currency = True Then _number.DecimalPlaces = 2
            If _number.Rounded = True Then _number.ModifiedValue = MyMath.Utilities.RoundToHighestValue(_number.GeneratedValue) Else _number.ModifiedValue = _number.GeneratedValue
            _number.DecimalPadding = True
            _number.SetDecimalFormatting()
        Next
    End Sub
#End Region

#Region "CALCULATE SOLUTION"
    ''' <summary>
    ''' Divides dividend by divisor in Decimal and rounds to RoundAnswers + 1 places, with midpoints
    ''' going away from zero. Example at three places: 7 / 8 = 0.875 stays 0.875, while 0.0625
    ''' becomes 0.063 rather than the 0.062 that Decimal.Round gives by default. Padding is off
    ''' here, unlike on the operands.
    ''' </summary>
    Private Sub CalculateSolution(ByVal numberGroup As NumberGroup)
        Dim _roundTo As Int32 = Me.RoundAnswers + 1

        ' Decimal division by zero would throw DivideByZeroException, so a zero divisor yields a
        ' solution of 0, which is still formatted like any other answer.
        If numberGroup.Numbers(1).DecimalValue = 0 Then
            numberGroup.Solution.DecimalValue = 0
        Else
            numberGroup.Solution.DecimalValue = numberGroup.Numbers(0).DecimalValue / numberGroup.Numbers(1).DecimalValue
            numberGroup.Solution.DecimalValue = Decimal.Round(numberGroup.Solution.DecimalValue, _roundTo, MidpointRounding.AwayFromZero)
        End If
        numberGroup.Solution.DecimalPlaces = _roundTo
        numberGroup.Solution.DecimalPadding = False
        numberGroup.Solution.Currency = Me.Currency
        numberGroup.Solution.SetFormatting()
    End Sub
#End Region

#Region "WRITE PROPERTIES"
    ''' <summary>
    ''' Writes one element in the game namespace holding the game's own options, then the Divisor
    ''' and Dividend elements. A null writer is returned unchanged and nothing is written. The
    ''' element name and namespace must match the ones ReadProperties selects.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing = False Then
            writer.WriteStartElement("AdvancedDivisionOptions", "http://www.zallalor.com")
            ' String.Empty is passed here, whereas the operand classes pass their own element
            ' names.
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Me.Divisor.WriteProperties(writer)
            writer = Me.Dividend.WriteProperties(writer)
            writer.WriteEndElement()
        End If

        Return writer
    End Function
#End Region

#Region "READ PROPERTIES"
    ''' <summary>
    ''' Reads the game's own options, then moves to the options element and gives the Divisor and
    ''' Dividend readers the same iterator, positioned there.
    ''' </summary>
    Public Overrides Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me, "AdvancedDivisionOptions")
        Dim _ni As XPathNodeIterator = iterator.Current.SelectChildren("AdvancedDivisionOptions", "http://www.zallalor.com")
        ' MoveNext places the iterator on the first matching element before it is cloned.
        _ni.MoveNext()
        Dim _selector As XPathNodeIterator = _ni.Clone

        Me.Divisor.ReadProperties(_selector)
        Me.Dividend.ReadProperties(_selector)
    End Sub
#End Region
End Class

''' <summary>
''' Dividend options: value range, distribution, decimal places text and rounding. They are shown as
''' a grid subcategory and saved as a Dividend element.
''' </summary>
Public Class DividendProperties
    Implements ICloneable

#Region "INSTANCED VARIABLES"
    ''' <summary>
    ''' The defaults give three-digit dividends, 100 to 999.
    ''' </summary>
    Private _rangeHigh As Long = 999
    Private _rangeLow As Long = 100
    Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal
    ''' <summary>
    ''' Held as text and passed unchanged to GetDecimalPlaces by the game's generator.
    ''' </summary>
    Private _decimals As String = 0
    Private _round As Boolean
#End Region

#Region "DEFAULT CONSTRUCTOR"
    Public Sub New()
    End Sub
#End Region

#Region "CLONE"
    ''' <summary>
    ''' MemberwiseClone gives an independent copy, because every field is a value type or an
    ''' immutable String.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim _dp As DividendProperties = CType(Me.MemberwiseClone, DividendProperties)

        Return _dp
    End Function
#End Region

#Region "PUBLIC PROPERTIES - OPTIONS"
    ''' <summary>
    ''' The validator limits of plus or minus 9,999,999,999,999 must match the literals that
    ''' GetProperties prints in the help text.
    ''' </summary>
    <PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), New Object() {-9999999999999, 9999999999999}), _
    System.ComponentModel.Browsable(True)> _
    Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Long)
            _rangeHigh = value
        End Set
    End Property

    <PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), New Object() {-9999999999999, 9999999999999}), _
    System.ComponentModel.Browsable(True)> _
    Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal value As Long)
            _rangeLow = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
    Public Property Distribution() As DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal value As DistributionEnumeration)
            _distribution = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Editor(GetType(ZallaLor.SchoolhouseBingo3.PropertyEditors.EditorDecimals), GetType(System.Drawing.Design.UITypeEditor)), _
     System.ComponentModel.TypeConverter(GetType(ZallaLor.SchoolhouseBingo3.TypeConverters.ConverterGeneric))> _
    Public Property Decimals() As String
        Get
            Return _decimals
        End Get
        Set(ByVal value As String)
            _decimals = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    PropertyValueDisplayedAs(New String() {"", ""})> _
    Public Property Round() As Boolean
        Get
            Return _round
        End Get
        Set(ByVal value As Boolean)
            _round = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the dividend subcategory in this order: range rows whose help text shows the valid
    ''' limits, a radio-button Distribution row, a Decimals row that is disabled when isCurrency is
    ''' True, and a Round checkbox.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal categoryEnum As PropertyEnumerator, ByVal subcategoryName As String, ByVal isCurrency As Boolean)
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        Dim subcategoryEnum As PropertyEnumerator = Nothing
        Dim pEnum As PropertyEnumerator = Nothing

        subcategoryEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

        ' Formatted with N0 in the current culture, for example -9,999,999,999,999 under an
        ' English culture, so the help text follows the user's number format.
        Dim minString As String = (-9999999999999).ToString("N0", CultureInfo.CurrentCulture)
        Dim maxString As String = (9999999999999).ToString("N0", CultureInfo.CurrentCulture)
        Dim validString As String = minString & " to " & maxString

        pEnum = propGrid.AppendProperty(subcategoryEnum, 1, "Range High", Me, "RangeHigh", "")
        pEnum.Property.Comment = "Sets the high end of the value range. Valid values: " & validString
        pEnum.Property.Tag = PropertyTagEnumeration.Generate

        pEnum = propGrid.AppendProperty(subcategoryEnum, 1, "Range Low", Me, "RangeLow", "")
        pEnum.Property.Comment = "Sets the low end of the value range. Valid values: " & validString
        pEnum.Property.Tag = PropertyTagEnumeration.Generate

        pEnum = propGrid.AppendProperty(subcategoryEnum, 3, "Distribution", Me, "Distribution", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        pEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyRadioButtonLook
        ' The row height is multiplied by the number of displayed values, two here, so each radio
        ' button gets its own line.
        pEnum.Property.HeightMultiplier = pEnum.Property.Value.GetDisplayedValues.Length
        pEnum.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        pEnum.Property.Tag = PropertyTagEnumeration.Generate

        pEnum = propGrid.AppendProperty(subcategoryEnum, 8001, "Decimals", Me, "Decimals", "")
        pEnum.Property.Tag = PropertyTagEnumeration.Generate
        pEnum.Property.Comment = "Sets the number of decimal places in each number."
        ' FormatNumbers forces currency operands to two decimal places, so this setting would have
        ' no effect and is shown disabled.
        If isCurrency = True Then propGrid.EnableProperty(pEnum, False)

        pEnum = propGrid.AppendProperty(subcategoryEnum, 2, "Round", Me, "Round", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        pEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
        pEnum.Property.Comment = "Determines whether numbers are rounded down to highest value. Example: 289 becomes 200."
        pEnum.Property.Tag = PropertyTagEnumeration.Generate
    End Sub
#End Region

#Region "WRITE PROPERTIES"
    ''' <summary>
    ''' Writes the options as a Dividend element. A null writer is returned as it came.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Dividend")
        End If

        Return writer
    End Function
#End Region

#Region "READ PROPERTIES"
    ''' <summary>
    ''' Always returns True. The Dividend name picks the element that the shared reader fills this
    ''' object from.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "Dividend")
        Return True
    End Function
#End Region
End Class

''' <summary>
''' Same shape as DividendProperties, but for the divisor: defaults 10 to 99 and limits of plus or
''' minus 99,999. Its grid section takes no currency flag, because the divisor is never formatted as
''' currency.
''' </summary>
Public Class DivisorProperties
    Implements ICloneable

#Region "INSTANCED VARIABLES"
    Private _rangeHigh As Long = 99
    Private _rangeLow As Long = 10
    Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal
    Private _decimals As String = 0
    Private _round As Boolean
#End Region

#Region "DEFAULT CONSTRUCTOR"
    Public Sub New()
    End Sub
#End Region

#Region "CLONE"
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim _dp As DivisorProperties = CType(Me.MemberwiseClone, DivisorProperties)

        Return _dp
    End Function
#End Region

#Region "PUBLIC PROPERTIES - OPTIONS"
    ''' <summary>
    ''' The limits of plus or minus 99,999 must match the literals that GetProperties prints in the
    ''' help text.
    ''' </summary>
    <PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), New Object() {-99999L, 99999L}), _
    System.ComponentModel.Browsable(True)> _
    Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Long)
            _rangeHigh = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), New Object() {-99999L, 99999L})> _
    Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal value As Long)
            _rangeLow = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
    Public Property Distribution() As DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal value As DistributionEnumeration)
            _distribution = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Editor(GetType(ZallaLor.SchoolhouseBingo3.PropertyEditors.EditorDecimals), GetType(System.Drawing.Design.UITypeEditor)), _
     System.ComponentModel.TypeConverter(GetType(ZallaLor.SchoolhouseBingo3.TypeConverters.ConverterGeneric))> _
    Public Property Decimals() As String
        Get
            Return _decimals
        End Get
        Set(ByVal value As String)
            _decimals = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    PropertyValueDisplayedAs(New String() {"", ""})> _
    Public Property Round() As Boolean
        Get
            Return _round
        End Get
        Set(ByVal value As Boolean)
            _round = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the divisor subcategory the same way as the dividend's, except that the Decimals row
    ''' is always enabled.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal categoryEnum As PropertyEnumerator, ByVal subcategoryName As String)
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        Dim subcategoryEnum As PropertyEnumerator = Nothing
        Dim pEnum As PropertyEnumerator = Nothing

        subcategoryEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

        ' Formatted with N0 in the current culture, for example -99,999 to 99,999 under an English
        ' culture.
        Dim minString As String = (-99999).ToString("N0", CultureInfo.CurrentCulture)
        Dim maxString As String = (99999).ToString("N0", CultureInfo.CurrentCulture)
        Dim validString As String = minString & " to " & maxString

        pEnum = propGrid.AppendProperty(subcategoryEnum, 1, "Range High", Me, "RangeHigh", "")
        pEnum.Property.Comment = "Sets the high end of the value range. Valid values: " & validString
        pEnum.Property.Tag = PropertyTagEnumeration.Generate

        pEnum = propGrid.AppendProperty(subcategoryEnum, 1, "Range Low", Me, "RangeLow", "")
        pEnum.Property.Comment = "Sets the low end of the value range. Valid values: " & validString
        pEnum.Property.Tag = PropertyTagEnumeration.Generate

        pEnum = propGrid.AppendProperty(subcategoryEnum, 3, "Distribution", Me, "Distribution", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        pEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyRadioButtonLook
        pEnum.Property.HeightMultiplier = pEnum.Property.Value.GetDisplayedValues.Length
        pEnum.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        pEnum.Property.Tag = PropertyTagEnumeration.Generate

        pEnum = propGrid.AppendProperty(subcategoryEnum, 1, "Decimals", Me, "Decimals", "")
        pEnum.Property.Tag = PropertyTagEnumeration.Generate
        pEnum.Property.Comment = "Sets the number of decimal places in each number."

        pEnum = propGrid.AppendProperty(subcategoryEnum, 2, "Round", Me, "Round", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        pEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
        pEnum.Property.Comment = "Determines whether numbers are rounded down to highest value. Example: 289 becomes 200."
        pEnum.Property.Tag = PropertyTagEnumeration.Generate
    End Sub
#End Region

#Region "WRITE PROPERTIES"
    ''' <summary>
    ''' Writes the options as a Divisor element. A null writer is returned as it came.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Divisor")
        End If

        Return writer
    End Function
#End Region

#Region "READ PROPERTIES"
    ''' <summary>
    ''' Always returns True. The Divisor name picks the element that the shared reader fills this
    ''' object from.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "Divisor")
        Return True
    End Function
#End Region

End Class
#End Region
