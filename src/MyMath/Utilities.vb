Imports System.Globalization
Imports ZallaLor.SchoolhouseBingo3.MyCollections

Namespace MyMath
    ''' <summary>
    ''' Random numbers, rounding and number formatting for the math games. All random values come
    ''' from one shared generator, because generators seeded from the clock in quick succession
    ''' repeat the same sequence.
    ''' </summary>
    Public Module Utilities

        Private ReadOnly _random As New Random()

#Region " Random values "

        ''' <summary>
        ''' Splits low to high into one range per order of magnitude, for example 5 to 250 gives
        ''' 5-9, 10-99 and 100-250; negative values split the same way (-99 to -10, -9 to -1).
        ''' </summary>
        Public Function SetRanges(ByVal low As Long, ByVal high As Long) As TCollection(Of DigitRange)
            Dim ranges As New TCollection(Of DigitRange)
            Dim start As Long = low
            Do While start <= high
                Dim digits As Integer = Math.Abs(start).ToString(CultureInfo.InvariantCulture).Length
                Dim bandEnd As Long
                If start >= 0 Then
                    bandEnd = If(digits >= 18, Long.MaxValue, CLng(10 ^ digits) - 1)
                Else
                    bandEnd = -CLng(10 ^ (digits - 1))
                End If
                If bandEnd >= high Then bandEnd = high
                ranges.Add(New DigitRange(start, bandEnd))
                If bandEnd = Long.MaxValue Then Exit Do
                start = bandEnd + 1
            Loop
            Return ranges
        End Function

        ''' <summary>
        ''' A random value from low to high, both included. Normal draws evenly over the range;
        ''' Balanced first picks one of the ranges (from SetRanges) that overlap low to high, so each
        ''' order of magnitude is drawn as often as the others.
        ''' </summary>
        Public Function GetRandomLong(ByVal low As Long, ByVal high As Long, ByVal distribution As Enumerations.DistributionEnumeration, ByVal ranges As TCollection(Of DigitRange)) As Long
            If distribution = Enumerations.DistributionEnumeration.Balanced AndAlso ranges IsNot Nothing Then
                Dim overlapping As New List(Of DigitRange)
                For Each range As DigitRange In ranges
                    If range.Low <= high AndAlso range.High >= low Then overlapping.Add(range)
                Next
                If overlapping.Count > 0 Then
                    Dim range As DigitRange = overlapping(_random.Next(overlapping.Count))
                    Return GetRandomLong(Math.Max(low, range.Low), Math.Min(high, range.High))
                End If
            End If
            Return GetRandomLong(low, high)
        End Function

        Private Function GetRandomLong(ByVal low As Long, ByVal high As Long) As Long
            If high <= low Then Return low
            Dim span As Decimal = CDec(high) - CDec(low) + 1D
            Dim offset As Decimal = Decimal.Floor(CDec(_random.NextDouble()) * span)
            Return CLng(Math.Min(CDec(low) + offset, CDec(high)))
        End Function

        Public Function GetDistributedRandomInteger(ByVal low As Integer, ByVal high As Integer, ByVal distribution As Enumerations.DistributionEnumeration, ByVal ranges As TCollection(Of DigitRange)) As Integer
            Return CInt(GetRandomLong(low, high, distribution, ranges))
        End Function

        ''' <summary>
        ''' A random integer from low up to, but not including, high.
        ''' </summary>
        Public Function GetRandomInteger(ByVal low As Integer, ByVal high As Integer) As Integer
            Return _random.Next(low, high)
        End Function

        ''' <summary>
        ''' A random index into the 100-entry tables of GetDecimalPlaces.
        ''' </summary>
        Public Function GetDecimalCounter() As Integer
            Return _random.Next(100)
        End Function

        Public Function GetRandomCounter100() As Integer
            Return _random.Next(100)
        End Function

        Public Function GetRandomCounter200() As Integer
            Return _random.Next(200)
        End Function

        ''' <summary>
        ''' The integers 0 to count - 1, each once, in random order.
        ''' </summary>
        Public Function GetRandomizedIntegers(ByVal count As Integer) As TCollection(Of Integer)
            Dim values(count - 1) As Integer
            For i As Integer = 0 To count - 1
                values(i) = i
            Next
            For i As Integer = count - 1 To 1 Step -1
                Dim j As Integer = _random.Next(i + 1)
                Dim swap As Integer = values(i)
                values(i) = values(j)
                values(j) = swap
            Next
            Dim result As New TCollection(Of Integer)
            For Each value As Integer In values
                result.Add(value)
            Next
            Return result
        End Function

        ''' <summary>
        ''' A table of count entries that repeats the pipe-separated values in turn, for example
        ''' "2|4|5" gives 2, 4, 5, 2, 4, ... A random index into it picks each value alike.
        ''' </summary>
        Public Function GetRandomIntegerArray(ByVal values As String, ByVal count As Integer) As Integer()
            Dim items As String() = values.Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim result(count - 1) As Integer
            If items.Length = 0 Then Return result
            For i As Integer = 0 To count - 1
                result(i) = CInt(items(i Mod items.Length))
            Next
            Return result
        End Function

        ''' <summary>
        ''' As GetRandomIntegerArray, for the pipe-separated numbers of decimal places a game offers.
        ''' </summary>
        Public Function GetDecimalPlaces(ByVal decimals As String, ByVal count As Integer) As Integer()
            Return GetRandomIntegerArray(decimals, count)
        End Function

        ''' <summary>
        ''' As GetDecimalPlaces, with each number of places turned into its multiplier: 0 gives 1,
        ''' 2 gives 0.01.
        ''' </summary>
        Public Function AcquireDecimalMultipliers(ByVal decimalPlaces As String, ByVal count As Integer) As Decimal()
            Dim places As Integer() = GetDecimalPlaces(decimalPlaces, count)
            Dim result(count - 1) As Decimal
            For i As Integer = 0 To count - 1
                result(i) = New Decimal(1, 0, 0, False, CByte(places(i)))
            Next
            Return result
        End Function

        ''' <summary>
        ''' Clamps min to max, for example (10, 5) gives 5; otherwise min is returned unchanged.
        ''' </summary>
        Public Function CheckMinValue(ByVal min As Long, ByVal max As Long) As Long
            Return If(min > max, max, min)
        End Function

#End Region

#Region " Rounding "

        ''' <summary>
        ''' Rounds to the value's highest place, midpoint away from zero: 4567 gives 5000, 95 gives
        ''' 100, single digits stay as they are.
        ''' </summary>
        Public Function RoundToHighestValue(ByVal value As Long) As Decimal
            Dim digits As Integer = Math.Abs(value).ToString(CultureInfo.InvariantCulture).Length
            Return RoundMidPointAwayFromZero(value, -digits)
        End Function

        ''' <summary>
        ''' Rounds with the place codes of Digit.RoundingDecimals: 0 to 5 are decimal places, -1
        ''' rounds to ones, -2 to tens, -3 to hundreds and so on. The midpoint goes away from zero.
        ''' </summary>
        Public Function RoundMidPointAwayFromZero(ByVal value As Decimal, ByVal decimals As Integer) As Decimal
            Return RoundToPlace(value, decimals, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>
        ''' As RoundMidPointAwayFromZero, but the midpoint goes to the even neighbour.
        ''' </summary>
        Public Function RoundMidPointToEven(ByVal value As Decimal, ByVal decimals As Integer) As Decimal
            Return RoundToPlace(value, decimals, MidpointRounding.ToEven)
        End Function

        Private Function RoundToPlace(ByVal value As Decimal, ByVal decimals As Integer, ByVal mode As MidpointRounding) As Decimal
            If decimals >= 0 Then Return Math.Round(value, decimals, mode)
            Dim factor As Decimal = CDec(10 ^ (-decimals - 1))
            Return Math.Round(value / factor, 0, mode) * factor
        End Function

        ''' <summary>
        ''' The number of decimal places the value carries, trailing zeros included (1.50 gives 2).
        ''' </summary>
        Public Function GetNumberOfDecimalPlaces(ByVal value As Decimal) As Integer
            Return (Decimal.GetBits(value)(3) >> 16) And &HFF
        End Function

        ''' <summary>
        ''' Drops trailing decimal zeros: 4.500 gives 4.5, 3.00 gives 3.
        ''' </summary>
        Public Function RemoveTrailingZerosInDecimal(ByVal value As Decimal) As Decimal
            Return value / 1.0000000000000000000000000000D
        End Function

#End Region

#Region " Formatting "

        ''' <summary>
        ''' The value with group separators and decimalPlaces places in the current culture; without
        ''' padding, trailing decimal zeros are dropped.
        ''' </summary>
        Public Function FormatNumber(ByVal value As Decimal, ByVal decimalPlaces As Integer, ByVal padding As Boolean) As String
            Dim text As String = value.ToString("N" & decimalPlaces, CultureInfo.CurrentCulture)
            If Not padding Then text = RemoveTrailingDecimalZerosInString(text)
            Return text
        End Function

        ''' <summary>
        ''' The value with group separators and the decimal places it carries, in the current
        ''' culture: 1234.5 gives "1,234.5" in English.
        ''' </summary>
        Public Function NumberToCurrentCultureFormat(ByVal value As Decimal) As String
            Return value.ToString("N" & GetNumberOfDecimalPlaces(value), CultureInfo.CurrentCulture)
        End Function

        Public Function NumberToCurrentCurrency(ByVal value As Decimal) As String
            Return value.ToString("C", CultureInfo.CurrentCulture)
        End Function

        ''' <summary>
        ''' Drops trailing zeros after the current culture's decimal separator, and the separator
        ''' when nothing follows it: "4.500" gives "4.5", "3.00" gives "3".
        ''' </summary>
        Public Function RemoveTrailingDecimalZerosInString(ByVal value As String) As String
            Dim separator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If Not value.Contains(separator) Then Return value
            value = value.TrimEnd("0"c)
            If value.EndsWith(separator, StringComparison.Ordinal) Then value = value.Substring(0, value.Length - separator.Length)
            Return value
        End Function

        ''' <summary>
        ''' Roman numerals for 1 to 4999 (4000 and up as MMMM...).
        ''' </summary>
        Public Function ConvertToRoman(ByVal value As Integer) As String
            Dim numbers As Integer() = {1000, 900, 500, 400, 100, 90, 50, 40, 10, 9, 5, 4, 1}
            Dim numerals As String() = {"M", "CM", "D", "CD", "C", "XC", "L", "XL", "X", "IX", "V", "IV", "I"}
            Dim result As New System.Text.StringBuilder
            For i As Integer = 0 To numbers.Length - 1
                Do While value >= numbers(i)
                    result.Append(numerals(i))
                    value -= numbers(i)
                Loop
            Next
            Return result.ToString()
        End Function

#End Region

    End Module
End Namespace
