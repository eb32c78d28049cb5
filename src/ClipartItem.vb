''' <summary>
''' Holds one clip-art entry: its file name, file path and image index. The values are plain get/set
''' properties with no checks, and the two strings start empty rather than Nothing.
''' </summary>
Public Class ClipartItem
    Private _fileName As String = String.Empty
    Private _filePath As String = String.Empty
    Private _imageIndex As Integer

    Public Property FileName() As String
        Get
            Return _fileName
        End Get
        Set(ByVal value As String)
            _fileName = value
        End Set
    End Property

    Public Property FilePath() As String
        Get
            Return _filePath
        End Get
        Set(ByVal value As String)
            _filePath = value
        End Set
    End Property

    Public Property ImageIndex() As Integer
        Get
            Return _imageIndex
        End Get
        Set(ByVal value As Integer)
            _imageIndex = value
        End Set
    End Property

End Class
