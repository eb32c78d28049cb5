Namespace EventArguments
''' <summary>
''' Carries no data; raised by the property grids when a row tagged Refresh or Generate changes.
''' </summary>
Public Class MyEventArgs
    Inherits EventArgs
End Class
End Namespace
