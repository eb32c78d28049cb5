Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of the denominators the fractions game draws from.
    ''' </summary>
    Public Class EditorDenominatorsControl
        Inherits EditorChoicesControl

        Public Sub New()
            MyBase.New("2|3|4|5|6|7|8|9|10|12|16|20|25|50|100", "3|4|5|6|8")
        End Sub

        Public Property Denominators() As String
            Get
                Return Value
            End Get
            Set(ByVal value As String)
                Me.Value = value
            End Set
        End Property

    End Class

End Namespace
