' Rounding-practice game that shows its options in a property grid, draws distinct random numbers
' in a range, scales them to decimal or currency values, picks a place to round each one to, and
' turns the results into clue and answer pairs. AcquireData drives the work. GenerateData refills
' the shared myValueSets field and then runs SetDecimalPlaces, SetDigits, SetRoundToPoints and
' RoundValues in that order, and each step reads what the previous one stored on every value set.
' The round-to choices live in RoundToCollection, which the constructor fills with defaults and
' OnEdit changes through a checklist dialog. Options are saved and loaded through XmlUtilities
' under the name Options.
Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports System.Globalization
Imports ZallaLor.SchoolhouseBingo3.PropertyEditors
Imports ZallaLor.SchoolhouseBingo3.TypeConverters
Imports System.ComponentModel
Imports System.Xml

Public Class RoundingGame
    Inherits Game

    ''' <summary>
    ''' Shared working list: GenerateData clears and refills it, and the later Set and Round steps
    ''' read and update the same value set objects.
    ''' </summary>
    Private myValueSets As New RoundingValueSetCollection

    Private _selectRounding As String = String.Empty
    <TypeConverter(GetType(ZallaLor.SchoolhouseBingo3.TypeConverters.ConverterGeneric))> _
    Public Property SelectRounding() As String
        Get
            Return _selectRounding
        End Get
        Set(ByVal value As String)
            value = String.Empty
            Me._selectRounding = value
        End Set
    End Property

    ''' <summary>
    ''' Ordered list of round-to labels whose Active flag marks them as selectable; the label text
    ''' is compared verbatim with digit place values in RoundingValueSet.CanRoundToSelection.
    ''' </summary>
    Private _roundToCollection As New TCollection(Of PatternItem)
    Public ReadOnly Property RoundToCollection() As TCollection(Of PatternItem)
        Get
            Return Me._roundToCollection
        End Get
    End Property

    Private _roundingMethod As RoundingMethodEnumeration = RoundingMethodEnumeration.Common
    <Browsable(True)> _
    Public Property RoundingMethod() As RoundingMethodEnumeration
        Get
            Return _roundingMethod
        End Get
        Set(ByVal value As RoundingMethodEnumeration)
            _roundingMethod = value
        End Set
    End Property

    ''' <summary>
    ''' The defaults give numbers between 1000 and 9999 before decimal scaling; the validator bounds
    ''' are the same ones GetProperties prints as the valid range.
    ''' </summary>
    Private _rangeHigh As Long = 9999
    <PropertyValidator(GetType(PropertyValidatorMinMax), _
    -9999999999, _
    9999999999), _
    Browsable(True)> _
    Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Long)
            _rangeHigh = value
        End Set
    End Property

    Private _rangeLow As Long = 1000
    <PropertyValidator(GetType(PropertyValidatorMinMax), _
    -9999999999, _
    9999999999), _
    Browsable(True)> _
    Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal value As Long)
            _rangeLow = value
        End Set
    End Property
    Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal
    <PropertyValueDisplayedAs("Normal", _
    "Balanced"), _
    Browsable(True)> _
    Public Property Distribution() As DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal value As DistributionEnumeration)
            _distribution = value
        End Set
    End Property

    ''' <summary>
    ''' Text setting passed to MyMath.Utilities.GetDecimalPlaces in SetDecimalPlaces; when Currency
    ''' is set it is ignored and two places are used.
    ''' </summary>
    Private _decimals As String = 0
    <Browsable(True), _
    TypeConverter(GetType(ConverterGeneric)), _
    Editor(GetType(EditorDecimals), _
    GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Decimals() As String
        Get
            Return _decimals
        End Get
        Set(ByVal value As String)
            _decimals = value
        End Set
    End Property

    Private _currency As Boolean
    <PropertyValueDisplayedAs("", _
    ""), _
    Browsable(True)> _
    Public Property Currency() As Boolean
        Get
            Return _currency
        End Get
        Set(ByVal value As Boolean)
            _currency = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the Rounding Options category: first the shared rows from GetInitialCommonProperties,
    ''' then one row per rounding setting, each bound by property name to this object. Throws
    ''' ArgumentNullException when no grid is given.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As PropertyGrid)
        If (propGrid Is Nothing) Then _
            Throw New ArgumentNullException("propGrid")

        'get common options
        Dim optionsNode As PropertyEnumerator = Nothing
        Dim node As PropertyEnumerator = Nothing

        optionsNode = propGrid.AppendRootCategory(1, "Rounding Options")
        optionsNode.Property.Tag = PropertyTagEnumeration.Category

        propGrid = GetInitialCommonProperties(propGrid, optionsNode)

        node = propGrid.AppendProperty(optionsNode, 3, "Rounding Method", Me, "RoundingMethod", "")
        node.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        node.Property.Value.Look = New PropertyRadioButtonLook()
        ' Makes the row one line taller per enumeration value so every radio button shows at once.
        node.Property.HeightMultiplier = node.Property.Value.GetDisplayedValues.Length
        node.Property.Tag = PropertyTagEnumeration.Generate
        node.Property.Comment = "Sets the rounding method. Common rounding " _
        & "rounds the midpoint value (5) away from zero. Unbiased " _
        & "rounding, also known as statistician's or banker's rounding, " _
        & "rounds the midpoint value (5) to the nearest even number."


        node = propGrid.AppendProperty(optionsNode, 6, "Round To", Me, "RoundToCollection", "")
        node.Property.Feel = propGrid.GetRegisteredFeel("editbutton")
        node.Property.Tag = PropertyTagEnumeration.Generate
        node.Property.Comment = "Selects the number values to round to."

        ' Formats the validator bounds in the user's culture, e.g. "-9,999,999,999 to
        ' 9,999,999,999" under en-US, and reuses the text in both range comments.
        Dim strValidValues As String = (-9999999999L).ToString("N0", CultureInfo.CurrentCulture) _
            & " to " _
            & (9999999999L).ToString("N0", CultureInfo.CurrentCulture)

        node = propGrid.AppendProperty(optionsNode, 1, "Range High", Me, "RangeHigh", "")
        node.Property.Comment = "Sets the high end of the value range. Valid values: " & strValidValues
        node.Property.Tag = PropertyTagEnumeration.Generate

        node = propGrid.AppendProperty(optionsNode, 1, "Range Low", Me, "RangeLow", "")
        node.Property.Comment = "Sets the low end of the value range. Valid values: " & strValidValues
        node.Property.Tag = PropertyTagEnumeration.Generate

        node = propGrid.AppendProperty(optionsNode, 3, "Distribution", Me, "Distribution", "")
        node.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        node.Property.Value.Look = New PropertyRadioButtonLook()
        node.Property.HeightMultiplier = node.Property.Value.GetDisplayedValues.Length
        node.Property.Comment = "Determines whether numbers have a normal or balanced distribution of " _
        & "values across the selected range."
        node.Property.Tag = PropertyTagEnumeration.Generate


        node = propGrid.AppendProperty(optionsNode, 8001, "Decimals", Me, "Decimals", "")
        node.Property.Tag = PropertyTagEnumeration.Generate
        node.Property.Comment = "Sets the number of decimal places in each number."


        node = propGrid.AppendProperty(optionsNode, 8, "Currency", Me, "Currency", "")
        node.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        node.Property.Value.Look = New PropertyCheckboxLook()
        node.Property.Tag = PropertyTagEnumeration.Generate
        node.Property.Comment = "Determines whether values are formatted as currency."
    End Sub

    ''' <summary>
    ''' Marks the game as having options saved under the roundingnumbers file name and loads the
    ''' default round-to list, so a new game rounds to tens.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        HasOptions = True 'we have options 
        OptionsFileName = "roundingnumbers" 'file name
        LoadRoundToCollection()
    End Sub

    ''' <summary>
    ''' Generates NumberOfQuestions value sets and turns each one into a clue and answer pair in the
    ''' same order; the answer is the rounded value as GetFormattedAnswer renders it.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection


        ' This local shadows the field but receives the same collection that GenerateData returns.
        Dim myValueSets As RoundingValueSetCollection

        myValueSets = GenerateData(NumberOfQuestions)

        Dim gdc As New GameDataCollection
        Dim gdi As GameDataItem

        Dim counter As Integer
        For counter = 0 To myValueSets.Count - 1
            gdi = New GameDataItem

            gdi.Answer = myValueSets(counter).GetFormattedAnswer
            ' RoundTo is empty when no active label matched a digit within the retry limit, or
            ' when no label was active at all; the answer is then the unrounded value. A match
            ' gives, for example, "1,234  round to nearest ten (10)" in en-US.
            If myValueSets(counter).RoundTo.Trim = String.Empty Then
                gdi.Clue = myValueSets(counter).GetFormattedValue & "  rounding not possible with current settings"
            Else
                gdi.Clue = myValueSets(counter).GetFormattedValue & "  round to nearest " & myValueSets(counter).RoundTo.ToLower
            End If

            gdc.Add(gdi)
        Next

        Return gdc
    End Function

    ''' <summary>
    ''' Defaults run in ascending order from thousandths to billions, and only Ten starts active.
    ''' This order fixes the checklist indices that OnEdit relies on, and each label must equal a
    ''' digit's PlaceValue text to be chosen.
    ''' </summary>
    Private Sub LoadRoundToCollection()
        Dim item As New PatternItem
        item.Value = "Thousandth (0.001)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Hundredth (0.01)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Tenth (0.1)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "One (1)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Ten (10)"
        item.Active = True
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Hundred (100)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Thousand (1000)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Ten Thousand (10000)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Hundred Thousand (100000)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Million (1000000)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Ten Million (10000000)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Hundred Million (100000000)"
        RoundToCollection.Add(item)

        item = New PatternItem
        item.Value = "Billion (1000000000)"
        RoundToCollection.Add(item)
    End Sub

    ''' <summary>
    ''' Draws numberOfItems values in the range using the chosen distribution, avoiding duplicates
    ''' where it can, then derives every other field of each value set.
    ''' </summary>
    Private Function GenerateData(ByVal numberOfItems As Integer) As RoundingValueSetCollection

        Dim minValue As Long = Me.RangeLow
        Dim maxValue As Long = Me.RangeHigh
        ' The low limit goes through CheckMinValue against the high limit, and the resulting pair
        ' feeds SetRanges, whose ranges GetRandomLong uses together with the Distribution setting.
        minValue = MyMath.Utilities.CheckMinValue(minValue, maxValue)

        Dim ranges As TCollection(Of DigitRange)
        ranges = MyMath.Utilities.SetRanges(minValue, maxValue)

        Dim attempts As Integer
        Dim isDuplicate As Boolean
        Dim numberOfDuplicates As Integer

        Dim randomNumber As Long

        'clear
        Me.myValueSets.Clear()

        Dim itemCounter As Integer
        Dim currentItemCounter As Integer
        Dim newValue As RoundingValueSet

        For itemCounter = 0 To numberOfItems - 1
            attempts = 0
            Do

                ' Each item gets up to 1001 draws, attempts 0 through 1000, to differ from every
                ' earlier value.
                randomNumber = MyMath.Utilities.GetRandomLong(minValue, maxValue, _
                                    Me.Distribution, _
                                    ranges)

                '*********do a dup check**********

                For currentItemCounter = 0 To itemCounter - 1
                    ' Equality is tested on the whole Number before scaling, against each value
                    ' already kept for earlier items.
                    If randomNumber = myValueSets(currentItemCounter).Number Then 'dup 
                        isDuplicate = True
                        Exit For
                    End If
                    isDuplicate = False
                Next


                'check for dups
                If isDuplicate = False Then
                    newValue = New RoundingValueSet
                    newValue.Number = randomNumber
                    Me.myValueSets.Add(newValue)
                    Exit Do
                ElseIf attempts = 1000 Then
                    newValue = New RoundingValueSet
                    newValue.Number = randomNumber
                    Me.myValueSets.Add(newValue)
                    numberOfDuplicates = numberOfDuplicates + 1
                End If
                attempts = attempts + 1

            Loop While attempts <= 1000


        Next 'item counter
        ' HasDuplicates is set when 1001 draws in a row all repeated earlier values, as with a
        ' narrow range and many questions.
        If numberOfDuplicates > 0 Then
            Me.HasDuplicates = True
        Else
            Me.HasDuplicates = False
        End If

        ' Order matters: digits come from the formatted scaled value, the round-to choice searches
        ' those digits, and rounding needs the RoundingDecimals that the choice stores.
        SetDecimalPlaces()
        SetDigits()
        SetRoundToPoints()
        RoundValues()
        Return Me.myValueSets
    End Function

    ''' <summary>
    ''' Turns each whole number into a decimal by multiplying it by 0.1 raised to the place count,
    ''' so the last digits of the integer become the fraction.
    ''' </summary>
    Private Sub SetDecimalPlaces()
        'set decimal places
        Dim decimalPlacesList() As Integer = MyMath.Utilities.GetDecimalPlaces(Me.Decimals, 100)
        Dim decimalMultiplier As Decimal
        Dim currentDecimalPlaces As Integer

        If Me.Currency = True Then
            For Each valueSet As RoundingValueSet In myValueSets
                ' Currency always uses two places: Number 12345 times 0.01 gives 123.45, which is
                ' later shown with the C2 format.
                currentDecimalPlaces = 2

                decimalMultiplier = CDec(0.1 ^ currentDecimalPlaces)

                valueSet.DecimalValue = valueSet.Number * decimalMultiplier
                valueSet.DecimalPlaces = currentDecimalPlaces
                valueSet.IsCurrency = True
            Next
        Else

            For Each valueSet As RoundingValueSet In myValueSets
                ' Each non-currency set takes its place count from the list built from Decimals,
                ' at the index GetDecimalCounter returns. With 0 places the multiplier is 1 and
                ' the value stays whole.
                currentDecimalPlaces = decimalPlacesList(MyMath.Utilities.GetDecimalCounter)

                decimalMultiplier = CDec(0.1 ^ currentDecimalPlaces)

                valueSet.DecimalValue = valueSet.Number * decimalMultiplier
                valueSet.DecimalPlaces = currentDecimalPlaces
                valueSet.IsCurrency = False
            Next
        End If

    End Sub


    ''' <summary>
    ''' Splits each formatted value into digits with place values for SetRoundToPoints to search; it
    ''' reads DecimalValue and DecimalPlaces through GetFormattedValue, so it must run after
    ''' SetDecimalPlaces.
    ''' </summary>
    Private Sub SetDigits()

        For Each valueSet As RoundingValueSet In myValueSets
            valueSet.DigitizedNumber.NumberToDigits(valueSet.GetFormattedValue, _
                                       valueSet.DecimalPlaces)
        Next

    End Sub

    ''' <summary>
    ''' Collects the labels of active round-to items and lets each value set draw one that matches
    ''' one of its digits. With no active item nothing is drawn, so RoundTo stays empty and
    ''' CanBeRounded stays False.
    ''' </summary>
    Private Sub SetRoundToPoints()
        Dim selectedItems As New ArrayList

        For Each pItem As PatternItem In RoundToCollection
            If pItem.Active = True Then
                selectedItems.Add(pItem.Value)
            End If
        Next

        If selectedItems.Count < 1 Then
        Else
            For Each valueSet As RoundingValueSet In myValueSets
                valueSet.SetRoundToPoint(selectedItems)
            Next

        End If
    End Sub

    Private Sub SetRoundToPoint()

        For Each valueSet As RoundingValueSet In myValueSets
            valueSet.SetRoundToPoint(valueSet.RoundTo)
        Next

    End Sub

    ''' <summary>
    ''' Maps the enumeration to the text that RoundingValueSet.RoundValue tests: Common selects the
    ''' away-from-zero helper, and any other value selects the to-even helper.
    ''' </summary>
    Private Sub RoundValues()
        Dim methodName As String = String.Empty
        If Me.RoundingMethod = RoundingMethodEnumeration.Common Then
            methodName = "Common"
        Else
            methodName = "Unbiased"
        End If

        For Each valueSet As RoundingValueSet In myValueSets
            valueSet.RoundingMethod = methodName
            valueSet.RoundValue()
        Next
    End Sub
    ''' <summary>
    ''' Opens the checklist on the current round-to list and, on OK, copies each check state to the
    ''' item at the same index; an indeterminate box leaves that item's Active flag unchanged.
    ''' </summary>
    Public Overrides Sub OnEdit()
        MyBase.OnEdit()

        Using rts As New RoundToSelector(Me.RoundToCollection)
            Dim result As DialogResult = rts.ShowDialog
            If result = Windows.Forms.DialogResult.OK Then


                Dim counter As Integer
                For counter = 0 To rts.checkList.Items.Count - 1
                    If rts.checkList.GetItemCheckState(counter) = CheckState.Checked Then
                        Me.RoundToCollection.Item(counter).Active = True
                    ElseIf rts.checkList.GetItemCheckState(counter) = CheckState.Unchecked Then
                        Me.RoundToCollection.Item(counter).Active = False
                    End If
                Next
            End If

        End Using


    End Sub
    ''' <summary>
    ''' Returns the writer unchanged when it is Nothing; otherwise XmlUtilities writes this object's
    ''' properties under the Options name.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Options")
        End If

        Return writer
    End Function

    ''' <summary>
    ''' Reads the same Options name that WriteProperties writes.
    ''' </summary>
    Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)

        XmlUtilities.ReadProperties(iterator, Me, "Options")

    End Sub
End Class
