Imports System.Windows.Forms.Design

Namespace PropertyEditors

    ''' <summary>
    ''' Drop-down list of the denominators the fractions game draws from. The ticked denominators are
''' kept as one pipe-separated string, for example "2|4|5|8".
    ''' </summary>
    Public Class EditorDenominatorsControl

        Private Const Choices As String = "2|3|4|5|6|7|8|9|10|12|16|20|25|50|100"
        Private _editorService As IWindowsFormsEditorService
        Private _denominators As String = "3|4|5|6|8"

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
        Public Property Denominators() As String
            Get
                Return _denominators
            End Get
            Set(ByVal value As String)
                _denominators = value
            End Set
        End Property

        ''' <summary>
        ''' Fills the list with the choices, ticking those in the current value.
        ''' </summary>
        Public Sub Setup()
            Dim current As New List(Of String)(Split(_denominators, "|"))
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
                _denominators = String.Join("|", values.ToArray())
            End If
            If EditorService IsNot Nothing Then EditorService.CloseDropDown()
        End Sub

    End Class

End Namespace
