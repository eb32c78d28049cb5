Imports System.Windows.Forms
Imports DevComponents.DotNetBar


''' <summary>
''' OK and Cancel close the dialog through their designer-set DialogResult.
''' </summary>
Public Class FormApplicationTesting


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
