Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of the decimal places a generated number may have (expanded notation).
    ''' </summary>
    Public Class EditorDecimalPlacesControl
        Inherits EditorChoicesControl

        Public Sub New()
            MyBase.New("0|1|2|3|4", "0")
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
