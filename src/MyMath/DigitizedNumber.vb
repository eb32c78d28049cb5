' Splits a formatted number string into per-character Digit objects and labels each numeric
' character with its place name and a rounding position. NumberToDigits rebuilds the Digits
' collection from scratch, working from the rightmost character leftward. It then stores the
' Digits in their original left-to-right order. Clone copies the object and gives the copy its own
' cloned collection, so the two lists are separate objects.
Namespace MyMath
Public Class DigitizedNumber


    Implements ICloneable

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Filled only by NumberToDigits and emptied by Clear; holds one entry per input character,
    ''' separators included.
    ''' </summary>
    Private _digits As New ZallaLor.SchoolhouseBingo3.MyCollections.TCollection(Of Digit)

    Public ReadOnly Property Digits() As ZallaLor.SchoolhouseBingo3.MyCollections.TCollection(Of Digit)
        Get
            Return _digits
        End Get
    End Property

    ''' <summary>
    ''' The decimalPlaces argument fixes where the ones place falls in the string, counting from the
    ''' right.
    ''' </summary>
    Public Function NumberToDigits(ByVal formattedValue As String, _
                                    ByVal decimalPlaces As Integer) As Integer

        Dim insertedAt As Integer

        Dim d As Digit

        Dim currentUnitsPlace As Integer
        Dim pValue As String
        Dim myTemp As New ZallaLor.SchoolhouseBingo3.MyCollections.TCollection(Of Digit)

        insertedAt = -1
        pValue = String.Empty

        ' Example: "12.5" with decimalPlaces 1 starts at 4, so "5" is Tenth and "2" is One. "1" is
        ' Ten, provided the separator is not counted.
        currentUnitsPlace = 5 - decimalPlaces

        ' Clearing first makes repeated calls replace the previous result instead of appending to
        ' it.
        Digits.Clear()

        ' Walks right to left because place values are only known relative to the last character.
        For i As Integer = formattedValue.Length - 1 To 0 Step -1
            d = New Digit
            pValue = formattedValue.Substring(i, 1)
            d.StringValue = pValue
            ' A character IsNumeric rejects is still stored, but it gets no place value and does
            ' not advance the place counter.
            If IsNumeric(pValue) Then
                d.NumericValue = True

                ' Fractional places get positive RoundingDecimals equal to their decimal count.
                ' Whole places get negative values starting at -1, so 0 is never used. Places
                ' outside 0 to 14 leave PlaceValue unset.
                Select Case currentUnitsPlace
                    Case 0
                        d.PlaceValue = "Hundred Thousandth (0.00001)"
                        d.RoundingDecimals = 5
                    Case 1
                        d.PlaceValue = "Ten Thousandth (0.0001)"
                        d.RoundingDecimals = 4
                    Case 2
                        d.PlaceValue = "Thousandth (0.001)"
                        d.RoundingDecimals = 3
                    Case 3
                        d.PlaceValue = "Hundredth (0.01)"
                        d.RoundingDecimals = 2
                    Case 4
                        d.PlaceValue = "Tenth (0.1)"
                        d.RoundingDecimals = 1
                    Case 5
                        d.PlaceValue = "One (1)"
                        d.RoundingDecimals = -1
                    Case 6
                        d.PlaceValue = "Ten (10)"
                        d.RoundingDecimals = -2
                    Case 7
                        d.PlaceValue = "Hundred (100)"
                        d.RoundingDecimals = -3
                    Case 8
                        d.PlaceValue = "Thousand (1000)"
                        d.RoundingDecimals = -4
                    Case 9
                        d.PlaceValue = "Ten Thousand (10000)"
                        d.RoundingDecimals = -5
                    Case 10
                        d.PlaceValue = "Hundred Thousand (100000)"
                        d.RoundingDecimals = -6
                    Case 11
                        d.PlaceValue = "Million (1000000)"
                        d.RoundingDecimals = -7
                    Case 12
                        d.PlaceValue = "Ten Million (10000000)"
                        d.RoundingDecimals = -8
                    Case 13
                        d.PlaceValue = "Hundred Million (100000000)"
                        d.RoundingDecimals = -9
                    Case 14
                        d.PlaceValue = "Billion (1000000000)"
                        d.RoundingDecimals = -10
                End Select

                currentUnitsPlace += 1
            End If

            myTemp.Add(d)

            insertedAt += 1
        Next

        ' Reads myTemp backwards to restore the input's left-to-right order, and adds clones
        ' rather than the originals.
        For x As Integer = myTemp.Count - 1 To 0 Step -1
            Me.Digits.Add(myTemp(x).Clone)
        Next

        ' Returns the argument unchanged.
        Return decimalPlaces

    End Function


    Public Sub Clear()
        Digits.Clear()
    End Sub

    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim a As DigitizedNumber = DirectCast(MyBase.MemberwiseClone(), DigitizedNumber)

        ' Replaces the shared reference left by MemberwiseClone, so changes to one list do not
        ' alter the other's.
        a._digits = DirectCast(_digits.Clone(), ZallaLor.SchoolhouseBingo3.MyCollections.TCollection(Of Digit))

        Return a

    End Function

End Class
End Namespace
