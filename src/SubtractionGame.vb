Imports System.Xml
Imports System.Xml.Schema
Imports System.ComponentModel

Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports ZallaLor.SchoolhouseBingo3.MyMath.Utilities
Imports ZallaLor.SchoolhouseBingo3.MyCollections

''' <summary>
''' Builds subtraction problems, minuend minus subtrahend, from two value ranges with optional
''' limits on the difference.
''' </summary>
Public Class SubtractionGame
    Inherits Game

#Region "Properties"

    Private _minuend As New BasicSubtractionMinuend
    Public Property Minuend() As BasicSubtractionMinuend
        Get
            Return _minuend
        End Get
        Set(value As BasicSubtractionMinuend)
            _minuend = value
        End Set
    End Property

    Private _subtrahend As New BasicSubtractionSubtrahend
    Public Property Subtrahend() As BasicSubtractionSubtrahend
        Get
            Return _subtrahend
        End Get
        Set(value As BasicSubtractionSubtrahend)
            _subtrahend = value
        End Set
    End Property

    Private _limitDifferences As New LimitDifferencesProperties
    Public Property LimitDifferences() As LimitDifferencesProperties
        Get
            Return _limitDifferences
        End Get
        Set(value As LimitDifferencesProperties)
            _limitDifferences = value
        End Set
    End Property

#End Region

#Region "Methods"

    Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
        If (propGrid Is Nothing) Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim catEnum As PropertyEnumerator = Nothing
        Dim propEnum As PropertyEnumerator = Nothing

        'Category
        catEnum = propGrid.AppendRootCategory(1, "Basic Subtraction Options")
        catEnum.Property.Tag = PropertyTagEnumeration.Category

        ' Common properties are appended first. The subcategories below go into the grid returned
        ' here.
        propGrid = MyBase.GetInitialCommonProperties(propGrid, catEnum)

        '****Subcategory Properties****
        Me.Minuend.GetProperties(propGrid, catEnum, "Minuend")
        Me.Subtrahend.GetProperties(propGrid, catEnum, "Subtrahend")
        Me.LimitDifferences.GetProperties(propGrid, catEnum, "Limit Differences")

    End Sub


    Public Sub New()
        HasOptions = True
        OptionsFileName = "subtraction"
    End Sub

    Public Overrides Function AcquireData() As GameDataCollection
        ' Each group holds the minuend at Numbers(0) and the subtrahend at Numbers(1), as
        ' GenerateData creates them.
        Dim numberSet As NumberSet = GenerateData(NumberOfQuestions)
        Dim gdCollection As New GameDataCollection
        Dim gdItem As GameDataItem

        For i As Integer = 0 To numberSet.Groups.Count - 1
            gdItem = New GameDataItem
            gdItem.Answer = numberSet.Groups(i).Solution.FormattedValue
            gdItem.Clue = numberSet.Groups(i).Numbers(0).FormattedValue + " - " + _
                          numberSet.Groups(i).Numbers(1).FormattedValue + " ="
            gdCollection.Add(gdItem)
        Next

        Return gdCollection

    End Function

    Private Function GenerateData(ByVal numberOfItems As Integer) As NumberSet

        'Declares variables
        Dim counter As Integer
        Dim duplicates As Integer
        Dim iterations As Integer
        Dim valueDifference As Int64

        Dim maximumDifference As Integer
        Dim minimumDifference As Integer

        Dim minuendRangeValues As TCollection(Of DigitRange)
        Dim subtrahendRangeValues As TCollection(Of DigitRange)

        Dim minuendDistribution As DistributionEnumeration
        Dim subtrahendDistribution As DistributionEnumeration

        'Create a new Instance of the NumberSet Class which handles the entire set of numbers to be used.
        Dim numberSet As New MyMath.NumberSet

        Dim numberGroup As MyMath.NumberGroup
        Dim numberOneLow As Integer
        Dim numberOneHigh As Integer
        Dim numberTwoLow As Integer
        Dim numberTwoHigh As Integer
        Dim numberTwoHighAdjusted As Integer
        Dim numberTwoLowAdjusted As Integer

        Dim number1 As MyMath.Number
        Dim number2 As MyMath.Number

        'Prime the NumberSet Class with the number of groups to be populated and also add the number items to the groups
        For item As Integer = 0 To numberOfItems - 1
            numberGroup = New MyMath.NumberGroup


            'Number 1
            number1 = New MyMath.Number
            numberGroup.Numbers.Add(number1)

            'Number 2
            number2 = New MyMath.Number
            numberGroup.Numbers.Add(number2)

            numberSet.Groups.Add(numberGroup)

        Next

        'Read the options set by the user.
        numberOneLow = Me.Minuend.RangeLow
        numberTwoLow = Me.Subtrahend.RangeLow
        numberOneHigh = Me.Minuend.RangeHigh
        numberTwoHigh = Me.Subtrahend.RangeHigh
        minuendDistribution = Me.Minuend.Distribution
        subtrahendDistribution = Me.Subtrahend.Distribution
        minimumDifference = Me.LimitDifferences.MinimumDifference
        maximumDifference = Me.LimitDifferences.MaximumDifference

        'Check to see if the minimum and maximum values conflict. If so set one value to another. Use Math Class.
        numberOneLow = NumberSet.CheckMinValue(numberOneLow, numberOneHigh)
        numberTwoLow = NumberSet.CheckMinValue(numberTwoLow, numberTwoHigh)


        minimumDifference = NumberSet.CheckMinValue(minimumDifference, maximumDifference)

        'Checks to see if the first number's low value is less than the second number's low value.
        'Set the low value to the higher number.
        If numberOneLow < numberTwoLow Then
            numberOneLow = numberTwoLow
        End If

        'get the random ranges for both the first number and the second number.
        minuendRangeValues = SetRanges(numberOneLow, numberOneHigh)
        subtrahendRangeValues = SetRanges(numberTwoLow, numberTwoHigh)

        'Cycle through the set to generate the values for the Numbers.
        For Each numberGroup In numberSet.Groups

            'Generate the random Values
            number1 = numberGroup.Numbers(0)
            number2 = numberGroup.Numbers(1)

            ' Each group gets its own budget of 1001 attempts. counter is this group's position in
            ' Groups and is what CheckForDuplicates receives.
            iterations = 0

            'Start the Do loop
            Do
                'If the values do not have to be less than or equal to the maximum difference, go ahead with the
                'following. Otherwise, go to the segment underneath.
                If Me.LimitDifferences.Limit = False Then
                    'Generate the minuend
                    number1.GeneratedValue = GetRandomLong(numberOneLow, numberOneHigh, minuendDistribution, minuendRangeValues)

                    'See if the subtrahend value would cause the number to be negative. If so, that
                    'fact must be made clearer to the next segment
                    If numberTwoHigh > number1.GeneratedValue Then
                        ' Caps the subtrahend's high end at the minuend. For example, minuend 7
                        ' with subtrahend 1 to 9 uses 1 to 7.
                        numberTwoHighAdjusted = CInt(number1.GeneratedValue)
                        numberTwoLowAdjusted = NumberSet.CheckMinValue(numberTwoLow, numberTwoHighAdjusted)
                    Else
                        numberTwoLowAdjusted = numberTwoLow
                        numberTwoHighAdjusted = numberTwoHigh
                    End If

                    'Generate the subtrahend
                    number2.GeneratedValue = GetRandomLong(numberTwoLowAdjusted, numberTwoHighAdjusted, subtrahendDistribution, subtrahendRangeValues)

                Else
                    'Begin the loop to generate a valid difference. A valid difference is less than or equal
                    'to the maximum difference.
                    For i = 0 To 100
                        'First, loop to create the minuend. Then check it against the minimum difference.
                        Dim secondLoop As Integer
                        ' Up to 51 draws look for a minuend above minimumDifference, and if none
                        ' succeeds the last draw is used. The enclosing loop allows 101 attempts
                        ' at a pair and keeps the last pair when none meets both limits.
                        For secondLoop = 0 To 50

                            'Get the random number
                            number1.GeneratedValue = GetRandomLong(numberOneLow, numberOneHigh, minuendDistribution, minuendRangeValues)

                            'See if the number generated is larger than the minimum difference.
                            If number1.GeneratedValue > minimumDifference Then
                                'If the generated number is larger, leave the loop because it is within the
                                'correct range.
                                Exit For
                            End If

                        Next

                        'See if the subtrahend value would cause the number to be negative. If so, that
                        'fact must be made clearer to the next segment. If the number is the same or less
                        'than the known minimum, go with the same value.
                        If numberTwoHigh > number1.GeneratedValue Then
                            ' The same cap as in the unlimited branch.
                            numberTwoHighAdjusted = CInt(number1.GeneratedValue)
                            numberTwoLowAdjusted = NumberSet.CheckMinValue(numberTwoLow, numberTwoHighAdjusted)
                        Else
                            ' The minuend is at or above the subtrahend's high end. For example,
                            ' minuend 15 with high end 9 gives a subtrahend range of 6 to 9.
                            numberTwoLowAdjusted = NumberSet.CheckMinValue(CInt(number1.GeneratedValue - numberTwoHigh), numberTwoHigh)
                            numberTwoHighAdjusted = numberTwoHigh
                        End If

                        'This segment checks to see if the difference between the minuend and the
                        'lowest possible subtrahend is larger than the maximum difference. If so, it
                        'redoes the boundaries of the subtrahend so the difference cannot go beyond
                        'the user's specified maximum difference.
                        If (number1.GeneratedValue - numberTwoLowAdjusted) > maximumDifference Then
                            'Need to reset the numberTwoLow to correct this incident.
                            numberTwoLowAdjusted = CInt(number1.GeneratedValue - maximumDifference)
                            'Still want to see if the number's largest amount can be up to its highest
                            numberTwoHighAdjusted = CInt(number1.GeneratedValue)
                        End If

                        'Generate the subtrahend
                        number2.GeneratedValue = GetRandomLong(numberTwoLowAdjusted, numberTwoHighAdjusted, subtrahendDistribution, subtrahendRangeValues)

                        'Calculate the values and verify that it complies with the requirements of the user
                        'if so, leave the calculation, otherwise loop through again.
                        valueDifference = number1.GeneratedValue - number2.GeneratedValue


                        ' Both limits are inclusive. When the difference with the lowest
                        ' subtrahend would exceed the maximum, the range is narrowed first. For
                        ' example, minuend 15 with maximum 5 narrows the subtrahend to 10 to 15.
                        ' The minimum is only met by the draw itself, so this check decides.
                        If valueDifference <= maximumDifference AndAlso valueDifference >= minimumDifference Then
                            'If both conditions are met, exit the For loop
                            Exit For
                        End If

                    Next
                End If

                'Exit the Do if no duplicate exists.
                'Otherwise count the attempt. When the maximum number of attempts is reached,
                'the duplicate is kept and counted.
                If Not numberSet.CheckForDuplicates(counter, numberGroup) Then
                    Exit Do
                End If

                ' Only the final attempt counts the duplicate, so each group adds at most one to
                ' duplicates, and the pair from that attempt is kept.
                If iterations = 1000 Then
                    duplicates = duplicates + 1
                End If

                iterations = iterations + 1

            Loop Until iterations > 1000

            'Format the values for display
            FormatNumbers(numberGroup)

            'Calculate the numberSet's answer
            CalculateSolution(numberGroup)

            'Increment the counter
            counter = counter + 1

        Next

        'Test for duplicates. If duplicates exist in one or more numbers, set the has duplicates variable to true.
        If duplicates > 0 Then
            HasDuplicates = True
        Else
            HasDuplicates = False
        End If

        Return numberSet

    End Function

    Private Sub FormatNumbers(ByVal numberGroup As MyMath.NumberGroup)
        'Formats the Values
        numberGroup.Numbers(0).ModifiedValue = CDec(numberGroup.Numbers(0).GeneratedValue)
        numberGroup.Numbers(0).Rounded = False
        numberGroup.Numbers(0).DecimalPadding = True
        numberGroup.Numbers(0).Currency = False
        numberGroup.Numbers(0).SetDecimalFormatting()

        numberGroup.Numbers(1).ModifiedValue = CDec(numberGroup.Numbers(1).GeneratedValue)
        numberGroup.Numbers(1).Rounded = False
        numberGroup.Numbers(1).DecimalPadding = True
        numberGroup.Numbers(1).Currency = False
        numberGroup.Numbers(1).SetDecimalFormatting()
    End Sub

    ''' <summary>
    ''' Uses DecimalValue, not GeneratedValue. GenerateData calls FormatNumbers on the group before
    ''' this.
    ''' </summary>
    Private Sub CalculateSolution(ByVal numberGroup As MyMath.NumberGroup)
        Dim number1 As MyMath.Number = numberGroup.Numbers(0)
        Dim number2 As MyMath.Number = numberGroup.Numbers(1)

        'Calculate the Answer
        numberGroup.Solution.DecimalValue = number1.DecimalValue - number2.DecimalValue
        numberGroup.Solution.SetFormatting()
    End Sub

    Public Overrides Function WriteProperties(writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        ' Minuend, Subtrahend and LimitDifferences are written inside the SubtractionOptions
        ' element, after the common properties. ReadProperties finds them by that element name and
        ' namespace, so both must stay in step.
        If (writer IsNot Nothing) Then
            'Write the subtraction options first
            writer.WriteStartElement("SubtractionOptions", "http://www.zallalor.example")
            'Write the common properties
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

            'Write the Minuend
            writer = Me.Minuend.WriteProperties(writer)

            'Write the Subtrahend
            writer = Me.Subtrahend.WriteProperties(writer)

            'Write Limit Differences here.
            writer = Me.LimitDifferences.WriteProperties(writer)

            writer.WriteEndElement()
        End If

        Return writer
    End Function


    Public Overrides Sub ReadProperties(iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me, "SubtractionOptions")

        'Read Minuend
        Dim baseIterator As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren("SubtractionOptions", "http://www.zallalor.example")
        ' Moves onto the first SubtractionOptions child. The same clone then feeds all three
        ' readers.
        baseIterator.MoveNext()
        Dim specificsIterator As System.Xml.XPath.XPathNodeIterator = baseIterator.Clone
        Me.Minuend.ReadProperties(specificsIterator)

        'Read Subtrahend
        Me.Subtrahend.ReadProperties(specificsIterator)

        Me.LimitDifferences.ReadProperties(specificsIterator)
    End Sub
#End Region

End Class


''' <summary>
''' Provides the option configurations for the minuend for subtraction operations.
''' </summary>
Public Class BasicSubtractionMinuend
    Implements System.ICloneable

    ''' <summary>
    ''' All fields are value types, so the copy is independent.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim cClone As BasicSubtractionMinuend = CType(MemberwiseClone(), BasicSubtractionMinuend)
        Return cClone
    End Function

    Private _rangeHigh As Integer = 18
    Private _rangeLow As Integer = 1
    Private _distribution As Enumerations.DistributionEnumeration = Enumerations.DistributionEnumeration.Normal

    ''' <summary>
    ''' The bounds 0 and 9999 are repeated in the comment text built in GetProperties, so change
    ''' both together.
    ''' </summary>
    <Browsable(True)> _
    <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(PropertyValidatorMinMax), 0, 9999)> _
    Public Property RangeHigh() As Integer
        Get
            Return _rangeHigh
        End Get
        Set(value As Integer)
            _rangeHigh = value
        End Set
    End Property

    <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(PropertyValidatorMinMax), 0, 9999)> _
    <Browsable(True)> _
    Public Property RangeLow() As Integer
        Get
            Return _rangeLow
        End Get
        Set(value As Integer)
            _rangeLow = value
        End Set
    End Property

    <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
    <Browsable(True)> _
    Public Property Distribution() As Enumerations.DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(value As Enumerations.DistributionEnumeration)
            _distribution = value
        End Set
    End Property

    ''' <summary>
    ''' The caller supplies the subcategory name shown in the grid. The XML always uses the fixed
    ''' name "Minuend".
    ''' </summary>
    Public Sub GetProperties(propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, categoryEnum As PropertyEnumerator, subcategoryName As String)
        If (propGrid Is Nothing) Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim subcatEnum As PropertyEnumerator = Nothing
        Dim propEnum As PropertyEnumerator = Nothing

        'Add Subcategory
        subcatEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

        'The valid range matches the limits of the validators (0 to 9999).
        Dim numberStr As String = (0).ToString("N0") + " to " + _
                                  (9999).ToString("N0")

        'Range High
        propEnum = propGrid.AppendProperty(subcatEnum, 1, "Range High", Me, "RangeHigh", "")
        ' N0 formats with the current culture's group separator, e.g. 9999 shows as 9,999 in
        ' English cultures.
        propEnum.Property.Comment = "Sets the high end of the value range. Valid values: " + numberStr
        propEnum.Property.Tag = PropertyTagEnumeration.Generate

        'Range Low
        propEnum = propGrid.AppendProperty(subcatEnum, 1, "Range Low", Me, "RangeLow", "")
        propEnum.Property.Comment = "Sets the low end of the value range. Valid values: " + numberStr
        propEnum.Property.Tag = PropertyTagEnumeration.Generate

        'Distribution
        propEnum = propGrid.AppendProperty(subcatEnum, 3, "Distribution", Me, "Distribution", "")
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        propEnum.Property.Value.Look = New PropertyRadioButtonLook()
        ' One row per radio option, so both distributions are visible.
        propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues.Length
        propEnum.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        propEnum.Property.Tag = PropertyTagEnumeration.Generate

    End Sub


#Region "Xml Reading and Writing"

    Public Function WriteProperties(writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        If (writer IsNot Nothing) Then
            ' "Minuend" here must match the name ReadProperties passes.
            writer = XmlUtilities.WriteProperties(writer, Me, "Minuend")
        End If

        Return writer
    End Function

    Public Function ReadProperties(iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "Minuend")

        Return True
    End Function


#End Region

End Class
