' Builds multiplication questions in the same way as the division game. GenerateData draws a
' multiplicand and a multiplier for each question from their option objects and redraws when a
' duplicate is flagged. It then formats both operands and computes the exact product; the
' product's decimal places come from the product itself, with no rounding setting. AcquireData
' turns each group into a clue and an answer. The grid, XML write and XML read methods expose and
' store the Currency flag and both operand option objects, multiplicand first.
#Region "ADVANCED MULTIPLICATION CLASSES"
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports ZallaLor.SchoolhouseBingo3.PropertyEditors
Imports VisualHint.SmartPropertyGrid
Imports System.Xml
Imports System.Xml.XPath
Imports System.Reflection
Imports System.ComponentModel

''' <summary>
''' Multiplication game holding the Currency flag and the two operand option objects. Unlike the
''' division game, it has no answer rounding option.
''' </summary>
Public Class AdvancedMultiplicationGame
    Inherits Game

#Region "INSTANCED VARIABLES"
    Private _multiplicand As New MultiplicandProperties
    Private _multiplier As New MultiplierProperties
    ''' <summary>
    ''' Only the multiplicand and the product are marked as currency; the multiplier never is.
    ''' </summary>
    Private _currency As Boolean
#End Region

#Region "PUBLIC PROPERTIES - OPTIONS"
    Public Property Multiplicand() As MultiplicandProperties
        Get
            Return _multiplicand
        End Get
        Set(ByVal value As MultiplicandProperties)
            _multiplicand = value
        End Set
    End Property

    Public Property Multiplier() As MultiplierProperties
        Get
            Return _multiplier
        End Get
        Set(ByVal value As MultiplierProperties)
            _multiplier = value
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

    ''' <summary>
    ''' Builds one root category containing the base class's common options, a Currency checkbox,
    ''' then the Multiplicand and Multiplier subcategories. The current Currency value goes to the
    ''' multiplicand section when the grid is built, so later changes show only after the grid is
    ''' rebuilt.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As PropertyGrid)
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        Dim catCurriculumEnum As PropertyEnumerator = Nothing
        Dim pEnum As PropertyEnumerator = Nothing

        catCurriculumEnum = propGrid.AppendRootCategory(1, "Advanced Multiplication Options")
        catCurriculumEnum.Property.Tag = PropertyTagEnumeration.Category
        propGrid = GetInitialCommonProperties(propGrid, catCurriculumEnum)

        pEnum = propGrid.AppendProperty(catCurriculumEnum, 8, "Currency", Me, "Currency", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        pEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
        pEnum.Property.Tag = PropertyTagEnumeration.Generate
        pEnum.Property.Comment = "Determines whether numbers are formatted as currency."

        Me.Multiplicand.GetProperties(propGrid, catCurriculumEnum, "Multiplicand", Me.Currency)
        Me.Multiplier.GetProperties(propGrid, catCurriculumEnum, "Multiplier")
    End Sub
#End Region

#Region "CONSTRUCTOR"
    Public Sub New()
        MyBase.New()

        Me.HasOptions = True
        Me.OptionsFileName = "advancedMultiplication"
    End Sub
#End Region

#Region "ACQUIRE DATA"
    ''' <summary>
    ''' Each clue joins the formatted multiplicand, the resource multiplication symbol with a space
    ''' on each side, the formatted multiplier and " ". The formatted product is the answer.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection
        Dim _numbers As NumberSet = Me.GenerateData(Me.NumberOfQuestions)
        Dim _data As New GameDataCollection
        Dim _item As GameDataItem
        Dim _multiplicationSymbol As String = " " & My.Resources.SymbolMultiplication & " "
        Dim _equalsSymbol As String = " ="

        For _counter As Int32 = 0 To _numbers.Groups.Count - 1
            _item = New GameDataItem
            _item.Answer = _numbers.Groups(_counter).Solution.FormattedValue
            _item.Clue = _numbers.Groups(_counter).Numbers(0).FormattedValue & _
                _multiplicationSymbol & _
                _numbers.Groups(_counter).Numbers(1).FormattedValue & _
                _equalsSymbol
            _data.Add(_item)
        Next

        Return _data
    End Function
#End Region

#Region "GENERATE DATA"
    ''' <summary>
    ''' Uses the same draw-and-retry scheme as the division game. A group is redrawn while
    ''' CheckForDuplicates reports a clash, up to 1001 draws; after that the clash is kept and
    ''' HasDuplicates is set True.
    ''' </summary>
    Private Function GenerateData(ByVal numberOfItems As Int32) As NumberSet
        Dim _answerSet As New NumberSet
        Dim _ng As NumberGroup
        Dim _n As Number
        Dim _duplicateCounter As Int32
        Dim _duplicateCount As Int32
        Dim _number1 As Number
        Dim _number2 As Number
        Dim _ng2 As NumberGroup
        Dim _rangeHigh1, _rangeHigh2, _rangeLow1, _rangeLow2 As Long
        Dim _distribution1, _distribution2 As DistributionEnumeration
        Const _getOutCounter As Int32 = 1000
        Dim _iterationsCounter As Int32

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
        _rangeLow1 = Me.Multiplicand.RangeLow
        _rangeLow2 = Me.Multiplier.RangeLow
        _rangeHigh1 = Me.Multiplicand.RangeHigh
        _rangeHigh2 = Me.Multiplier.RangeHigh
        _distribution1 = Me.Multiplicand.Distribution
        _distribution2 = Me.Multiplier.Distribution
        _rangeLow1 = NumberSet.CheckMinValue(_rangeLow1, _rangeHigh1)
        _rangeLow2 = NumberSet.CheckMinValue(_rangeLow2, _rangeHigh2)
        Dim _plRanges1 As TCollection(Of DigitRange) = MyMath.Utilities.SetRanges(_rangeLow1, _rangeHigh1)
        Dim _plRanges2 As TCollection(Of DigitRange) = MyMath.Utilities.SetRanges(_rangeLow2, _rangeHigh2)
        Dim _plDifferences1() As Int32 = MyMath.Utilities.GetDecimalPlaces(Me.Multiplicand.Decimals, 100)
        Dim _plDifferences2() As Int32 = MyMath.Utilities.GetDecimalPlaces(Me.Multiplier.Decimals, 100)

        'randomly assign values and check for duplicates
        For Each _ng In _answerSet.Groups
            _number1 = _ng.Numbers(0)
            _number2 = _ng.Numbers(1)
            _iterationsCounter = 0

' Retry target. Both operands are redrawn together, along with their decimal places, rounding and
' currency flags.
Loop20:
            'assign random values
            _number1.GeneratedValue = MyMath.Utilities.GetRandomLong(_rangeLow1, _rangeHigh1, _distribution1, _plRanges1)
            _number2.GeneratedValue = MyMath.Utilities.GetRandomLong(_rangeLow2, _rangeHigh2, _distribution2, _plRanges2)
            _number1.DecimalPlaces = _plDifferences1(MyMath.Utilities.GetDecimalCounter)
            _number2.DecimalPlaces = _plDifferences2(MyMath.Utilities.GetDecimalCounter)
            _number1.Rounded = Me.Multiplicand.Round
            _number2.Rounded = Me.Multiplier.Round
            _number1.Currency = Me.Currency
            _number2.Currency = False

            'check for duplicates, make new assignments if so
            If _answerSet.CheckForDuplicates(_duplicateCounter, _ng) = True Then
                ' A group counts as a duplicate only on the clash seen when the counter has
                ' reached 1000, which is the clash that ends retrying.
                If _iterationsCounter = _getOutCounter Then _duplicateCount += 1
                _iterationsCounter += 1
                If _iterationsCounter <= _getOutCounter Then GoTo Loop20
            End If

            ' Here the finished-group counter rises before formatting, while the division game
            ' raises it after. In both games it happens before the next CheckForDuplicates call,
            ' so the check sees the same count.
            _duplicateCounter += 1
            ' FormatNumbers must run before CalculateSolution, which reads each operand's
            ' DecimalValue after currency places and rounding are applied.
            FormatNumbers(_ng)
            CalculateSolution(_ng)
        Next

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
    ''' Same as in division. Currency operands get two places, rounded ones take RoundToHighestValue
    ''' of the generated value, padding is turned on, then SetDecimalFormatting runs.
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
    ''' Multiplies in Decimal with no rounding, so the product keeps the combined scale of both
    ''' operands: 1.25 times 0.4 gives 0.500. The displayed places come from
    ''' GetNumberOfDecimalPlaces of that product, and padding is off.
    ''' </summary>
    Private Sub CalculateSolution(ByVal numberGroup As NumberGroup)
        numberGroup.Solution.DecimalValue = numberGroup.Numbers(0).DecimalValue * numberGroup.Numbers(1).DecimalValue
        numberGroup.Solution.Currency = Me.Currency
        numberGroup.Solution.DecimalPlaces = MyMath.Utilities.GetNumberOfDecimalPlaces(numberGroup.Solution.DecimalValue)
        numberGroup.Solution.DecimalPadding = False
        numberGroup.Solution.SetFormatting()
    End Sub
#End Region

#Region "WRITE PROPERTIES"
    ''' <summary>
    ''' Writes an options element in the game namespace holding the game's own settings, then
    ''' Multiplicand and Multiplier. The element name and namespace must match the ones
    ''' ReadProperties selects. A null writer is returned unchanged.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing = False Then
            writer.WriteStartElement("AdvancedMultiplicationOptions", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Me.Multiplicand.WriteProperties(writer)
            writer = Me.Multiplier.WriteProperties(writer)
            writer.WriteEndElement()
        End If

        Return writer
    End Function
#End Region

#Region "READ PROPERTIES"
    ''' <summary>
    ''' Reads the game's own settings, moves to the options element with MoveNext, and gives the
    ''' same cloned iterator to both operand readers.
    ''' </summary>
    Public Overrides Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me, "AdvancedMultiplicationOptions")
        Dim _ni As XPathNodeIterator = iterator.Current.SelectChildren("AdvancedMultiplicationOptions", "http://www.zallalor.com")
        _ni.MoveNext()
        Dim _selector As XPathNodeIterator = _ni.Clone

        Me.Multiplicand.ReadProperties(_selector)
        Me.Multiplier.ReadProperties(_selector)
    End Sub
#End Region
End Class

#End Region
