''' <summary>
''' One metric unit. Level counts powers of ten above the smallest unit of its category (mm is 0,
''' km is 6, t is 9), so the difference of two levels gives the conversion steps. Value holds the
''' amount of a question or its answer.
''' </summary>
Public Class MetricMeasuresUnit
    Private _name As String = String.Empty
    Private _abbreviation As String = String.Empty
    Private _level As Integer
    Private _value As Decimal
    Private _checked As Boolean

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Abbreviation() As String
        Get
            Return _abbreviation
        End Get
        Set(ByVal value As String)
            _abbreviation = value
        End Set
    End Property

    Public Property Level() As Integer
        Get
            Return _level
        End Get
        Set(ByVal value As Integer)
            _level = value
        End Set
    End Property

    Public Property Value() As Decimal
        Get
            Return _value
        End Get
        Set(ByVal value As Decimal)
            _value = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property Checked() As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            _checked = value
        End Set
    End Property
End Class
