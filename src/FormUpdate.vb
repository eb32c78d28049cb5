' Checks online for a newer release and shows the result in this dialog. On load it downloads a
' dot-separated version line and compares it part by part with the running version. It then fills
' the version, release-date and status labels. When the download or parsing fails, one fallback
' message is shown instead. The update button opens one of two pages, chosen by the evaluation
' flag.
Imports ZallaLor

Public Class FormUpdate

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim messageFont As System.Drawing.Font = System.Drawing.SystemFonts.MessageBoxFont
        ' Keeps the system message-box font's name and style but fixes the size at 9.
        Me.Font = New System.Drawing.Font(messageFont.Name, 9, messageFont.Style)

    End Sub

    Private Sub FormUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Panel1.Font = FontUtilities.GetSafeFont("Segoe UI", 9.75, FontStyle.Regular)
        ' The check runs inside Load, so the form appears only after the network request ends.
        CheckForUpdates()

    End Sub

    Private Sub CheckForUpdates()
        ' The parts are compared as major, minor, build and revision.
        Dim version() As String = Split(Application.ProductVersion, ".")
        Dim updateAvailable As Boolean = False
        LabelInstalledVersion.Text = "Installed version:   " & Application.ProductVersion

        Try
            'Check online for updates
            Dim doc As String
            Using wr As System.Net.WebClient = New System.Net.WebClient
                Using stream As System.IO.StreamReader = New System.IO.StreamReader(wr.OpenRead(New Uri("http://www.vendor.example/common/versions/schoolhousebingo.txt")))
                    doc = stream.ReadToEnd
                End Using
            End Using

            ' An empty reply is shown the same way as a failed request.
            If doc <> "" Then
                Dim onlineversion() As String = Split(doc, ".")

                If CInt(onlineversion(0)) > CInt(version(0)) Then
                    updateAvailable = True
                Else
                    If CInt(onlineversion(0)) = CInt(version(0)) Then
                        If CInt(onlineversion(1)) > CInt(version(1)) Then
                            updateAvailable = True
                        Else
                            If CInt(onlineversion(1)) = CInt(version(1)) Then
                                If CInt(onlineversion(2)) > CInt(version(2)) Then
                                    updateAvailable = True
                                Else
                                    If CInt(onlineversion(2)) = CInt(version(2)) Then
                                        If CInt(onlineversion(3)) > CInt(version(3)) Then
                                            updateAvailable = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                LabelLatestVersion.Text = "Latest version available:   " & onlineversion(0) & "." & onlineversion(1) & "." & onlineversion(2) & "." & onlineversion(3)
                ' The fifth part of the reply is shown as text, unparsed.
                LabelReleaseDate.Text = "Release date:   " & onlineversion(4)
                LabelReleaseDate.Visible = True

                If updateAvailable = True Then
                    LabelUpdateAvailable.Text = "An updated version is available."
                    ButtonGetUpdate.Visible = True
                Else
                    LabelUpdateAvailable.Text = "You have the latest version."
                End If
            Else
                LabelUpdateAvailable.Text = String.Empty
                LabelLatestVersion.Text = "Unable to retrieve version information."
            End If

        Catch ex As Exception
            LabelUpdateAvailable.Text = String.Empty
            LabelLatestVersion.Text = "Unable to retrieve version information."
        Finally
        End Try
    End Sub

    Private Sub ButtonGetUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetUpdate.Click
        ' The evaluation flag picks the page, and both pages open through Utilities.OpenInBrowser
        ' with FormWorkspace.
        If MyGlobalVariables.Evaluation = True Then
            Utilities.OpenInBrowser(FormWorkspace, New Uri("http://www.vendor.example/downloads?utm_source=app&utm_medium=updatelimited&utm_campaign=appbingo3"))
        Else
            Utilities.OpenInBrowser(FormWorkspace, New Uri("http://www.vendor.example/login.aspx?utm_source=app&utm_medium=updatepro&utm_campaign=appbingo3"))
        End If
    End Sub


End Class
