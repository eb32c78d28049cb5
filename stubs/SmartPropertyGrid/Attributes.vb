' Stand-in for the attributes and validators of VisualHint.SmartPropertyGrid (a commercial library that
' can't be had here): the display strings of a property's values, the min/max validator and ForceEditor.
Namespace VisualHint.SmartPropertyGrid

    ''' <summary>
    ''' The strings the grid shows for a property's values: one per enum value in enum order, or
    ''' True then False for a Boolean.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class PropertyValueDisplayedAsAttribute
        Inherits Attribute

        Private ReadOnly _strings As String()

        Public Sub New(ByVal ParamArray strings As String())
            _strings = strings
        End Sub

        Public ReadOnly Property Strings() As String()
            Get
                Return _strings
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Names the validator type that checks a value before the grid writes it, with the arguments
    ''' of its constructor (for PropertyValidatorMinMax: min, max).
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class PropertyValidatorAttribute
        Inherits Attribute

        Private ReadOnly _validatorType As Type
        Private ReadOnly _arguments As Object()

        Public Sub New(ByVal validatorType As Type, ByVal ParamArray arguments As Object())
            _validatorType = validatorType
            _arguments = arguments
        End Sub

        Public Function CreateValidator() As PropertyValidatorBase
            Return CType(Activator.CreateInstance(_validatorType, _arguments), PropertyValidatorBase)
        End Function
    End Class

    ''' <summary>
    ''' A check that a value may be written to a property.
    ''' </summary>
    Public MustInherit Class PropertyValidatorBase
        Public MustOverride Function Check(ByVal value As Object) As Boolean
    End Class

    ''' <summary>
    ''' Refuses a value below min or above max (both inclusive), compared as numbers.
    ''' </summary>
    Public Class PropertyValidatorMinMax
        Inherits PropertyValidatorBase

        Private ReadOnly _min As Decimal
        Private ReadOnly _max As Decimal

        Public Sub New(ByVal min As Object, ByVal max As Object)
            _min = CDec(min)
            _max = CDec(max)
        End Sub

        Public Overrides Function Check(ByVal value As Object) As Boolean
            Dim number As Decimal = CDec(value)
            Return number >= _min AndAlso number <= _max
        End Function
    End Class

    ''' <summary>
    ''' Makes the grid edit the property through its Editor attribute's UITypeEditor.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class ForceEditorAttribute
        Inherits Attribute
    End Class

End Namespace
