' Event data carrying a PrinterSettings object; the constructor stores the given reference as is,
' so a handler reading PrinterSettings sees the same instance the sender passed.
Imports System.Drawing.Printing

Namespace EventArguments
Public Class PrinterChangeEventArgs
    Inherits EventArgs
#Region "Properties"
    Private _printerSettings As PrinterSettings
    Public Property PrinterSettings() As PrinterSettings
        Get
            Return _printerSettings
        End Get
        Set(ByVal value As PrinterSettings)
            _printerSettings = value
        End Set
    End Property
#End Region

#Region "Constructor"
    Public Sub New(ByVal printerSettings As PrinterSettings)
        _printerSettings = printerSettings
    End Sub
#End Region
End Class
End Namespace
