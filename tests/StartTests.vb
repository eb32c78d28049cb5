Imports ZallaLor.SchoolhouseBingo3.My

Public Class StartTests

    ''' <summary>
    ''' The program's own start: MyApplication sets the evaluation flag, makes FormWorkspace the
    ''' main form, which shows the start page with its tiles and the evaluation tiles, and closes.
    ''' </summary>
    <Fact>
    Public Sub ProgramStartsToMainWindowWithStartPage()
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   Workspace.Close()
                   Dim app As New MyApplication()
                   ' Run blocks in the program's message loop until the main form closes, so the
                   ' checks run from a timer on that loop, polling every 500 ms.
                   Dim check As New Timer With {.Interval = 500}
                   AddHandler check.Tick, Sub()
                                              Dim ws As FormWorkspace = MyProject.Forms.FormWorkspace
                                              ' Wait until the window is shown and no modal
                                              ' dialog, such as the info pop-up, is still open.
                                              If Not ws.Visible OrElse Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal) Then Return
                                              check.Stop()
                                              Dim page As UStartPage = ws.TabControlPanelStart.Controls.OfType(Of UStartPage)().Single()
                                              seen.Add(ws.TabControlDocuments.SelectedTab.Text)
                                              seen.Add(page.MetroTileItemNew.Visible & " " & page.MetroTileItemOpen.Visible)
                                              seen.Add(page.MetroTileItemLimited.Visible & " " & page.MetroTileItemBuyNow.Visible)
                                              ' Closing the main form ends app.Run, which lets
                                              ' Ui.Run return.
                                              ws.Close()
                                          End Sub
                   check.Start()
                   ' The answer is queued before Run because Run blocks, and "info" comes first in
                   ' seen because the pop-up closes before the timer's checks can pass.
                   Ui.Answer(Of FormInfoPop)((Sub(pop) seen.Add("info")), DialogResult.OK)
                   app.Run(New String() {})
               End Sub)
        Assert.True(MyGlobalVariables.Evaluation)
        Assert.Equal({"info", "Start Page", "True True", "True True"}, seen)
    End Sub

End Class
