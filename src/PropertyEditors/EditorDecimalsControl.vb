Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of the decimal places the math games draw from (0 to 5, the places the rounding digits know).
    ''' </summary>
    Public Class EditorDecimalsControl
        Inherits EditorChoicesControl

        Public Sub New()
            MyBase.New("0|1|2|3|4|5", "0")
        End Sub

        Public Property Decimals() As String
            Get
                Return Value
            End Get
            Set(ByVal value As String)
                Me.Value = value
            End Set
        End Property

    End Class

End Namespace
