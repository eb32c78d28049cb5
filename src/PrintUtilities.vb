Imports System.Drawing.Printing
Imports System.ComponentModel

Module PrintUtilities

    Public Function PrinterInstalled() As Boolean
        Try
            If PrinterSettings.InstalledPrinters.Count > 0 Then Return True
            Return False
        Catch ex As Win32Exception
            Return False
        End Try
    End Function

    Public Function IsValidPrinter(ByVal printerName As String) As Boolean
        ' Returns False without creating a PrintDocument when no printer is listed or listing
        ' fails.
        If Not PrinterInstalled() Then Return False

        Using pDoc As New PrintDocument
            Try
                pDoc.PrinterSettings.PrinterName = printerName
                ' An invalid name yields False, either from IsValid or from the catch below.
                Return pDoc.PrinterSettings.IsValid
            Catch ex As InvalidPrinterException
                Return False
            End Try
        End Using
    End Function

End Module
