' Builds metric conversion problems (length, mass and capacity) for a bingo-style game and exposes
' their options in a property grid. The constructor seeds a fixed table of categories and units.
' AcquireData first applies the litre spelling, then GenerateData draws values and takes unit
' pairs from a 100-entry pool built by GetUnitPairs, which uses GetSelectedUnits and GetUnitPair.
' It turns each value set into an answer and clue pair. OnEdit, WriteProperties and ReadProperties
' keep the checked state of categories and units in step with the tree dialog and the saved
' options, matching items by position, so the category and unit order set in LoadMeasures must not
' change.
#Region " Imports "

Imports System.Xml
Imports System.Xml.XPath

Imports VisualHint.SmartPropertyGrid

Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.MyMath

#End Region

''' <summary>
''' Class for Metric Measures game object.
''' </summary>
''' <remarks>
''' It creates problems that dictate measurement conversions using the Metric
''' System.
''' </remarks>
Public Class MetricMeasuresGame : Inherits Game

    ''' <summary>
    ''' The tick count is reduced modulo Int32.MaxValue so the seed fits the Int32 parameter of the
    ''' Random constructor. This generator picks conversion directions, categories and unit indices;
    ''' numeric values come from MyMath.Utilities.
    ''' </summary>
    Public MyRandom As New Random(Date.Now.Ticks Mod Int32.MaxValue)
    ''' <summary>
    ''' Defaults give values from 1 to 99. Both range properties are limited to 1 through 9,999,999
    ''' by their validators, which matches the text GetProperties shows.
    ''' </summary>
    Private _rangeHigh As Int64 = 99
    Private _rangeLow As Int64 = 1
    Private _distribution As DistributionEnumeration = DistributionEnumeration.Balanced
    ''' <summary>
    ''' Holds the decimal-places choice that GenerateData passes to AcquireDecimalMultipliers to
    ''' build its pool of multipliers.
    ''' </summary>
    Private _decimals As String = 0
    Private _round As Boolean
    Private _selectMeasures As String = String.Empty
    ''' <summary>
    ''' Category order is Length, Mass, Capacity, set by LoadMeasures. ChangeLitreFormat, OnEdit and
    ''' ReadProperties all index this collection by position and rely on that order.
    ''' </summary>
    Private _measures As New TCollection(Of MetricMeasuresCategory)
    Private _conversionDirection As MetricConversionDirectionEnumeration = MetricConversionDirectionEnumeration.Mixed
    Private _literFormat As MetricLiterFormatEnumeration = MetricLiterFormatEnumeration.Uppercase

    ''' <summary>
    ''' The validator limits edits made in the grid to 1 through 9,999,999. The setter itself
    ''' accepts any value, and GenerateData reconciles low and high before using them.
    ''' </summary>
    <PropertyValidator(GetType(PropertyValidatorMinMax), _
         CType(1, Int64), CType(9999999, Int64)), _
     System.ComponentModel.Browsable(True)> _
    Public Property RangeHigh() As Int64
        Get
            Return _rangeHigh
        End Get
        Set(ByVal Value As Int64)
            _rangeHigh = Value
        End Set
    End Property

    <PropertyValidator(GetType(PropertyValidatorMinMax), _
         CType(1, Int64), CType(9999999, Int64)), _
     System.ComponentModel.Browsable(True)> _
    Public Property RangeLow() As Int64
        Get
            Return _rangeLow
        End Get
        Set(ByVal Value As Int64)
            _rangeLow = Value
        End Set
    End Property

    ''' <summary>
    ''' The grid shows these labels as radio buttons, and GetProperties sizes the row by the number
    ''' of labels.
    ''' </summary>
    <PropertyValueDisplayedAs("Normal", "Balanced"), _
     System.ComponentModel.Browsable(True)> _
    Public Property Distribution() As DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal Value As DistributionEnumeration)
            _distribution = Value
        End Set
    End Property

    <System.ComponentModel.Editor(GetType(ZallaLor.SchoolhouseBingo3.PropertyEditors.EditorDecimals), _
        GetType(System.Drawing.Design.UITypeEditor)), _
     System.ComponentModel.TypeConverter(GetType(ZallaLor.SchoolhouseBingo3.TypeConverters.ConverterGeneric)), _
     System.ComponentModel.Browsable(True)> _
    Public Property Decimals() As String
        Get
            Return _decimals
        End Get
        Set(ByVal Value As String)
            _decimals = Value
        End Set
    End Property

    <PropertyValueDisplayedAs("Yes", "No"), _
     System.ComponentModel.Browsable(True)> _
    Public Property Round() As Boolean
        Get
            Return _round
        End Get
        Set(ByVal Value As Boolean)
            _round = Value
        End Set
    End Property

    ''' <summary>
    ''' Bound to an edit-button row in the grid. The button opens the OnEdit dialog, which is where
    ''' units are actually chosen.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(ZallaLor.SchoolhouseBingo3.TypeConverters.ConverterGeneric))> _
    Public Property SelectMeasures() As String
        Get
            Return _selectMeasures
        End Get
        Set(ByVal Value As String)
            Value = String.Empty
            _selectMeasures = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only so callers change categories and units in place rather than replacing the
    ''' collection, which would break the positional lookups elsewhere.
    ''' </summary>
    Public ReadOnly Property Measures() As TCollection(Of MetricMeasuresCategory)
        Get
            Return _measures
        End Get
    End Property

    ''' <summary>
    ''' Five display labels, one for each direction; GenerateData maps them to the numeric
    ''' directions 0 to 3.
    ''' </summary>
    <PropertyValueDisplayedAs("Small to Large", "Small to Largest", "Large to Small", "Large to Smallest", "Mixed"), _
    System.ComponentModel.Browsable(True)> _
    Public Property ConversionDirection() As MetricConversionDirectionEnumeration
        Get
            Return _conversionDirection
        End Get
        Set(ByVal Value As MetricConversionDirectionEnumeration)
            _conversionDirection = Value
        End Set
    End Property

    ''' <summary>
    ''' Chooses between the lowercase and uppercase spellings that ChangeLitreFormat writes into the
    ''' Capacity units before each generation.
    ''' </summary>
    <PropertyValueDisplayedAs("Lowercase", "Uppercase"), _
       System.ComponentModel.Browsable(True)> _
    Public Property LiterFormat() As MetricLiterFormatEnumeration
        Get
            Return _literFormat
        End Get
        Set(ByVal Value As MetricLiterFormatEnumeration)
            _literFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds a "Metric Measures Options" root category after the common game properties. Each option
    ''' row is tagged Generate, and the radio-button rows are made tall enough to show every
    ''' displayed value.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")
        Dim rootCategory As PropertyEnumerator = Nothing
        Dim Property_ As PropertyEnumerator = Nothing

        rootCategory = propGrid.AppendRootCategory(1, "Metric Measures Options")
        rootCategory.Property.Tag = PropertyTagEnumeration.Category

        ' The shared options are appended first, so the metric-specific rows appear after them
        ' under the same root category.
        propGrid = GetInitialCommonProperties(propGrid, rootCategory)

        ' Formats both range limits with group separators in the current culture, so the comment
        ' text reads, for example, "1 to 9,999,999" in an English locale.
        Dim validValues As String = CInt(1).ToString("N0", System.Globalization.CultureInfo.CurrentCulture) & " to " & _
            CInt(9999999).ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

        Property_ = propGrid.AppendProperty(rootCategory, 1, "Range High", Me, "RangeHigh", "")
        Property_.Property.Comment = "Sets the high end of the value range. Valid values: " & validValues
        Property_.Property.Tag = PropertyTagEnumeration.Generate

        Property_ = propGrid.AppendProperty(rootCategory, 1, "Range Low", Me, "RangeLow", "")
        Property_.Property.Comment = "Sets the low end of the value range. Valid values: " & validValues
        Property_.Property.Tag = PropertyTagEnumeration.Generate

        Property_ = propGrid.AppendProperty(rootCategory, 3, "Distribution", Me, "Distribution", "")
        Property_.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        Property_.Property.Value.Look = New PropertyRadioButtonLook
        ' Sets the row height in lines to the number of displayed labels. Two labels give a
        ' two-line row, so every radio button is visible.
        Property_.Property.HeightMultiplier = Property_.Property.Value.GetDisplayedValues.Length
        Property_.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        Property_.Property.Tag = PropertyTagEnumeration.Generate

        ' The "editbutton" feel is what routes the user to OnEdit, the tree-based selector for
        ' units.
        Property_ = propGrid.AppendProperty(rootCategory, 6, "Units of Measure", Me, "SelectMeasures", "")
        Property_.Property.Feel = propGrid.GetRegisteredFeel("editbutton")
        Property_.Property.Tag = PropertyTagEnumeration.Generate
        Property_.Property.Comment = "Selects the active metric units."

        Property_ = propGrid.AppendProperty(rootCategory, 3, "Conversion Direction", Me, "ConversionDirection", "")
        Property_.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        Property_.Property.Value.Look = New PropertyRadioButtonLook
        Property_.Property.HeightMultiplier = Property_.Property.Value.GetDisplayedValues.Length
        Property_.Property.Tag = PropertyTagEnumeration.Generate
        Property_.Property.Comment = "Sets the direction of the conversion."

        Property_ = propGrid.AppendProperty(rootCategory, 3, "Liter Symbol Format", Me, "LiterFormat", "")
        Property_.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        Property_.Property.Value.Look = New PropertyRadioButtonLook
        Property_.Property.HeightMultiplier = Property_.Property.Value.GetDisplayedValues.Length
        Property_.Property.Tag = PropertyTagEnumeration.Generate
        Property_.Property.Comment = "Sets the case of the symbol for liter."

    End Sub

    ''' <summary>
    ''' Options are saved under the name "metricmeasurement". LoadMeasures must run here, because
    ''' every other method assumes the three categories and their units already exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        HasOptions = True
        OptionsFileName = "metricmeasurement"

        Me.LoadMeasures()
    End Sub

    ''' <summary>
    ''' Runs ChangeLitreFormat before GenerateData. GetSelectedUnits copies abbreviations at
    ''' selection time, so reversing the order would produce problems with the previous litre
    ''' spelling.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection
        Me.ChangeLitreFormat()
        Dim gameData_ As GameDataCollection
        Dim gameDataItem_ As GameDataItem
        Dim gameDataItemSet_ As MetricMeasuresValueSetCollection = Me.GenerateData(NumberOfQuestions)

        gameData_ = New GameDataCollection
        ' Each generated value set becomes one game item, with the formatted solution as the
        ' answer and the formatted question as the clue, in the same order as generated.
        For i As Int32 = 0 To (gameDataItemSet_.Count - 1)
            gameDataItem_ = New GameDataItem
            gameDataItem_.Answer = gameDataItemSet_.Item(i).FormattedSolution
            gameDataItem_.Clue = gameDataItemSet_.Item(i).FormattedQuestion

            gameData_.Add(gameDataItem_)
        Next

        Return gameData_
    End Function

    ''' <summary>
    ''' Shows the selector dialog over the current Measures. Only when it returns OK are the check
    ''' and expand states copied back.
    ''' </summary>
    Public Overrides Sub OnEdit()
        MyBase.OnEdit()

        Dim treeViewCat As TreeNode
        Dim treeViewUnit As TreeNode

        Dim measuresSelector As New MetricMeasuresSelector(Me.Measures)
        Dim result As DialogResult = measuresSelector.ShowDialog

        If result = DialogResult.OK Then

            ' The copy is purely positional. Tree node k maps to category k, and child node m maps
            ' to unit m. It is only correct if the dialog builds its nodes in the same order as
            ' Measures and Units.
            For k As Int32 = 0 To (measuresSelector.TreeView1.Nodes.Count - 1)
                treeViewCat = measuresSelector.TreeView1.Nodes(k)
                Measures(k).Checked = treeViewCat.Checked
                Measures(k).IsExpanded = treeViewCat.IsExpanded

                For m As Int32 = 0 To (treeViewCat.Nodes.Count - 1)
                    treeViewUnit = treeViewCat.Nodes(m)
                    Measures(k).Units(m).Checked = treeViewUnit.Checked
                Next
            Next

        End If

        ' The dialog is disposed whether the user confirmed or cancelled.
        measuresSelector.Dispose()
    End Sub

    ''' <summary>
    ''' Level counts powers of ten above the smallest unit in its category. For example, mm is 0 and
    ''' m is 3, a factor of 1,000, while t is 9 because a tonne is 10^9 mg. Units are added in
    ''' ascending Level order, which GetUnitPair depends on to tell smaller units from larger ones.
    ''' As first loaded, only the Length category and its mm and cm units are marked checked.
    ''' </summary>
    Private Sub LoadMeasures()
        Dim category_ As MetricMeasuresCategory
        Dim unit_ As MetricMeasuresUnit

        'length
        category_ = New MetricMeasuresCategory
        category_.Name = "Length"
        category_.Checked = True

        unit_ = New MetricMeasuresUnit
        unit_.Name = "mm (millimetre)"
        unit_.Abbreviation = "mm"
        unit_.Checked = True
        unit_.Level = 0
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "cm (centimetre)"
        unit_.Abbreviation = "cm"
        unit_.Checked = True
        unit_.Level = 1
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "dm (decimetre)"
        unit_.Abbreviation = "dm"
        unit_.Level = 2
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "m (metre)"
        unit_.Abbreviation = "m"
        unit_.Level = 3
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "dam (decametre)"
        unit_.Abbreviation = "dam"
        unit_.Level = 4
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "hm (hectometre)"
        unit_.Abbreviation = "hm"
        unit_.Level = 5
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "km (kilometre)"
        unit_.Abbreviation = "km"
        unit_.Level = 6
        category_.Units.Add(unit_)

        Me.Measures.Add(category_)

        'mass 
        category_ = New MetricMeasuresCategory
        category_.Name = "Mass"

        unit_ = New MetricMeasuresUnit
        unit_.Name = "mg (milligram)"
        unit_.Abbreviation = "mg"
        unit_.Level = 0
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "cg (centigram)"
        unit_.Abbreviation = "cg"
        unit_.Level = 1
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "dg (decigram)"
        unit_.Abbreviation = "dg"
        unit_.Level = 2
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "g (gram)"
        unit_.Abbreviation = "g"
        unit_.Level = 3
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "dag (decagram)"
        unit_.Abbreviation = "dag"
        unit_.Level = 4
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "hg (hectogram)"
        unit_.Abbreviation = "hg"
        unit_.Level = 5
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "kg (kilogram)"
        unit_.Abbreviation = "kg"
        unit_.Level = 6
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "t (tonne)"
        unit_.Abbreviation = "t"
        ' The tonne skips levels 7 and 8 because no mass unit sits between kg and t. Code that
        ' reads Level should use the difference between levels, not the position in the list.
        unit_.Level = 9
        category_.Units.Add(unit_)

        Me.Measures.Add(category_)

        'capacity
        category_ = New MetricMeasuresCategory
        ' Units 0 to 6 of this category are rewritten by ChangeLitreFormat by index, so inserting
        ' or reordering capacity units would change which names it overwrites.
        category_.Name = "Capacity"

        unit_ = New MetricMeasuresUnit
        unit_.Name = "mL (millilitre)"
        unit_.Abbreviation = "mL"
        unit_.Level = 0
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "cL (centilitre)"
        unit_.Abbreviation = "cL"
        unit_.Level = 1
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "dL (decilitre)"
        unit_.Abbreviation = "dL"
        unit_.Level = 2
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "L (litre)"
        unit_.Abbreviation = "L"
        unit_.Level = 3
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "daL (decalitre)"
        unit_.Abbreviation = "daL"
        unit_.Level = 4
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "hL (hectolitre)"
        unit_.Abbreviation = "hL"
        unit_.Level = 5
        category_.Units.Add(unit_)

        unit_ = New MetricMeasuresUnit
        unit_.Name = "kL (kilolitre)"
        unit_.Abbreviation = "kL"
        unit_.Level = 6
        category_.Units.Add(unit_)

        Me.Measures.Add(category_)

    End Sub

    ''' <summary>
    ''' Produces numberOfItems value sets. Each item gets up to 1,001 attempts (j = 0 to 1000) to
    ''' find a value and unit pair not already used. If the last attempt is still a duplicate, it is
    ''' kept anyway and counted. The answers are only computed after all items are chosen.
    ''' </summary>
    Private Function GenerateData(ByVal numberOfItems As Int32) As MetricMeasuresValueSetCollection
        Dim solution_ As Decimal
        Dim isDuplicate As Boolean
        Dim duplicateCount As Int32
        Dim randomLong_ As Int64
        ' Both random pools here hold 100 entries (this multiplier array and the unit-pair
        ' collection), so the same random counter can index either one.
        Dim acceptableMultipliers() As Decimal = MyMath.Utilities.AcquireDecimalMultipliers(Me.Decimals, 100)
        Dim randomDigitRangeSet_ As TCollection(Of DigitRange)
        Dim rangeLow As Int64 = Me.RangeLow
        Dim rangeHigh As Int64 = Me.RangeHigh
        Dim unitPair_ As MetricUnitPair
        Dim unitPairCollection_ As TCollection(Of MetricUnitPair) = Me.GetUnitPairs 'GetUnitPairs is expensive. Do not want to call this and create a random collection each time in the loop. Hence the call here.
        Dim valueSet_ As MetricMeasureValueSet
        Dim valueSetCollection_ As New MetricMeasuresValueSetCollection

        rangeLow = MyMath.Utilities.CheckMinValue(rangeLow, rangeHigh) 'check min value and reset

        'set ranges - so that number range stays within set limits
        randomDigitRangeSet_ = MyMath.Utilities.SetRanges(rangeLow, rangeHigh)

        For i As Int32 = 0 To (numberOfItems - 1)

            For j As Int32 = 0 To 1000
                randomLong_ = MyMath.Utilities.GetRandomLong(rangeLow, rangeHigh, Me.Distribution, randomDigitRangeSet_)

                If Me.Round Then
                    ' With Round on, the raw draw is replaced by RoundToHighestValue before
                    ' scaling, so the multiplier applies to the rounded figure.
                    randomLong_ = MyMath.Utilities.RoundToHighestValue(randomLong_)
                End If

                ' Scales the whole-number draw by a random multiplier from the decimals pool. For
                ' example, if the chosen multiplier were 0.01, a draw of 250 would give 2.5. The
                ' result is stored as the value in the original unit, not as the answer.
                solution_ = randomLong_ * acceptableMultipliers(MyMath.Utilities.GetRandomCounter100())

                unitPair_ = unitPairCollection_.Item(MyMath.Utilities.GetRandomCounter100())

                ' A candidate counts as a duplicate only if the value, the original abbreviation
                ' and the converted abbreviation all match an earlier item. The same value with
                ' different units is allowed. For the first item the loop does not run, so
                ' isDuplicate keeps its earlier state.
                For x As Int32 = 0 To (i - 1)
                    If solution_ = (valueSetCollection_.Item(x).OriginalUnit.Value) And unitPair_.OriginalUnit.Abbreviation = _
                    (valueSetCollection_.Item(x).OriginalUnit.Abbreviation) And unitPair_.ConvertedUnit.Abbreviation = _
                    (valueSetCollection_.Item(x).ConvertedUnit.Abbreviation) Then
                        isDuplicate = True
                        Exit For
                    Else
                        isDuplicate = False
                    End If
                Next

                ' On a unique candidate, the level and abbreviation of both units are copied into
                ' a new value set, and Exit For stops the retry loop for this item.
                If Not (isDuplicate) Then
                    valueSet_ = New MetricMeasureValueSet
                    valueSet_.OriginalUnit.Value = solution_
                    valueSet_.OriginalUnit.Abbreviation = unitPair_.OriginalUnit.Abbreviation
                    valueSet_.OriginalUnit.Level = unitPair_.OriginalUnit.Level
                    valueSet_.ConvertedUnit.Abbreviation = unitPair_.ConvertedUnit.Abbreviation
                    valueSet_.ConvertedUnit.Level = unitPair_.ConvertedUnit.Level
                    valueSetCollection_.Add(valueSet_)
                    Exit For
                Else
                    ' Reached only when all 1,001 attempts collided. Adding the item anyway keeps
                    ' the returned count equal to numberOfItems.
                    If j = 1000 Then 'got a dupe on the last try. Add dupe to the return collection and set flag
                        valueSet_ = New MetricMeasureValueSet
                        valueSet_.OriginalUnit.Value = solution_
                        valueSet_.OriginalUnit.Abbreviation = unitPair_.OriginalUnit.Abbreviation
                        valueSet_.OriginalUnit.Level = unitPair_.OriginalUnit.Level
                        valueSet_.ConvertedUnit.Abbreviation = unitPair_.ConvertedUnit.Abbreviation
                        valueSet_.ConvertedUnit.Level = unitPair_.ConvertedUnit.Level
                        valueSetCollection_.Add(valueSet_)
                        duplicateCount += 1 'increment duplicate counter
                    End If
                End If

            Next

        Next

        'set flag if there are duplicates
        If duplicateCount > 0 Then
            ' Exposes to the caller whether any forced duplicate was added during this run. The
            ' flag is set on every call, so it reflects the latest generation only.
            Me.HasDuplicates = True
        Else
            Me.HasDuplicates = False
        End If

        ' CalculateSolution runs last, once the value and both unit levels are set on each value
        ' set.
        For Each valueSet_ In valueSetCollection_
            valueSet_.CalculateSolution()
        Next

        Return valueSetCollection_
    End Function

    ''' <summary>
    ''' Builds 100 unit pairs. Each loop draws a direction (from ConversionDirection) and a random
    ''' category. A pair is added only if that category has selected units, so loops that pick an
    ''' empty category add nothing. If no category has any selected unit, 100 placeholder pairs from
    ''' GetEmptyUnitPair are returned instead.
    ''' </summary>
    Private Function GetUnitPairs() As TCollection(Of MetricUnitPair)
        Dim direction As Int32
        Dim i As Int32
        Dim loopCount As Int32
        Dim lengthUnits As TCollection(Of MetricMeasuresUnit) = Nothing
        Dim massUnits As TCollection(Of MetricMeasuresUnit) = Nothing
        Dim capacityUnits As TCollection(Of MetricMeasuresUnit) = Nothing
        Dim unitPair_ As MetricUnitPair
        Dim unitPairBase_ As New TCollection(Of MetricUnitPair)

        'Acquire selected units and categories for each measure type
        lengthUnits = Me.GetSelectedUnits(MetricCategoryEnumeration.Length)
        ' GetSelectedUnits returns an empty collection rather than Nothing for an unchecked
        ' category, so the Count tests below apply to every category.
        massUnits = Me.GetSelectedUnits(MetricCategoryEnumeration.Mass)
        capacityUnits = Me.GetSelectedUnits(MetricCategoryEnumeration.Capacity)

        'check that we have a valid return
        If (lengthUnits.Count = 0 And massUnits.Count = 0 And capacityUnits.Count = 0) Then
            'fill in with 100 defaults
            For k As Int32 = 0 To 99
                unitPair_ = New MetricUnitPair
                unitPair_ = GetEmptyUnitPair()
                unitPairBase_.Add(unitPair_)
            Next

            Return unitPairBase_
        End If

        ' Because i advances only on a successful pick, the loop can take more than 100 passes.
        ' For example, with only Mass selected, about two thirds of the passes add nothing.
        While (i < 100) 'loop until we have 100 valid combinations
            'get random direction
            Select Case Me.ConversionDirection
                Case MetricConversionDirectionEnumeration.SmallToLarge
                    direction = 0
                Case MetricConversionDirectionEnumeration.SmallToLargest
                    direction = 1
                Case MetricConversionDirectionEnumeration.LargeToSmall
                    direction = 2
                Case MetricConversionDirectionEnumeration.LargeToSmallest
                    direction = 3
                ' Mixed chooses between the plain small-to-large and large-to-small directions
                ' with equal odds for each pair. It never uses the "largest" or "smallest"
                ' variants.
                Case MetricConversionDirectionEnumeration.Mixed
                    If Me.MyRandom.Next(2) = 0 Then
                        direction = 0
                    Else
                        direction = 2
                    End If
            End Select

            'get random measuring dimension
            'check if there are selected units for the random dimension
            unitPair_ = New MetricUnitPair

            ' Next(3) returns 0, 1 or 2, one value per category in the Length, Mass, Capacity
            ' order.
            Select Case Me.MyRandom.Next(3)
                Case 0 'we picked length
                    If Not (lengthUnits Is Nothing) Then
                        If lengthUnits.Count > 0 Then
                            unitPair_ = New MetricUnitPair
                            unitPair_ = GetUnitPair(direction, lengthUnits)
                            unitPairBase_.Add(unitPair_)
                            i += 1
                        End If
                    End If
                Case 1 'we picked mass
                    If Not (massUnits Is Nothing) Then
                        If massUnits.Count > 0 Then
                            unitPair_ = New MetricUnitPair
                            unitPair_ = GetUnitPair(direction, massUnits)
                            unitPairBase_.Add(unitPair_)
                            i += 1
                        End If
                    End If
                Case 2 'capacity 
                    If Not (capacityUnits Is Nothing) Then
                        If capacityUnits.Count > 0 Then
                            unitPair_ = New MetricUnitPair
                            unitPair_ = GetUnitPair(direction, capacityUnits)
                            unitPairBase_.Add(unitPair_)
                            i += 1
                        End If
                    End If
            End Select

            ' The counter bounds the loop at 10,000 passes. If that limit were reached, the
            ' collection would hold fewer than 100 pairs.
            loopCount += 1
            If loopCount = 10000 Then Exit While 'max loop detector that shouldn't be hit
        End While

        Return unitPairBase_
    End Function

    ''' <summary>
    ''' Matches a category by comparing its Name to the enumeration member's text, so the names
    ''' "Length", "Mass" and "Capacity" set in LoadMeasures must equal the enum member names. A unit
    ''' is returned only when both it and its category are checked. Each result is a new unit
    ''' holding just the abbreviation and level, in the category's ascending level order.
    ''' </summary>
    Private Function GetSelectedUnits(ByVal categoryName As MetricCategoryEnumeration) As TCollection(Of MetricMeasuresUnit)
        Dim selectedUnits_ As New TCollection(Of MetricMeasuresUnit)
        Dim unit_ As MetricMeasuresUnit

        'Enumerate into the category whose name equals the categoryName. Also, if we check the category only then
        'will we proceed
        For Each _category As MetricMeasuresCategory In Me.Measures
            If _category.Name = categoryName.ToString() AndAlso _category.Checked = True Then
                'Found the correct category, now find the units for the category that are selected
                For Each _unit As MetricMeasuresUnit In _category.Units
                    If _unit.Checked = True Then
                        unit_ = New MetricMeasuresUnit
                        unit_.Abbreviation = _unit.Abbreviation
                        unit_.Level = _unit.Level
                        selectedUnits_.Add(unit_)
                    End If
                Next
            End If
        Next

        Return selectedUnits_
    End Function

    ''' <summary>
    ''' Directions 0 and 1 make the original unit smaller than the converted one, and 2 and 3
    ''' reverse that. This relies on the units being in ascending level order. With one unit, both
    ''' sides are the same unit. With two, the pair is fixed. Callers pass only non-empty
    ''' collections.
    ''' </summary>
    Private Function GetUnitPair(ByVal direction As Int32, ByVal units As TCollection(Of MetricMeasuresUnit)) As MetricUnitPair
        Dim pos As Int32
        Dim firstUnit As Int32
        Dim unitPair_ As New MetricUnitPair

        Select Case direction
            Case 0 'small to large
                Select Case units.Count
                    Case 1
                        unitPair_.OriginalUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.OriginalUnit.Level = units(0).Level
                        unitPair_.ConvertedUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(0).Level
                    Case 2
                        'we do not have a choice, use the two we have.
                        unitPair_.OriginalUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.OriginalUnit.Level = units(0).Level
                        unitPair_.ConvertedUnit.Abbreviation = units(1).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(1).Level
                    Case Else
                        ' Next(Count - 1) leaves out the last index, so at least one larger unit
                        ' always remains. For example, with 4 units, firstUnit is 0 to 2. If it is
                        ' 1, Next(2, 4) picks index 2 or 3.
                        firstUnit = Me.MyRandom.Next(units.Count - 1) 'pick one of these units
                        unitPair_.OriginalUnit.Abbreviation = units(firstUnit).Abbreviation
                        unitPair_.OriginalUnit.Level = units(firstUnit).Level
                        pos = Me.MyRandom.Next(firstUnit + 1, units.Count) 'pick the next unit
                        unitPair_.ConvertedUnit.Abbreviation = units(pos).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(pos).Level
                End Select
            Case 1 'small to largest
                Select Case units.Count
                    Case 1
                        unitPair_.OriginalUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.OriginalUnit.Level = units(0).Level
                        unitPair_.ConvertedUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(0).Level
                    Case 2
                        'we do not have a choice, use the two we have.
                        unitPair_.OriginalUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.OriginalUnit.Level = units(0).Level
                        unitPair_.ConvertedUnit.Abbreviation = units(1).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(1).Level
                    Case Else
                        firstUnit = Me.MyRandom.Next(units.Count - 1) 'pick one of these units
                        unitPair_.OriginalUnit.Abbreviation = units(firstUnit).Abbreviation
                        unitPair_.OriginalUnit.Level = units(firstUnit).Level
                        ' "Largest" always converts to the last and largest selected unit, while
                        ' the starting unit is chosen at random from the smaller ones.
                        pos = units.Count - 1
                        unitPair_.ConvertedUnit.Abbreviation = units(pos).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(pos).Level
                End Select
            Case 2 'large to small
                Select Case units.Count
                    Case 1
                        unitPair_.ConvertedUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(0).Level
                        unitPair_.OriginalUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.OriginalUnit.Level = units(0).Level
                    Case 2
                        'we do not have a choice, use the two we have.
                        unitPair_.ConvertedUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(0).Level
                        unitPair_.OriginalUnit.Abbreviation = units(1).Abbreviation
                        unitPair_.OriginalUnit.Level = units(1).Level
                    Case Else
                        'original must be the larger of the two
                        firstUnit = Me.MyRandom.Next(units.Count - 1) 'pick one of these units
                        unitPair_.ConvertedUnit.Abbreviation = units(firstUnit).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(firstUnit).Level
                        pos = Me.MyRandom.Next(firstUnit + 1, units.Count) 'pick the next unit
                        unitPair_.OriginalUnit.Abbreviation = units(pos).Abbreviation
                        unitPair_.OriginalUnit.Level = units(pos).Level
                End Select
            Case 3 'large to smallest
                Select Case units.Count
                    Case 1
                        unitPair_.ConvertedUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(0).Level
                        unitPair_.OriginalUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.OriginalUnit.Level = units(0).Level
                    Case 2
                        'we do not have a choice, use the two we have.
                        unitPair_.ConvertedUnit.Abbreviation = units(0).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(0).Level
                        unitPair_.OriginalUnit.Abbreviation = units(1).Abbreviation
                        unitPair_.OriginalUnit.Level = units(1).Level
                    Case Else
                        'original must be the larger of the two
                        firstUnit = 0
                        unitPair_.ConvertedUnit.Abbreviation = units(firstUnit).Abbreviation
                        unitPair_.ConvertedUnit.Level = units(firstUnit).Level
                        pos = Me.MyRandom.Next(firstUnit + 1, units.Count) 'pick the next unit
                        unitPair_.OriginalUnit.Abbreviation = units(pos).Abbreviation
                        unitPair_.OriginalUnit.Level = units(pos).Level
                End Select

        End Select

        Return unitPair_
    End Function

    ''' <summary>
    ''' Used only when no units are selected at all. Both sides get an empty abbreviation and the
    ''' same level, so the pair shows no units and needs no scaling.
    ''' </summary>
    Private Shared Function GetEmptyUnitPair() As MetricUnitPair
        Dim unitPair_ As New MetricUnitPair

        unitPair_.OriginalUnit.Abbreviation = String.Empty
        unitPair_.OriginalUnit.Level = 1
        unitPair_.ConvertedUnit.Abbreviation = String.Empty
        unitPair_.ConvertedUnit.Level = 1

        Return unitPair_
    End Function

    ''' <summary>
    ''' Overwrites the abbreviation and name of units 0 to 6 of Measures(2), so it assumes Capacity
    ''' is the third category and its seven units are in the order set by LoadMeasures. Because the
    ''' change is made in place, later selection and display also show the chosen case.
    ''' </summary>
    Private Sub ChangeLitreFormat()
        Dim capacity As MetricMeasuresCategory = Me.Measures(2)

        If Me.LiterFormat = MetricLiterFormatEnumeration.Lowercase Then
            capacity.Units(0).Abbreviation = "ml"
            capacity.Units(0).Name = "ml (millilitre)"
            capacity.Units(1).Abbreviation = "cl"
            capacity.Units(1).Name = "cl (centilitre)"
            capacity.Units(2).Abbreviation = "dl"
            capacity.Units(2).Name = "dl (decilitre)"
            capacity.Units(3).Abbreviation = "l"
            capacity.Units(3).Name = "l (litre)"
            capacity.Units(4).Abbreviation = "dal"
            capacity.Units(4).Name = "dal (decalitre)"
            capacity.Units(5).Abbreviation = "hl"
            capacity.Units(5).Name = "hl (hectolitre)"
            capacity.Units(6).Abbreviation = "kl"
            capacity.Units(6).Name = "kl (kilolitre)"
        Else
            capacity.Units(0).Abbreviation = "mL"
            capacity.Units(0).Name = "mL (millilitre)"
            capacity.Units(1).Abbreviation = "cL"
            capacity.Units(1).Name = "cL (centilitre)"
            capacity.Units(2).Abbreviation = "dL"
            capacity.Units(2).Name = "dL (decilitre)"
            capacity.Units(3).Abbreviation = "L"
            capacity.Units(3).Name = "L (litre)"
            capacity.Units(4).Abbreviation = "daL"
            capacity.Units(4).Name = "daL (decalitre)"
            capacity.Units(5).Abbreviation = "hL"
            capacity.Units(5).Name = "hL (hectolitre)"
            capacity.Units(6).Abbreviation = "kL"
            capacity.Units(6).Name = "kL (kilolitre)"
        End If
    End Sub

    ''' <summary>
    ''' Writes the option properties first, then a "Measures" element in the game's namespace with
    ''' one child per category in collection order. ReadProperties depends on that order. A null
    ''' writer is returned unchanged without writing anything.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        If Not (writer Is Nothing) Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Options")
            writer.WriteStartElement("Measures", "http://www.learning-games.example")
            For Each measure As MetricMeasuresCategory In Me.Measures
                writer = measure.WriteXml(writer)
            Next
            writer.WriteEndElement()
        End If

        Return writer
    End Function

    Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
        ' Reads the simple option properties before the measures, so the property values and the
        ' unit selections come from the same saved options block.
        XmlUtilities.ReadProperties(iterator, Me, "Options")

        Dim measuresIterator As XPathNodeIterator
        ' Finds the first "Measures" descendant in the same namespace that WriteProperties used.
        ' MoveNext positions on it, and then only its element children are iterated.
        measuresIterator = iterator.Current.SelectDescendants("Measures", "http://www.learning-games.example", True)
        'move the iterator to the next element at the same level
        measuresIterator.MoveNext()
        'create a new iterator from the existing node
        measuresIterator = measuresIterator.Current.SelectChildren(XPathNodeType.Element)

        ' Saved categories are applied by position. Each MoveNext advances to the next saved child
        ' before the matching category reads it. If there are no saved children, the loaded
        ' defaults are kept.
        If measuresIterator.Count > 0 Then
            For Each measure As MetricMeasuresCategory In Me.Measures
                'move the iterator to the next element at the same level
                measuresIterator.MoveNext()
                measure.ReadMeasuresXml(measuresIterator)
            Next
        End If
    End Sub

End Class
