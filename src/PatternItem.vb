''' <summary>
''' One choice in a list the user ticks, such as a Round To place value. Value is the text shown and
''' compared; Active says whether the choice is ticked.
''' </summary>
Public Class PatternItem
    Private _value As String = String.Empty
    Private _active As Boolean

    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal value As String)
            _value = value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal value As Boolean)
            _active = value
        End Set
    End Property
End Class
