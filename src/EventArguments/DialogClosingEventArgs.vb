' Event data holding one DialogResult, set by the constructor through the Result property and
' still writable by any handler afterwards.
Namespace EventArguments
Public Class DialogClosingEventArgs
    Inherits EventArgs
    Private _result As DialogResult

    Public Property Result() As DialogResult
        Get
            Return _result
        End Get
        Set(ByVal value As DialogResult)
            _result = value
        End Set
    End Property

    Public Sub New(ByVal result As DialogResult)
        Me.Result = result
    End Sub
End Class
End Namespace
