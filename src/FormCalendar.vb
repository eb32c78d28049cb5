Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Public Class FormCalendar

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim messageFont As Font = SystemFonts.MessageBoxFont
        ' System message font face, fixed at 9 points.
        Font = New Font(messageFont.Name, 9.0!, messageFont.Style)


    End Sub

    Private Sub Calendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The designer stores a fixed month; this opens the current one.
        Me.MonthCalendarAdv2.DisplayMonth = Now
    End Sub
End Class
