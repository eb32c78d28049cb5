' Fills the NumberGroups in Groups with random values and redraws a group whose values match a
' group already filled. GenerateNewValues draws every number in a group from one range, while
' GenerateNumberPairs2 draws only the first two numbers, each from its own range. Both clamp each
' lower bound with CheckMinValue, build ranges through Utilities.SetRanges and pass them to
' Utilities.GetRandomLong. CheckForDuplicates is the match test, limited to the groups handled so
' far. NumberToArray and ArrayToNumber convert between a Long and its digits, least significant
' first.
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports ZallaLor.SchoolhouseBingo3.Enumerations

Namespace MyMath
    Public Class NumberSet
        Implements ICloneable

        ''' <summary>
        ''' Represents the collection of NumberGroups associated with this number constraint set.
        ''' </summary>
        Private _groups As New TCollection(Of NumberGroup)

        Public ReadOnly Property Groups() As TCollection(Of NumberGroup)
            Get
                Return _groups
            End Get
        End Property

        ''' <summary>
        ''' Each group must hold at least two numbers. Numbers past index 1 keep their old values
        ''' but still take part in the duplicate comparison. Returns how many groups could not be
        ''' made unique.
        ''' </summary>
        Public Function GenerateNumberPairs2(ByVal bottomRange1 As Long, ByVal topRange1 As Long, ByVal distribution1 As DistributionEnumeration, ByVal bottomRange2 As Long, ByVal topRange2 As Long, ByVal distribution2 As DistributionEnumeration) As Integer

            bottomRange1 = CheckMinValue(bottomRange1, topRange1)
            bottomRange2 = CheckMinValue(bottomRange2, topRange2)

            Dim outRanges1 As TCollection(Of DigitRange) = _
                Utilities.SetRanges(bottomRange1, topRange1)
            Dim outRanges2 As TCollection(Of DigitRange) = _
                Utilities.SetRanges(bottomRange2, topRange2)

#Region "Local Declarations"
            Dim offBoardNumberCount As Integer
            Dim nonDuplicates As Integer
            Dim group As NumberGroup
            Dim onBoardNumberCount As Integer
            Dim ungrouped1 As Number 'does not have to top the board
            Dim ungrouped2 As Number 'does not have to top the board
#End Region

            For Each group In Groups
                ungrouped1 = group.Numbers(0)
                ungrouped2 = group.Numbers(1)
                nonDuplicates = 0
                ' Allows up to 1001 draws per group. A duplicate on the draw where nonDuplicates
                ' is 1000 adds one to offBoardNumberCount; nonDuplicates then becomes 1001 and the
                ' loop ends, leaving the group with that duplicate draw.
                Do
                    ungrouped1.GeneratedValue = Utilities.GetRandomLong(bottomRange1, topRange1, distribution1, outRanges1)
                    ungrouped2.GeneratedValue = Utilities.GetRandomLong(bottomRange2, topRange2, distribution2, outRanges2)
                    If CheckForDuplicates(onBoardNumberCount, group) = False Then
                        Exit Do
                    Else
                        If nonDuplicates = 1000 Then
                            offBoardNumberCount = offBoardNumberCount + 1
                        End If
                        nonDuplicates = nonDuplicates + 1
                    End If
                Loop Until nonDuplicates > 1000
                ' Counted even when the group stayed a duplicate, so later groups are checked
                ' against it too.
                onBoardNumberCount = onBoardNumberCount + 1
            Next

            Return offBoardNumberCount
        End Function

        ''' <summary>
        ''' Uses the same retry scheme as GenerateNumberPairs2, but every number in each group is
        ''' redrawn from the one range on each attempt.
        ''' </summary>
        Public Function GenerateNewValues(ByVal bottomRange As Long, ByVal topRange As Long, ByVal distribution As DistributionEnumeration) As Integer
            bottomRange = CheckMinValue(bottomRange, topRange)

            Dim outRanges As TCollection(Of DigitRange) = Utilities.SetRanges(bottomRange, topRange)

#Region "Local Declarations"
            Dim offBoardNumberCount As Integer
            Dim nonDuplicates As Integer
            Dim group As NumberGroup
            Dim onBoardNumberCount As Integer
            Dim ungrouped As Number 'does not have to top the board
#End Region

            For Each group In Groups
                nonDuplicates = 0
                Do
                    For Each ungrouped In group.Numbers
                        ungrouped.GeneratedValue = Utilities.GetRandomLong(bottomRange, topRange, distribution, outRanges)
                    Next
                    If CheckForDuplicates(onBoardNumberCount, group) = False Then
                        Exit Do
                    Else
                        If nonDuplicates = 1000 Then
                            offBoardNumberCount = offBoardNumberCount + 1
                        End If
                        nonDuplicates = nonDuplicates + 1
                    End If
                Loop Until nonDuplicates > 1000
                onBoardNumberCount = onBoardNumberCount + 1
            Next

            Return offBoardNumberCount
        End Function

        ''' <summary>
        ''' Clamps an inverted range by lowering min to max, so (10, 5) returns 5 and the range
        ''' shrinks to the single value 5.
        ''' </summary>
        Public Shared Function CheckMinValue(ByVal min As Long, ByVal max As Long) As Long
            If min > max Then
                min = max
            End If
            Return min
        End Function

        Public Shared Function CheckMinValue(ByVal min As Integer, ByVal max As Integer) As Integer
            If min > max Then
                min = max
            End If
            Return min
        End Function

        'Return digit array from a number (long)
        Public Shared Function NumberToArray(ByVal number As Long) As Integer()
#Region "Local Declarations"
            Dim arrayCount As Integer
            Dim arrayIndex As Integer
            Dim digitArray() As Integer = Nothing
            Dim digitIndex As Integer
            Dim numberString As String
#End Region

            numberString = CStr(number)

            ' Walks the decimal text from last character to first, so digits come out least
            ' significant first: 305 gives {5, 0, 3}. A minus sign fails IsNumeric and is dropped,
            ' so -42 gives {2, 4}.
            For digitIndex = numberString.Length - 1 To 0 Step -1
                If IsNumeric(numberString.Substring(digitIndex, 1)) Then
                    arrayIndex = CInt(numberString.Substring(digitIndex, 1))
                    ' Grows the array by one element per digit. Since the text of a Long always
                    ' contains a digit, the result is never Nothing.
                    ReDim Preserve digitArray(arrayCount)
                    digitArray(arrayCount) = arrayIndex
                    arrayCount = arrayCount + 1
                End If
            Next

            Return digitArray
        End Function

        'Convert digit array to number (long)
        Public Shared Function ArrayToNumber(ByVal digitArray() As Integer) As Long
            If digitArray Is Nothing Then
                Throw New ArgumentNullException("digitArray")
            End If

#Region "Local Declarations"
            Dim digitIndex As Integer
            Dim number As Long
            Dim numberString As New System.Text.StringBuilder
#End Region

            'Rebuild the number by concatenating strings
            For digitIndex = digitArray.Length - 1 To 0 Step -1
                ' Reading from the array's end undoes NumberToArray's order, so {5, 0, 3} gives
                ' the text 305.
                numberString.Append(CStr(digitArray(digitIndex)))
            Next

            ' An empty array leaves empty text, which CLng rejects with an InvalidCastException.
            ' An element above 9 adds several characters, so {12, 3} gives 312.
            number = CLng(numberString.ToString)
            Return number
        End Function

        ''' <summary>
        ''' Returns True when currentGroup matches one of the first groupCount entries of Groups,
        ''' meaning it has the same count of numbers and an equal GeneratedValue at every index.
        ''' Order matters, so {3, 7} and {7, 3} do not match, and a groupCount of 0 always returns
        ''' False.
        ''' </summary>
        Public Function CheckForDuplicates(ByVal groupCount As Integer, ByVal currentGroup As NumberGroup) As Boolean
            Dim compareNumber As Decimal
            Dim equalCheck As Boolean
            Dim groupIndex As Integer
            Dim numberIndex As Integer
            Dim sourceNumber As Decimal
            For groupIndex = 0 To groupCount - 1
                If currentGroup.Numbers.Count = Groups(groupIndex).Numbers.Count Then
                    equalCheck = True
                    For numberIndex = 0 To currentGroup.Numbers.Count - 1
                        sourceNumber = currentGroup.Numbers(numberIndex).GeneratedValue
                        compareNumber = Groups(groupIndex).Numbers(numberIndex).GeneratedValue
                        If sourceNumber <> compareNumber Then
                            equalCheck = False
                        End If
                    Next
                    If equalCheck Then Return True
                End If
            Next
            Return False
        End Function

        'Clone method
        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' MemberwiseClone copies the _groups reference, so the clone and the original share
            ' one Groups collection and the same NumberGroup objects.
            Dim mySet As NumberSet = CType(Me.MemberwiseClone(), NumberSet)
            Return mySet
        End Function

    End Class
End Namespace
