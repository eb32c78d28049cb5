''' <summary>
''' The two units of one conversion question: the unit the value is given in and the unit it is
''' converted to. Both start as new, empty units so callers can set their fields directly.
''' </summary>
Public Class MetricUnitPair
    Private _originalUnit As New MetricMeasuresUnit
    Private _convertedUnit As New MetricMeasuresUnit

    Public Property OriginalUnit() As MetricMeasuresUnit
        Get
            Return _originalUnit
        End Get
        Set(ByVal value As MetricMeasuresUnit)
            _originalUnit = value
        End Set
    End Property

    Public Property ConvertedUnit() As MetricMeasuresUnit
        Get
            Return _convertedUnit
        End Get
        Set(ByVal value As MetricMeasuresUnit)
            _convertedUnit = value
        End Set
    End Property
End Class
