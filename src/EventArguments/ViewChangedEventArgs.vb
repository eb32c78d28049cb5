' Event data holding a single integer view index, set by the constructor and writable afterwards,
' with no range check applied.
Namespace EventArguments
Public Class ViewChangedEventArgs
    Inherits EventArgs
    Private _viewIndex As Integer

    Public Property ViewIndex() As Integer
        Get
            Return _viewIndex
        End Get
        Set(ByVal value As Integer)
            _viewIndex = value
        End Set
    End Property

    Public Sub New(ByVal viewIndex As Integer)
        Me.ViewIndex = viewIndex
    End Sub
End Class
End Namespace
