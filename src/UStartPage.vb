''' <summary>
''' Start page tiles. On load, the edition flags in MyGlobalVariables decide whether the purchase
''' tile is shown and what it says. Each tile click then opens a web page through
''' Utilities.OpenInBrowser, shows the update dialog, opens help, or hands new and open game actions
''' to the FormWorkspace default instance. The flags are read again when the purchase tile is
''' clicked, so both handlers depend on the same global state.
''' </summary>
Public Class UStartPage

    Private Sub UStartPage_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The three flags are tested separately in order, so if more than one is set, the last
        ' matching text wins. Evaluation alone keeps the tile's designer text.
        If MyGlobalVariables.Evaluation Then
            MetroTileItemLimited.Visible = True
            MetroTileItemBuyNow.Visible = True
        End If
        If MyGlobalVariables.Starter Then
            MetroTileItemBuyNow.Text = "Upgrade to the Basic or Pro Edition"
            MetroTileItemBuyNow.Visible = True
        End If
        If MyGlobalVariables.Basic Then
            MetroTileItemBuyNow.Text = "Upgrade to the Professional Edition"
            MetroTileItemBuyNow.Visible = True
        End If
    End Sub

    Private Sub MetroTileItemBuyNow_Click(sender As Object, e As EventArgs) Handles MetroTileItemBuyNow.Click
        Dim webaddress As Uri

        ' Select Case True runs only the first case whose flag is true, so Evaluation takes the
        ' purchase page over the account page. If no flag is set, the click does nothing.
        Select Case True
            Case MyGlobalVariables.Evaluation
                webaddress = New Uri("http://www.vendor.example/store?utm_source=app&utm_medium=buy&utm_campaign=appbingo3b")
                Utilities.OpenInBrowser(Me, webaddress)
            Case MyGlobalVariables.Starter, MyGlobalVariables.Basic
                webaddress = New Uri("http://www.vendor.example/customers/myaccount.aspx?utm_source=app&utm_medium=buy&utm_campaign=appbingo3u")
                Utilities.OpenInBrowser(Me, webaddress)
        End Select
    End Sub

    Private Sub MetroTileItemUpdate_Click(sender As Object, e As EventArgs) Handles MetroTileItemUpdate.Click
        ' Using disposes the dialog once the modal ShowDialog call returns.
        Using updateDialog As New FormUpdate()
            updateDialog.ShowDialog()
        End Using
    End Sub

    Private Sub MetroTileItemTutorials_Click(sender As Object, e As EventArgs) Handles MetroTileItemTutorials.Click
        Dim webaddress As New Uri("http://www.vendor.example/learning")
        Utilities.OpenInBrowser(Me, webaddress)
    End Sub

    Private Sub MetroTileItemSupport_Click(sender As Object, e As EventArgs) Handles MetroTileItemSupport.Click
        Dim webaddress As New Uri("http://support.vendor.example")
        Utilities.OpenInBrowser(Me, webaddress)
    End Sub

    Private Sub MetroTileItemHelp_Click(sender As Object, e As EventArgs) Handles MetroTileItemHelp.Click
        ' The path is built by plain concatenation with no separator added, so HelpFile must begin
        ' with one.
        Help.ShowHelp(Me, Application.StartupPath & My.Forms.FormWorkspace.HelpFile, HelpNavigator.TableOfContents)
    End Sub

    Private Sub MetroTileItemWebsite_Click(sender As Object, e As EventArgs) Handles MetroTileItemWebsite.Click
        Dim webaddress As New Uri("http://www.vendor.example?utm_source=app&utm_medium=website&utm_campaign=appbingo3")
        Utilities.OpenInBrowser(Me, webaddress)
    End Sub

    Private Sub MetroTileItemOpen_Click(sender As Object, e As EventArgs) Handles MetroTileItemOpen.Click
        My.Forms.FormWorkspace.OpenGameDialog()
    End Sub

    Private Sub MetroTileItemNew_Click(sender As Object, e As EventArgs) Handles MetroTileItemNew.Click
        My.Forms.FormWorkspace.NewGame()
    End Sub
End Class
