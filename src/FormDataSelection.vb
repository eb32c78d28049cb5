Public Class FormDataSelection

    Public Sub New()

        ' This call is required by the Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim f As Font = System.Drawing.SystemFonts.MessageBoxFont
        Me.Font = New System.Drawing.Font(f.Name, 9, f.Style)

    End Sub

    Private Sub FormDataSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load runs after New, so this workspace font overrides the one set there.
        Me.Font = My.Forms.FormWorkspace.Font

    End Sub
End Class
