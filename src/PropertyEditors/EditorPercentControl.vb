Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of the percents the percent-of-numbers game draws from.
    ''' </summary>
    Public Class EditorPercentControl
        Inherits EditorChoicesControl

        Public Sub New()
            MyBase.New("1|2|5|10|15|20|25|30|40|50|60|70|75|80|90|100", "10")
        End Sub

        Public Property Percents() As String
            Get
                Return Value
            End Get
            Set(ByVal value As String)
                Me.Value = value
            End Set
        End Property

    End Class

End Namespace
