Namespace MyMath
    ''' <summary>
    ''' One order of magnitude of a number range, for example 10 to 99, clipped to the range it was
    ''' made from. Utilities.SetRanges builds them; the Balanced distribution draws from each alike.
    ''' </summary>
    Public Class DigitRange

        Private _low As Long
        Private _high As Long

        Public Sub New(ByVal low As Long, ByVal high As Long)
            _low = low
            _high = high
        End Sub

        Public Property Low() As Long
            Get
                Return _low
            End Get
            Set(ByVal value As Long)
                _low = value
            End Set
        End Property

        Public Property High() As Long
            Get
                Return _high
            End Get
            Set(ByVal value As Long)
                _high = value
            End Set
        End Property

    End Class
End Namespace
