Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of the whole numbers a quick facts operand is drawn from.
    ''' </summary>
    Public Class EditorQuickFactsControl
        Inherits EditorChoicesControl

        Public Sub New()
            MyBase.New("0|1|2|3|4|5|6|7|8|9|10|11|12", "1|2|3|4|5|6|7|8|9")
        End Sub

        Public Property Values() As String
            Get
                Return Value
            End Get
            Set(ByVal value As String)
                Me.Value = value
            End Set
        End Property

    End Class

End Namespace
