' Stand-in for FogBugz.BugReport (the bug tracker's client library, which no registry serves):
' Submit posts the report's fields as a form (application/x-www-form-urlencoded) to the submit
' page given to the constructor, and reads the page's answer, <Success>...</Success> or
' <Error>...</Error>.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Text

Namespace FogBugz

    ''' <summary>
    ''' One error report for the bug tracker's submit page.
    ''' </summary>
    Public Class BugReport
        Private ReadOnly _url As String
        Private ReadOnly _userName As String

        Public Property Project As String = String.Empty
        Public Property Area As String = String.Empty
        Public Property Description As String = String.Empty
        Public Property ExtraInformation As String = String.Empty
        Public Property Email As String = String.Empty
        Public Property ForceNewBug As Boolean
        Public Property DefaultMsg As String = String.Empty

        ''' <summary>
        ''' url: the submit page; userName: the tracker user the report is filed as.
        ''' </summary>
        Public Sub New(ByVal url As String, ByVal userName As String)
            _url = url
            _userName = userName
        End Sub

        ''' <summary>
        ''' Posts the report and returns the page's message. Throws BugReportSubmitException when
        ''' the page can't be reached, answers with an HTTP error, or answers with an Error.
        ''' </summary>
        Public Function Submit() As String
            Dim fields As New NameValueCollection()
            fields.Add("ScoutUserName", _userName)
            fields.Add("ScoutProject", Project)
            fields.Add("ScoutArea", Area)
            fields.Add("Description", Description)
            fields.Add("Extra", ExtraInformation)
            fields.Add("Email", Email)
            fields.Add("ForceNewBug", If(ForceNewBug, "1", "0"))
            fields.Add("ScoutDefaultMessage", DefaultMsg)
            fields.Add("FriendlyResponse", "0")

            Dim answer As String
            Try
                Using client As New WebClient()
                    client.Encoding = Encoding.UTF8
                    answer = Encoding.UTF8.GetString(client.UploadValues(_url, "POST", fields))
                End Using
            Catch ex As WebException
                Throw New BugReportSubmitException("The report could not be sent: " & ex.Message, ex)
            End Try

            If answer.Contains("<Success>") Then
                Return TagText(answer, "Success")
            End If
            Throw New BugReportSubmitException("The report was refused: " & If(answer.Contains("<Error>"), TagText(answer, "Error"), answer))
        End Function

        Private Shared Function TagText(ByVal xml As String, ByVal tag As String) As String
            Dim start As Integer = xml.IndexOf("<" & tag & ">") + tag.Length + 2
            Dim finish As Integer = xml.IndexOf("</" & tag & ">", start)
            If finish < 0 Then finish = xml.Length
            Return WebUtility.HtmlDecode(xml.Substring(start, finish - start))
        End Function
    End Class

    ''' <summary>
    ''' Thrown by BugReport.Submit when the report did not reach the tracker.
    ''' </summary>
    Public Class BugReportSubmitException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Namespace
