Namespace MyMath
    ''' <summary>
    ''' One character of a formatted number, as DigitizedNumber splits it. Separators keep
    ''' NumericValue False and no place value.
    ''' </summary>
    Public Class Digit
        Implements ICloneable

        Private _placeValue As String = String.Empty
        Private _roundingDecimals As Integer
        Private _stringValue As String = String.Empty
        Private _numericValue As Boolean
        Private _selected As Boolean

        ''' <summary>
        ''' The name of the digit's place, for example "Tenth (0.1)".
        ''' </summary>
        Public Property PlaceValue() As String
            Get
                Return _placeValue
            End Get
            Set(ByVal value As String)
                _placeValue = value
            End Set
        End Property

        ''' <summary>
        ''' The rounding code of the place: 1 to 5 decimal places, or -1 for ones, -2 for tens and
        ''' so on (see Utilities.RoundMidPointAwayFromZero).
        ''' </summary>
        Public Property RoundingDecimals() As Integer
            Get
                Return _roundingDecimals
            End Get
            Set(ByVal value As Integer)
                _roundingDecimals = value
            End Set
        End Property

        Public Property StringValue() As String
            Get
                Return _stringValue
            End Get
            Set(ByVal value As String)
                _stringValue = value
            End Set
        End Property

        Public Property NumericValue() As Boolean
            Get
                Return _numericValue
            End Get
            Set(ByVal value As Boolean)
                _numericValue = value
            End Set
        End Property

        ''' <summary>
        ''' Marks the digit chosen as the rounding point.
        ''' </summary>
        Public Property Selected() As Boolean
            Get
                Return _selected
            End Get
            Set(ByVal value As Boolean)
                _selected = value
            End Set
        End Property

        Public Function Clone() As Object Implements ICloneable.Clone
            Return Me.MemberwiseClone()
        End Function

    End Class
End Namespace
