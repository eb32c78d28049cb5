' Builds "percent of a number" questions. The game keeps options that a property grid edits. For
' each question it draws one number and one percent and turns the pair into a clue such as "15% of
' 240", with the computed answer. AcquireData drives the flow: it calls GenerateData, which fills
' a PercentOfNumbersValueSetCollection, and then reads each value set's formatted strings.
' GenerateData reads the option properties at call time, so grid edits apply on the next call.
' Options round-trip through XML under an "Options" element.
Imports VisualHint.SmartPropertyGrid

''' <summary>
''' Defaults give a number range of 1 to 999, a balanced distribution, a Percents string of "10"
''' from CStr(10), and rounding and currency both off.
''' </summary>
Public Class PercentOfNumbersGame
    Inherits Game
    Private _percents As String = CStr(10)
    Private _rangeHigh As Integer = 999
    Private _rangeLow As Integer = 1
    Private _distribution As Enumerations.DistributionEnumeration = Enumerations.DistributionEnumeration.Balanced
    Private _round As Boolean
    Private _currency As Boolean

#Region "Properties"

    ''' <summary>
    ''' Percents is kept as a string and edited through EditorPercent. GenerateData hands it to
    ''' GetRandomIntegerArray to build the pool that each question's percent is drawn from.
    ''' </summary>
    <System.ComponentModel.TypeConverter(GetType(TypeConverters.ConverterGeneric))> _
    <System.ComponentModel.Editor(GetType(ZallaLor.SchoolhouseBingo3.PropertyEditors.EditorPercent), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Percents() As String
        Get
            Return _percents
        End Get
        Set(ByVal value As String)
            _percents = value
        End Set
    End Property
    ''' <summary>
    ''' The validator bounds 0 to 999999999 must stay in step with the same two literals used to
    ''' build the "Valid values" text in GetProperties. Neither setter checks RangeLow against
    ''' RangeHigh; GenerateData passes both through CheckMinValue instead.
    ''' </summary>
    <PropertyValidator(GetType(PropertyValidatorMinMax), 0, 999999999)> _
    <System.ComponentModel.Browsable(True)> _
    Public Property RangeHigh() As Integer
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Integer)
            _rangeHigh = value
        End Set
    End Property
    <PropertyValidator(GetType(PropertyValidatorMinMax), 0, 999999999)> _
    <System.ComponentModel.Browsable(True)> _
    Public Property RangeLow() As Integer
        Get
            Return _rangeLow
        End Get
        Set(ByVal value As Integer)
            _rangeLow = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    <PropertyValueDisplayedAs("Normal", "Balanced")> _
    Public Property Distribution() As Enumerations.DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal value As Enumerations.DistributionEnumeration)
            _distribution = value
        End Set
    End Property

    <PropertyValueDisplayedAs("", "")> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Round() As Boolean
        Get
            Return _round
        End Get
        Set(ByVal value As Boolean)
            _round = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    <PropertyValueDisplayedAs("", "")> _
    Public Property Currency() As Boolean
        Get
            Return _currency
        End Get
        Set(ByVal value As Boolean)
            _currency = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Builds the options page. It adds a root category tagged Category, then the common options
    ''' from the base class, then Percent directly under the root. Range, distribution, rounding and
    ''' currency go in a "Numbers" subcategory. Every option row is tagged Generate. A Nothing grid
    ''' throws ArgumentNullException. propGrid is replaced by the return value of
    ''' GetInitialCommonProperties, so all later appends go to that returned grid.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")
        Dim pe As PropertyEnumerator = Nothing
        Dim rc As PropertyEnumerator = Nothing
        Dim sc As PropertyEnumerator = Nothing

        ' First create the root category, then append the value sets and their properties
        pe = propGrid.AppendRootCategory(1, "Percent of Numbers Options")
        pe.Property.Tag = Enumerations.PropertyTagEnumeration.Category
        propGrid = GetInitialCommonProperties(propGrid, pe)

        rc = propGrid.AppendProperty(pe, 1, "Percent", Me, "Percents", "")
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        rc.Property.Comment = "Sets the percent values."

        ' The limits text is formatted with N0 in the current culture, so en-US shows "0 to
        ' 999,999,999". It repeats the validator bounds, so changing one means changing the other.
        Dim rl As String = 0.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)
        Dim le As String = " to "
        Dim re As String = 999999999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)
        Dim rangeLimits As String = rl & le & re

        sc = propGrid.AppendSubCategory(pe, 1, "Numbers")
        rc = propGrid.AppendProperty(sc, 1, "Range High", Me, "RangeHigh", "")
        rc.Property.Comment = "Sets the high end of the value range. Valid values: " & rangeLimits
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        rc = propGrid.AppendProperty(sc, 1, "Range Low", Me, "RangeLow", "")
        rc.Property.Comment = "Sets the low end of the value range. Valid values: " & rangeLimits
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        rc = propGrid.AppendProperty(sc, 3, "Distribution", Me, "Distribution", "")
        ' The radiobutton feel and PropertyRadioButtonLook are set as a pair so the enum shows as
        ' a list of choices, not a drop-down.
        rc.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        rc.Property.Value.Look = New PropertyRadioButtonLook
        rc.Property.HeightMultiplier = rc.Property.Value.GetDisplayedValues.Length 'If this isn't specified the height is not correct
        rc.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        rc = propGrid.AppendProperty(sc, 2, "Round", Me, "Round", "")
        rc.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        rc.Property.Value.Look = New PropertyCheckboxLook
        rc.Property.Comment = "Determines whether numbers are rounded down to highest value. Example: 289 becomes 200."
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        ' Currency is stored here, but GenerateData copies it onto each value set only after all
        ' numbers are drawn. It changes formatting only, never which numbers are picked.
        rc = propGrid.AppendProperty(sc, 8, "Currency", Me, "Currency", "")
        rc.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        rc.Property.Value.Look = New PropertyCheckboxLook
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        rc.Property.Comment = "Determines whether numbers are formatted as currency."
    End Sub

    ''' <summary>
    ''' The base class is told the game has options and which options file name to use;
    ''' WriteProperties and ReadProperties supply the content.
    ''' </summary>
    Public Sub New()
        MyBase.HasOptions = True
        MyBase.OptionsFileName = "percentofnumbers"
    End Sub

    ''' <summary>
    ''' Produces one GameDataItem per generated value set, in generation order. Count therefore
    ''' equals the number of sets GenerateData added, one per NumberOfQuestions.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection
        Dim PercentOfNumbersValueSetCol As PercentOfNumbersValueSetCollection = GenerateData(MyBase.NumberOfQuestions)
        Dim vs As PercentOfNumbersValueSet
        Dim gd As GameDataItem
        Dim gdc As New GameDataCollection

        For i As Integer = 0 To PercentOfNumbersValueSetCol.Count - 1
            vs = PercentOfNumbersValueSetCol(i)
            gd = New GameDataItem
            gd.Answer = vs.GetFormattedSolution
            ' A set with Percent 50 and NumericValue 240 gives the clue "50% of 240" and the
            ' answer "120". With Currency on, both money values use the culture's currency format.
            gd.Clue = vs.GetFormattedPercent & " of " & vs.GetFormattedNumericValue
            gdc.Add(gd)
        Next

        Return gdc
    End Function

    ''' <summary>
    ''' Draws numberOfItems (number, percent) pairs and tries to keep each pair distinct from
    ''' earlier ones. Each item gets at most 1001 draws; if every draw repeats an earlier pair, the
    ''' last draw is kept anyway and counted as a duplicate. After the loop it sets HasDuplicates,
    ''' then stamps Currency on every set and computes its Solution.
    ''' </summary>
    Private Function GenerateData(ByVal numberOfItems As Integer) As PercentOfNumbersValueSetCollection
        'Create our value set collection
        Dim percentOfNumbersValueSetCol As New PercentOfNumbersValueSetCollection

        'Create our variables
        Dim hasUniqueNumber As Boolean
        Dim keepSearching As Integer
        Dim numberOfDuplicates As Integer
        ' The low and high bounds are read once. lowValue is then replaced by CheckMinValue's
        ' result against highValue, and SetRanges builds rangeCol from the adjusted pair. Both
        ' happen before the loop, so every draw shares the same bounds and ranges.
        Dim lowValue As Integer = Me.RangeLow
        Dim highValue As Integer = Me.RangeHigh
        Dim numericFaceValue As Integer
        Dim percentValue As Integer
        ' The percent pool is built once per call from the Percents string with size 200. Each
        ' draw indexes it with GetRandomCounter200.
        Dim numericArray() As Integer = MyMath.Utilities.GetRandomIntegerArray(Me.Percents, 200)
        Dim rangeCol As MyCollections.TCollection(Of MyMath.DigitRange)
        Dim valueSet As PercentOfNumbersValueSet

        'Check for an error or two
        lowValue = MyMath.Utilities.CheckMinValue(lowValue, highValue)

        'Set the ranges based on this array and the high and low value
        rangeCol = MyMath.Utilities.SetRanges(lowValue, highValue)

        ' Runs once per requested item; zero or a negative count leaves the collection empty and
        ' HasDuplicates False.
        For i As Integer = 0 To numberOfItems - 1
            ' keepSearching counts the draws for this item only, so the 1000 limit applies per
            ' item, not per call.
            keepSearching = 0

            Do
                'Set distribution enhancements
                numericFaceValue = MyMath.Utilities.GetDistributedRandomInteger(lowValue, highValue, Me.Distribution, rangeCol)

                'Round to highest value if option has been selected
                If Me.Round Then
                    ' Rounding happens before the duplicate check, so pairs are compared on the
                    ' rounded number. Rounding maps many numbers onto one value, which makes
                    ' repeats more likely.
                    numericFaceValue = CInt(MyMath.Utilities.RoundToHighestValue(numericFaceValue))
                End If

                'Get percentage
                percentValue = numericArray(MyMath.Utilities.GetRandomCounter200)

                ' Scans every earlier set. For i = 0 the loop body never runs and hasUniqueNumber
                ' keeps its declared False, so the first draw is always accepted. For later items
                ' each pass overwrites the flag, and it ends True only when a matching earlier
                ' pair was found.
                For j As Integer = 0 To i - 1
                    ' A pair counts as a repeat only when both the number and the percent match.
                    ' "20% of 50" and "10% of 50" are both allowed.
                    If numericFaceValue = percentOfNumbersValueSetCol(j).NumericValue AndAlso percentValue = percentOfNumbersValueSetCol(j).Percent Then
                        hasUniqueNumber = True
                        Exit For
                    Else
                        hasUniqueNumber = False
                    End If
                Next

                ' No earlier pair matched, so the set is added and Exit Do moves on to the next
                ' item.
                If Not hasUniqueNumber Then
                    valueSet = New PercentOfNumbersValueSet
                    valueSet.NumericValue = numericFaceValue
                    valueSet.Percent = percentValue

                    'Add value set
                    percentOfNumbersValueSetCol.Add(valueSet)
                    Exit Do
                ElseIf keepSearching = 1000 Then
                    ' Reached only when the draw with keepSearching = 1000, the 1001st, still
                    ' repeats. The set is added regardless so the item count is always met.
                    ' keepSearching then becomes 1001 and Loop Until ends the loop without an Exit
                    ' Do.
                    valueSet = New PercentOfNumbersValueSet
                    valueSet.NumericValue = numericFaceValue
                    valueSet.Percent = percentValue

                    'Add value set
                    percentOfNumbersValueSetCol.Add(valueSet)
                    numberOfDuplicates += 1
                End If

                ' Repeated draws below the limit just loop back for a fresh number and percent.
                keepSearching += 1
            Loop Until keepSearching > 1000
        Next

        'Set the has duplicates property
        If numberOfDuplicates > 0 Then
            ' HasDuplicates reflects only this call, since numberOfDuplicates starts at zero each
            ' time GenerateData runs.
            MyBase.HasDuplicates = True
        Else
            MyBase.HasDuplicates = False
        End If


        ' Done after every item is drawn so each set has Currency and Solution before AcquireData
        ' reads the formatted strings.
        For Each valueSet In percentOfNumbersValueSetCol
            valueSet.Currency = Me.Currency
            valueSet.CalculateSolution()
        Next

        Return percentOfNumbersValueSetCol
    End Function

    ''' <summary>
    ''' A Nothing writer is returned unchanged. Otherwise the writer returned by the helper replaces
    ''' it.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As Xml.XmlTextWriter) As Xml.XmlTextWriter
        If Not writer Is Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Options")
        End If

        Return writer
    End Function

    ''' <summary>
    ''' Reads under the same "Options" element name that WriteProperties uses, so saved options load
    ''' back onto this instance.
    ''' </summary>
    Public Overrides Sub ReadProperties(ByVal iterator As Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me, "Options")
    End Sub

End Class

''' <summary>
''' Holds one drawn number and percent and derives the answer from them. Solution stays 0 until
''' CalculateSolution runs, and the formatting methods read whatever values are current.
''' </summary>
Public Class PercentOfNumbersValueSet
    Implements ICloneable, IDisposable
    Private _numericValue As Integer
    Private _percent As Integer
    Private _solution As Double
    Private _currency As Boolean
    Private _widestPercent As Integer
    Private _widestNumber As Integer
    Private _widestAnswer As Integer

#Region "Properties"
    Public Property NumericValue() As Integer
        Get
            Return _numericValue
        End Get
        Set(ByVal value As Integer)
            _numericValue = value
        End Set
    End Property
    Public Property Percent() As Integer
        Get
            Return _percent
        End Get
        Set(ByVal value As Integer)
            _percent = value
        End Set
    End Property
    Public Property Solution() As Double
        Get
            Return _solution
        End Get
        Set(ByVal value As Double)
            _solution = value
        End Set
    End Property
    Public Property Currency() As Boolean
        Get
            Return _currency
        End Get
        Set(ByVal value As Boolean)
            _currency = value
        End Set
    End Property

    Public Property WidestPercent() As Integer
        Get
            Return _widestPercent
        End Get
        Set(ByVal value As Integer)
            _widestPercent = value
        End Set
    End Property
    Public Property WidestNumber() As Integer
        Get
            Return _widestNumber
        End Get
        Set(ByVal value As Integer)
            _widestNumber = value
        End Set
    End Property
    Public Property WidestAnswer() As Integer
        Get
            Return _widestAnswer
        End Get
        Set(ByVal value As Integer)
            _widestAnswer = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Solution = Percent × 0.01 × NumericValue. For example, Percent 50 and NumericValue 240 give
    ''' 0.5 × 240 = 120. The result is a Double and can be fractional when the product is not whole.
    ''' </summary>
    Public Sub CalculateSolution()
        Dim percentage As Double = Me.Percent * 0.01
        Dim result As Double = percentage * Me.NumericValue
        Me.Solution = result
    End Sub

    ''' <summary>
    ''' "C2" shows the culture's currency symbol with two decimals; "n0" shows group separators and
    ''' no decimals. So 1234 becomes "1,234" in en-US, or "$1,234.00" with Currency on.
    ''' </summary>
    Public Function GetFormattedNumericValue() As String
        If Me.Currency Then
            Return Me.NumericValue.ToString("C2", System.Globalization.CultureInfo.CurrentCulture)
        Else
            Return Me.NumericValue.ToString("n0", System.Globalization.CultureInfo.CurrentCulture)
        End If
    End Function
    Public Function GetFormattedPercent() As String
        Return Me.Percent.ToString("n0", System.Globalization.CultureInfo.CurrentCulture) & "%"
    End Function
    Public Function GetFormattedSolution() As String
        If Me.Currency Then
            Return Me.Solution.ToString("C2", System.Globalization.CultureInfo.CurrentCulture)
        Else
            ' The custom format shows up to 29 decimal places and drops trailing zeros, so 120
            ' prints as "120" with no decimal point.
            Return Me.Solution.ToString("0.#############################", System.Globalization.CultureInfo.CurrentCulture)
        End If
    End Function

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy. Every field is a value type, so the copy shares
    ''' nothing the original can change.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim Copy As PercentOfNumbersValueSet = DirectCast(Me.MemberwiseClone, PercentOfNumbersValueSet)
        Return Copy
    End Function

    ''' <summary>
    ''' Once set, later Dispose calls skip the disposing branch. The branch is empty here, so
    ''' Dispose only sets this flag.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls
    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        ' Runs the shared disposal path with disposing True, then tells the garbage collector not
        ' to finalize this object.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

''' <summary>
''' On Dispose, each non-Nothing item is disposed and then the list is cleared, so the collection is
''' empty afterwards. A second Dispose call does nothing because of disposedValue.
''' </summary>
Public Class PercentOfNumbersValueSetCollection
    Inherits System.Collections.ObjectModel.Collection(Of PercentOfNumbersValueSet)
    Implements IDisposable

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Dispose all value sets
                Dim valueSet As PercentOfNumbersValueSet

                For Each valueSet In Me
                    If Not valueSet Is Nothing Then valueSet.Dispose()
                Next

                ' Remove all items from the collection
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
