' Sets up the Windows Forms application: a single instance whose main form is FormWorkspace,
' closing when that form closes. The first launch joins its command-line arguments and stores the
' text in MyGlobalVariables.OpenWithFilePath. Later launches pass their joined text straight to
' the running workspace, but only if it names an existing file. Unhandled exceptions are reported
' and the application keeps running.
Option Strict On
Option Explicit On

Namespace My
    
    Partial Friend Class MyApplication
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = true
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = false
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.FormWorkspace
        End Sub
        
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            MyGlobalVariables.Evaluation = True

            Dim Arguments As String
            Dim Parameter As String
            
            Arguments = String.Empty
            ' Arguments are joined with single spaces, so a path split across arguments comes back
            ' whole: "My" and "Game.sav" give " My Game.sav", and Trim then drops the leading
            ' space.
            For Each Parameter In e.CommandLine
                Arguments = Arguments & Space(1) & Parameter
            Next

            Arguments = Arguments.Trim

            If Arguments <> String.Empty Then
                ' The path is only stored here, with no check that the file exists, unlike the
                ' next-instance handler.
                MyGlobalVariables.OpenWithFilePath = Arguments.Trim
            End If
            
        End Sub
        
        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            Dim Arguments As String = String.Empty

            For Each Parameter As String In e.CommandLine
                Arguments = Arguments & Space(1) & Parameter
            Next

            Arguments = Arguments.Trim

            If Arguments <> String.Empty Then
                ' A path that names no existing file is ignored without any message.
                If System.IO.File.Exists(Arguments.Trim) Then
                    FormWorkspace.OpenGame(Arguments.Trim)

                End If
            End If
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' The workspace cursor is reset before the report, so it does not keep whatever cursor
            ' the failing code set.
            FormWorkspace.Cursor = System.Windows.Forms.Cursors.Default
            Exceptions.Handle(e.Exception)

            'Graceful recover from crash, do not force to crash
            e.ExitApplication = False
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        End Sub


    End Class
End Namespace
