''' <summary>
''' Wraps Windows Forms clipboard calls so that an ExternalException from a busy or unavailable
''' clipboard becomes a False result or a silent no-op. The three format probes feed
''' ContainsAnyText, and SetText writes Unicode text.
''' </summary>
Module ClipboardWrapper
    Public Function ContainsAnyText() As Boolean
        ' OrElse stops at the first format found, and each probe already turns a clipboard failure
        ' into False.
        If ContainsText() OrElse ContainsUnicode() OrElse ContainsRtf() Then
            Return True
        End If
        Return False
    End Function

    Public Function ContainsText() As Boolean
        Try
            Return System.Windows.Forms.Clipboard.ContainsText(System.Windows.Forms.TextDataFormat.Text)
        Catch eexception As System.Runtime.InteropServices.ExternalException
            Return False
        End Try
    End Function

    Public Function ContainsUnicode() As Boolean
        Try
            Return System.Windows.Forms.Clipboard.ContainsText(System.Windows.Forms.TextDataFormat.UnicodeText)
        Catch eexception As System.Runtime.InteropServices.ExternalException
            Return False
        End Try
    End Function

    Public Function ContainsRtf() As Boolean
        Try
            Return System.Windows.Forms.Clipboard.ContainsText(System.Windows.Forms.TextDataFormat.Rtf)
        Catch eexception As System.Runtime.InteropServices.ExternalException
            Return False
        End Try
    End Function

    Public Sub SetText(ByVal text As String)
        ' In VB, Nothing compares equal to String.Empty here, so a null argument also returns
        ' early.
        If text = String.Empty Then
            Return
        End If
        Try
            System.Windows.Forms.Clipboard.SetText(text, System.Windows.Forms.TextDataFormat.UnicodeText)
        Catch firstEx As System.Runtime.InteropServices.ExternalException
            ' There is one retry; if it also fails, the exception is swallowed and the caller gets
            ' no signal.
            Try
                System.Windows.Forms.Clipboard.SetText(text, System.Windows.Forms.TextDataFormat.UnicodeText)
            Catch ex As System.Runtime.InteropServices.ExternalException
            End Try
        End Try
    End Sub
End Module
