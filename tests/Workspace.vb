Imports ProgramForms = ZallaLor.SchoolhouseBingo3.My.MyProject

''' <summary>
''' The program's main window as its own code reaches it (the My.Forms default instance), shown
''' and loaded once for the tests that work through it.
''' </summary>
Friend Module Workspace

    Public Function Main() As FormWorkspace
        Dim ws As FormWorkspace = ProgramForms.Forms.FormWorkspace
        If Not ws.Visible Then
            MyGlobalVariables.Evaluation = True
            ' The evaluation notice shows while the window is shown, unless it was hidden before.
            Ui.Answer(Of FormInfoPop)((Sub(pop) pop.CheckBoxNoShow.Checked = False), DialogResult.OK)
            ws.Show()
            Ui.Pump(20)
            Ui.AllAnswered()
        End If
        Return ws
    End Function

End Module
