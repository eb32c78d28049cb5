Imports System.Drawing.Printing
Imports System.ComponentModel

Module PrintUtilities

    ''' <summary>
    ''' True under Mono, whose page setup dialog and printer graphics differ from .NET's.
    ''' </summary>
    Public ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' Mono's printer graphics place text in points whatever the page unit and ignore
    ''' OriginAtMargins, so there the page is drawn in points scaled to hundredths of an inch from
    ''' the margins. The whole transform is set, as Mono keeps one graphics for all the pages.
    ''' </summary>
    Public Sub PlaceAtMarginsOnMono(ByVal graphics As Graphics, ByVal marginX As Integer, ByVal marginY As Integer)
        If Not OnMono Then Return
        graphics.PageUnit = GraphicsUnit.Point
        graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0.72F * marginX, 0.72F * marginY)
    End Sub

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
