' Event data that pairs a PropertyIdEnumeration value with a property name; the constructor sets
' both, and both stay writable afterwards.
Namespace EventArguments
Public Class EditEventArgs
    Inherits EventArgs
    Private _propertyId As Enumerations.PropertyIdEnumeration
    ''' <summary>
    ''' The constructor overwrites the String.Empty default, so passing Nothing leaves PropertyName
    ''' as Nothing.
    ''' </summary>
    Private _propertyName As String = String.Empty

    Public Property PropertyId() As Enumerations.PropertyIdEnumeration
        Get
            Return _propertyId
        End Get
        Set(ByVal value As Enumerations.PropertyIdEnumeration)
            _propertyId = value
        End Set
    End Property

    Public Property PropertyName() As String
        Get
            Return _propertyName
        End Get
        Set(ByVal value As String)
            _propertyName = value
        End Set
    End Property

    Public Sub New(ByVal propertyId As Enumerations.PropertyIdEnumeration, ByVal propertyName As String)
        Me.PropertyId = propertyId
        Me.PropertyName = propertyName
    End Sub
End Class
End Namespace
