' Builds questions that ask for the Roman numeral of a number, such as the clue "1,234" with its
' answer from ConvertToRoman. Options edited in a property grid set the range and distribution.
' AcquireData calls GenerateData, which draws distinct numbers where it can, fills Question and
' Answer on each value set, and returns them for conversion into GameDataItems. Options round-trip
' through XML under an "Options" element.
Imports VisualHint.SmartPropertyGrid

''' <summary>
''' Defaults give a range of 1 to 99 with a balanced distribution.
''' </summary>
Public Class RomanNumeralsGame
    Inherits Game
    Private _rangeHigh As Integer = 99
    Private _rangeLow As Integer = 1
    Private _distribution As Enumerations.DistributionEnumeration = Enumerations.DistributionEnumeration.Balanced

#Region "Properties"
    ''' <summary>
    ''' The validator bounds 1 to 4999 must stay in step with the literals used for the "Valid
    ''' values" text in GetProperties. The setters do not compare RangeLow with RangeHigh;
    ''' GenerateData passes both through CheckMinValue.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <PropertyValidator(GetType(PropertyValidatorMinMax), 1, 4999)> _
    Public Property RangeHigh() As Integer
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Integer)
            _rangeHigh = value
        End Set
    End Property
    <PropertyValidator(GetType(PropertyValidatorMinMax), 1, 4999)> _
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

#End Region


    ''' <summary>
    ''' Builds a flat options page. It adds the root category, then the base class's common options,
    ''' then the range and distribution rows directly under the root with no subcategory. Each
    ''' option row is tagged Generate. A Nothing grid throws ArgumentNullException.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")
        Dim pe As PropertyEnumerator = Nothing
        Dim rc As PropertyEnumerator = Nothing

        ' First create the root category, then append the value sets and their properties
        pe = propGrid.AppendRootCategory(1, "Roman Numerals Options")
        pe.Property.Tag = Enumerations.PropertyTagEnumeration.Category
        propGrid = GetInitialCommonProperties(propGrid, pe)

        ' N0 in the current culture gives text such as "1 to 4,999" for en-US, repeating the
        ' validator bounds.
        Dim rl As String = 1.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)
        Dim le As String = " to "
        Dim re As String = 4999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)
        Dim rangeLimits As String = rl & le & re

        rc = propGrid.AppendProperty(pe, 1, "Range High", Me, "RangeHigh", "")
        rc.Property.Comment = "Sets the high end of the value range. Valid values: " & rangeLimits
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        rc = propGrid.AppendProperty(pe, 1, "Range Low", Me, "RangeLow", "")
        rc.Property.Comment = "Sets the low end of the value range. Valid values: " & rangeLimits
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        rc = propGrid.AppendProperty(pe, 3, "Distribution", Me, "Distribution", "")
        rc.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        rc.Property.Value.Look = New PropertyRadioButtonLook
        rc.Property.HeightMultiplier = rc.Property.Value.GetDisplayedValues.Length 'If this isn't specified the height is not correct
        rc.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        rc.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
    End Sub

    ''' <summary>
    ''' The base class is told the game has options and which options file name to use.
    ''' </summary>
    Public Sub New()
        MyBase.HasOptions = True
        MyBase.OptionsFileName = "romannumerals"
    End Sub

    ''' <summary>
    ''' Copies each set's prepared Question into Clue and Answer into Answer, one item per set, in
    ''' order.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection
        Dim romanNumeralsValueSetCol As RomanNumeralsValueSetCollection = GenerateData(MyBase.NumberOfQuestions)
        Dim vs As RomanNumeralsValueSet
        Dim gd As GameDataItem
        Dim gdc As New GameDataCollection

        For i As Integer = 0 To romanNumeralsValueSetCol.Count - 1
            vs = romanNumeralsValueSetCol(i)
            gd = New GameDataItem
            gd.Answer = vs.Answer
            gd.Clue = vs.Question
            gdc.Add(gd)
        Next

        Return gdc
    End Function
    ''' <summary>
    ''' Draws numberOfItems integers and tries to keep each distinct. Each item gets at most 1001
    ''' draws; if all of them repeat, the last is kept and counted as a duplicate. Question strings
    ''' are made with the "###,##0" format, so 7 gives "7" and 1234 gives "1,234" in en-US. Answers
    ''' come from ConvertToRoman and are filled only after all numbers are chosen.
    ''' </summary>
    Private Function GenerateData(ByVal numberOfItems As Integer) As RomanNumeralsValueSetCollection
        'Create our value set collection
        Dim romanNumeralsValueSetCol As New RomanNumeralsValueSetCollection

        'Create our variables
        Dim hasUniqueNumber As Boolean
        Dim keepSearching As Integer
        Dim numberOfDuplicates As Integer
        ' Bounds are read once. lowValue is then adjusted by CheckMinValue against highValue, and
        ' SetRanges builds rangeCol from the adjusted pair before any draw.
        Dim lowValue As Integer = Me.RangeLow
        Dim highValue As Integer = Me.RangeHigh
        Dim intValue As Integer
        Dim rangeCol As MyCollections.TCollection(Of MyMath.DigitRange)
        Dim valueSet As RomanNumeralsValueSet

        'Check for an error or two
        lowValue = MyMath.Utilities.CheckMinValue(lowValue, highValue)

        'Set the ranges based on this array and the high and low value
        rangeCol = MyMath.Utilities.SetRanges(lowValue, highValue)

        ' If the range holds fewer distinct values than requested, each item after the range is
        ' used up runs all 1001 draws and is added as a duplicate. For a range of 1 to 10 with 12
        ' items, that would be the last two.
        For i As Integer = 0 To numberOfItems - 1
            keepSearching = 0

            Do
                'Set distribution enhancements
                intValue = MyMath.Utilities.GetDistributedRandomInteger(lowValue, highValue, Me.Distribution, rangeCol)

                ' Only the number is compared. For i = 0 the loop is skipped and hasUniqueNumber
                ' keeps its declared False, so the first draw is always accepted.
                For j As Integer = 0 To i - 1
                    If intValue = romanNumeralsValueSetCol(j).NumericValue Then
                        hasUniqueNumber = True
                        Exit For
                    Else
                        hasUniqueNumber = False
                    End If
                Next

                If Not hasUniqueNumber Then
                    valueSet = New RomanNumeralsValueSet
                    valueSet.NumericValue = intValue

                    'Add value set
                    romanNumeralsValueSetCol.Add(valueSet)
                    Exit Do
                ElseIf keepSearching = 1000 Then
                    ' Reached only when the 1001st draw still repeats an earlier number. The set
                    ' is added so the item count is met, and the loop then ends because
                    ' keepSearching passes 1000.
                    valueSet = New RomanNumeralsValueSet
                    valueSet.NumericValue = intValue

                    'Add value set
                    romanNumeralsValueSetCol.Add(valueSet)
                    numberOfDuplicates += 1
                End If

                keepSearching += 1
            Loop Until keepSearching > 1000
        Next

        'Set the has duplicates property
        If numberOfDuplicates > 0 Then
            ' Set from this call's count only, so a new run with no repeats clears an earlier
            ' True.
            MyBase.HasDuplicates = True
        Else
            MyBase.HasDuplicates = False
        End If

        'Format the question and answer strings
        For Each valueSet In romanNumeralsValueSetCol
            'Format a question
            valueSet.Question = Format(valueSet.NumericValue, "###,##0")

            'Convert to roman numerals
            valueSet.Answer = MyMath.Utilities.ConvertToRoman(valueSet.NumericValue)
        Next

        Return romanNumeralsValueSetCol
    End Function
    ''' <summary>
    ''' A Nothing writer comes back unchanged. Otherwise the helper's returned writer replaces it.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As Xml.XmlTextWriter) As Xml.XmlTextWriter
        If Not writer Is Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Options")
        End If

        Return writer
    End Function

    ''' <summary>
    ''' Uses the same "Options" element name as WriteProperties so saved values load back.
    ''' </summary>
    Public Overrides Sub ReadProperties(ByVal iterator As Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me, "Options")
    End Sub
End Class

''' <summary>
''' Holds one number with its display strings. GenerateData sets Question and Answer after all
''' numbers are drawn, so both are Nothing until then.
''' </summary>
Public Class RomanNumeralsValueSet
    Implements ICloneable, IDisposable
    Private _numericValue As Integer
    Private _question As String
    Private _answer As String

#Region "Properties"
    Public Property NumericValue() As Integer
        Get
            Return _numericValue
        End Get
        Set(ByVal value As Integer)
            _numericValue = value
        End Set
    End Property
    Public Property Question() As String
        Get
            Return _question
        End Get
        Set(ByVal value As String)
            _question = value
        End Set
    End Property
    Public Property Answer() As String
        Get
            Return _answer
        End Get
        Set(ByVal value As String)
            _answer = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' A shallow copy. The fields are an Integer and immutable Strings, so the copy and the
    ''' original cannot affect each other.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim Copy As RomanNumeralsValueSet = DirectCast(Me.MemberwiseClone, RomanNumeralsValueSet)
        Return Copy
    End Function

    ''' <summary>
    ''' Dispose only sets this flag; the disposing branch holds no work.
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
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

''' <summary>
''' On Dispose, every non-Nothing item is disposed and the list is cleared. Later calls are skipped
''' through disposedValue.
''' </summary>
Public Class RomanNumeralsValueSetCollection
    Inherits System.Collections.ObjectModel.Collection(Of RomanNumeralsValueSet)
    Implements IDisposable


    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Dispose all value sets
                Dim valueSet As RomanNumeralsValueSet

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
