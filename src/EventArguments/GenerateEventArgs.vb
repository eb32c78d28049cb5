' Event data bundling three generation options: whether a free cell is used, the text for that
' cell, and whether answers are shown. The constructor sets all three, and they stay writable.
Namespace EventArguments
Public Class GenerateEventArgs
    Inherits EventArgs
    Private _freeCell As Boolean
    ''' <summary>
    ''' There is no default, so FreeCellText holds whatever the constructor receives, including
    ''' Nothing, and nothing ties it to FreeCell being True.
    ''' </summary>
    Private _freeCellText As String
    Private _showAnswers As Boolean

    Public Property FreeCell() As Boolean
        Get
            Return _freeCell
        End Get
        Set(ByVal value As Boolean)
            _freeCell = value
        End Set
    End Property

    Public Property FreeCellText() As String
        Get
            Return _freeCellText
        End Get
        Set(ByVal value As String)
            _freeCellText = value
        End Set
    End Property

    Public Property ShowAnswers() As Boolean
        Get
            Return _showAnswers
        End Get
        Set(ByVal value As Boolean)
            _showAnswers = value
        End Set
    End Property

    Public Sub New(ByVal freeCell As Boolean, ByVal freeCellText As String, ByVal showAnswers As Boolean)
        Me.FreeCell = freeCell
        Me.FreeCellText = freeCellText
        Me.ShowAnswers = showAnswers
    End Sub
End Class
End Namespace
