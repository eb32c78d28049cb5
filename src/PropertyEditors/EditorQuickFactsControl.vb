Imports System.Windows.Forms.Design

Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of the whole numbers a quick facts operand is drawn from. The ticked numbers are
''' kept as one pipe-separated string, for example "1|2|3".
    ''' </summary>
    Public Class EditorQuickFactsControl

        Private Const Choices As String = "0|1|2|3|4|5|6|7|8|9|10|11|12"
        Private _editorService As IWindowsFormsEditorService
        Private _values As String = "1|2|3|4|5|6|7|8|9"

        Public Property EditorService() As IWindowsFormsEditorService
            Get
                Return _editorService
            End Get
            Set(ByVal value As IWindowsFormsEditorService)
                _editorService = value
            End Set
        End Property

        ''' <summary>
        ''' Set before Setup to tick the current choices; read after the drop-down closes. It is
        ''' changed only by OK with at least one choice ticked.
        ''' </summary>
        Public Property Values() As String
            Get
                Return _values
            End Get
            Set(ByVal value As String)
                _values = value
            End Set
        End Property

        ''' <summary>
        ''' Fills the list with the choices, ticking those in the current value.
        ''' </summary>
        Public Sub Setup()
            Dim current As New List(Of String)(Split(_values, "|"))
            checkList.Items.Clear()
            For Each choice As String In Split(Choices, "|")
                checkList.Items.Add(choice, current.Contains(choice))
            Next
        End Sub

        Private Sub ButtonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click
            If checkList.CheckedItems.Count > 0 Then
                Dim values As New List(Of String)
                For Each item As Object In checkList.CheckedItems
                    values.Add(CStr(item))
                Next
                _values = String.Join("|", values.ToArray())
            End If
            If EditorService IsNot Nothing Then EditorService.CloseDropDown()
        End Sub

    End Class

End Namespace
