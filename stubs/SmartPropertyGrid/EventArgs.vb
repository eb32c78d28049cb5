' Stand-in for the event arguments of VisualHint.SmartPropertyGrid (a commercial library that can't be
' had here): a changed value, a clicked edit button and a pressed up/down button.
Namespace VisualHint.SmartPropertyGrid

    ''' <summary>
    ''' Raised after an edited value has been written to the target object.
    ''' </summary>
    Public Class PropertyChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal propEnum As PropertyEnumerator)
            PropertyEnum = propEnum
        End Sub

        Public ReadOnly Property PropertyEnum() As PropertyEnumerator
    End Class

    ''' <summary>
    ''' Raised when the button of an "editbutton" row is clicked.
    ''' </summary>
    Public Class PropertyButtonClickedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal propEnum As PropertyEnumerator)
            PropertyEnum = propEnum
        End Sub

        Public ReadOnly Property PropertyEnum() As PropertyEnumerator
    End Class

    ''' <summary>
    ''' Raised when an up/down button of an "editupdown" row is pressed. Value holds the row's text;
    ''' what a handler leaves in it is stored as the new value.
    ''' </summary>
    Public Class PropertyUpDownEventArgs
        Inherits EventArgs

        Public Enum UpDownButtons
            up
            down
        End Enum

        Public Sub New(ByVal propEnum As PropertyEnumerator, ByVal buttonPressed As UpDownButtons, ByVal value As String)
            Me.PropertyEnum = propEnum
            Me.ButtonPressed = buttonPressed
            Me.Value = value
        End Sub

        Public ReadOnly Property PropertyEnum() As PropertyEnumerator
        Public ReadOnly Property ButtonPressed() As UpDownButtons
        Public Property Value() As String
    End Class

End Namespace
