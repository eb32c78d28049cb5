' Gathers the user's email and notes around an error report and either submits it as a new bug,
' copies it to the clipboard, or shows it in a separate dialog. The caller sets ErrorApp,
' ErrorTitle and ErrorReport before showing the form, since every action reads them. Sending
' builds a BugReport from those properties and the text boxes, and closes the form only when the
' submit succeeds. All fonts take the system message-box face and style.
Imports System.IO
Imports System.Web
Imports System.ComponentModel
Imports FogBugz
Imports System.Globalization

Friend Class FormExceptions

    ''' <summary>
    ''' The three fields start empty, so a form shown without them set still builds a report, just
    ''' with blank parts.
    ''' </summary>
    Private _errorApp As String = String.Empty
    Private _errorTitle As String = String.Empty
    Private _errorReport As String = String.Empty

    Public Property ErrorApp() As String
        Get
            Return Me._errorApp
        End Get
        Set(ByVal value As String)
            Me._errorApp = value
        End Set
    End Property

    Public Property ErrorTitle() As String
        Get
            Return Me._errorTitle
        End Get
        Set(ByVal value As String)
            Me._errorTitle = value
        End Set
    End Property

    Public Property ErrorReport() As String
        Get
            Return Me._errorReport
        End Get
        Set(ByVal value As String)
            Me._errorReport = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim mb As Font = SystemFonts.MessageBoxFont
        ' The base font is fixed at 9 points, and the two titles use 18 and 14 points of the same
        ' face.
        Me.Font = New Font(mb.Name, 9, mb.Style)
        Me.LabelTitle.Font = New Font(mb.Name, 18, mb.Style)
        Me.LabelSubTitle.Font = New Font(mb.Name, 14, mb.Style)
    End Sub

    Private Sub ButtonSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        ' The submit runs synchronously, so the wait cursor stays up until SendReport returns.
        Cursor.Current = Cursors.WaitCursor
        Me.SendReport()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click
        ' The body always contains its fixed labels, so the text passed here is never empty.
        Clipboard.SetText(AcquireMessageBody())
    End Sub

    Private Function AcquireMessageBody() As String
        ' Unlike SendReport, this uses the email and notes untrimmed and puts no placeholder in
        ' for blanks.
        Dim body As String = "EMAIL ADDRESS: " & TextBoxEmail.Text & vbNewLine & vbNewLine & _
        "ADDITIONAL INFORMATION: " & TextBoxAdditional.Text & vbNewLine & vbNewLine & _
        "ERROR REPORT: " & Me.ErrorReport

        Return body
    End Function

    Private Sub LinkLabelLabelSupport_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelSupport.LinkClicked
        Dim uri As String = "mailto:support@helpdesk.example"
        Try
            ' The mailto URI is handed to the shell's registered mail handler, and each of the
            ' four caught failures shows the same message.
            Process.Start(uri)
        Catch exObjDis As ObjectDisposedException
            Utilities.ShowInfoMessage(Me, "Mail application could not be opened.")
        Catch exArg As ArgumentException
            Utilities.ShowInfoMessage(Me, "Mail application could not be opened.")
        Catch exFNF As FileNotFoundException
            Utilities.ShowInfoMessage(Me, "Mail application could not be opened.")
        Catch exWin32 As Win32Exception
            Utilities.ShowInfoMessage(Me, "Mail application could not be opened.")
        End Try
    End Sub

    Private Sub SendReport()
        Try
            Dim report As BugReport = New BugReport("http://www.helpdesk.example/fogbugz/scoutSubmit.asp", "SCOUT_USER_NAME")
            report.Project = "New Bugs"
            report.Area = "Submitted Bugs"
            report.Description = Me.ErrorTitle & " " & Me.ErrorApp

            Dim additional As String = String.Empty
            ' Notes made only of whitespace count as empty and get placeholder text.
            If Me.TextBoxAdditional.Text.Trim() = String.Empty Then
                additional = "No additional information."
            Else
                additional = Me.TextBoxAdditional.Text.Trim()
            End If

            ' {1} is reused, so a report "X" with notes "Y" becomes "X", two line breaks, then
            ' "ADDITIONAL INFO FROM USER: Y".
            report.ExtraInformation = String.Format(CultureInfo.InvariantCulture, "{0}{1}{1}ADDITIONAL INFO FROM USER: {2}", Me.ErrorReport, vbNewLine, additional)
            report.ForceNewBug = True

            If Me.TextBoxEmail.Text.Trim() = String.Empty Then
                report.Email = "NoEmailAddress"
            Else
                report.Email = Me.TextBoxEmail.Text
            End If
            report.DefaultMsg = "Thank you."
            report.Submit()
            ' A BugReportSubmitException from Submit skips this, so the form stays open for a
            ' retry.
            Me.Close()
        Catch ex As BugReportSubmitException
            ' The cursor is reset before the message box so the message is not shown under a wait
            ' cursor.
            Cursor.Current = Cursors.Default
            Utilities.ShowInfoMessage(Me, "The error report could not be sent.")
        End Try
    End Sub

    Private Sub ButtonViewReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonViewReport.Click
        ' ShowDialog does not dispose the form, so Using releases it once the dialog closes.
        Using ferr As FormErrorReport = New FormErrorReport
            ferr.TextBox1.Text = Me.ErrorReport
            ferr.ShowDialog()
        End Using
    End Sub
End Class
