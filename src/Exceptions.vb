''' <summary>
''' Turns an exception into a text report and shows it in a modal FormExceptions dialog. Handle
''' builds a title from the application version plus an edition label, collects environment details
''' and asks StripStackTrace for a trace with paths removed. GetInnerException adds up to ten inner
''' exceptions, each with its own stripped trace. A Nothing exception is ignored and no dialog
''' appears.
''' </summary>
Module Exceptions

    Public Sub Handle(ByVal ex As Exception)
        If ex IsNot Nothing Then
            'Construct Error Title
            Dim tempErrorTitle As String = String.Format(Globalization.CultureInfo.CurrentCulture, "v.{0}.{1}.{2}.{3}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)

            ' Select Case True takes the first flag that is True in this order, so at most one
            ' edition label is added. If none is set, the title is just the version prefixed with
            ' v.
            Select Case True
                Case MyGlobalVariables.Evaluation
                    tempErrorTitle = tempErrorTitle & " (Evaluation)"

                Case MyGlobalVariables.Starter
                    tempErrorTitle = tempErrorTitle & " (Starter)"

                Case MyGlobalVariables.Basic
                    tempErrorTitle = tempErrorTitle & " (Basic)"

                Case MyGlobalVariables.Professional
                    tempErrorTitle = tempErrorTitle & " (Professional)"

            End Select

            Dim tempErrorApp As String = My.Application.Info.ProductName
            Dim tempErrorDate As String = Date.Today.ToLongDateString
            Dim tempOs As String = String.Empty
            Dim tempOsVersion As String = String.Empty
            ' Reading OS details can throw AccessViolationException; if it does, the name of that
            ' exception is shown in their place.
            Try
                tempOs = My.Computer.Info.OSFullName
                tempOsVersion = My.Computer.Info.OSVersion
            Catch exAccess As AccessViolationException
                tempOs = "AccessViolationException"
                tempOsVersion = "AccessViolationException"
            End Try

            Dim tempCultureRegion As String = System.Globalization.CultureInfo.CurrentCulture.EnglishName
            Dim tempDecimalSeparator As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim strippedStackTrace As String = StripStackTrace(ex)

            ' Invariant culture keeps this dialog title independent of the user's locale, while
            ' the date and region fields above follow it.
            Dim tempErrorMessage As String = String.Format(Globalization.CultureInfo.InvariantCulture, "{0}: {1}", ex.GetType(), ex.Message)

            Dim tempErrorReport As String = "EXCEPTION: " & ex.GetType.ToString & ": " & vbCrLf & "DESCRIPTION: " & ex.Message & vbCrLf & "APPLICATION:  " & tempErrorApp & " " & tempErrorTitle & vbCrLf & "DATE:  " & tempErrorDate & vbCrLf & "OPERATING SYSTEM:  " & tempOs & vbCrLf & "VERSION:  " & tempOsVersion & vbCrLf & "REGION:  " & tempCultureRegion & vbCrLf & "DECIMAL SEPARATOR:  " & tempDecimalSeparator & vbCrLf & "SOURCE:  " & ex.Source() & vbCrLf & "STACK: " & strippedStackTrace & vbCrLf & vbCrLf

            'Construct inner exception errors if present
            Dim tempInnerException As String = String.Empty
            If ex.InnerException IsNot Nothing Then
                tempInnerException = GetInnerException(ex)
            End If
            ' GetInnerException can still return empty text when the inner trace cannot be read.
            If tempInnerException <> String.Empty Then
                tempErrorReport &= tempInnerException
            End If

            ' Using disposes the form after the modal dialog closes.
            Using exceptionForm As New FormExceptions
                exceptionForm.ErrorApp = "Schoolhouse Bingo " & tempErrorTitle
                exceptionForm.ErrorTitle = tempErrorMessage
                exceptionForm.ErrorReport = tempErrorReport
                exceptionForm.ShowDialog()
            End Using
        End If
    End Sub

    Private Function GetInnerException(ByVal ex As Exception) As String

        Dim iCount As Integer
        Dim exInner As Exception
        Dim tempInnerException As String

        Dim tempStackTrace As String = String.Empty
        Try
            ' If reading the first inner exception's StackTrace throws AccessViolationException,
            ' the whole inner section is empty.
            If ex.InnerException IsNot Nothing Then
                tempStackTrace = ex.InnerException.StackTrace
            Else
                Return String.Empty
            End If
        Catch exAccess As AccessViolationException
            Return String.Empty
        End Try

        exInner = ex.InnerException
        tempInnerException = String.Empty
        Do Until exInner Is Nothing
            iCount += 1
            tempInnerException &= String.Format(Globalization.CultureInfo.InvariantCulture, "INNER EXCEPTION {0}: {1}{2}", CStr(iCount), exInner.GetType(), vbCrLf)
            tempInnerException &= String.Format(Globalization.CultureInfo.InvariantCulture, "INNER EXCEPTION MESSAGE: {0}{1}", exInner.Message, vbCrLf)
            tempInnerException &= String.Format(Globalization.CultureInfo.InvariantCulture, "INNER EXCEPTION SOURCE: {0}{1}", exInner.Source(), vbCrLf)
            tempInnerException &= String.Format(Globalization.CultureInfo.InvariantCulture, "INNER EXCEPTION STACK: {0}{1}{1}", StripStackTrace(exInner), vbCrLf)
            exInner = exInner.InnerException
            ' The walk stops after ten levels even if the chain is longer, so entries are numbered
            ' 1 to 10 at most.
            If iCount = 10 Then
                Exit Do
            End If
        Loop

        Return tempInnerException
    End Function

    ''' <summary>
    ''' Returns the stack trace of one exception with internal file paths removed, or
    ''' "AccessViolationException" when reading the trace throws it.
    ''' </summary>
    Private Function StripStackTrace(ByVal exLevel As Exception) As String
        Dim tempStackTrace As String = String.Empty
        Try
            tempStackTrace = exLevel.StackTrace
        Catch exAccess As AccessViolationException
            Return "AccessViolationException"
        End Try

        Dim sb As New Text.StringBuilder
        Dim slashIndex, colonIndex, loopCheck As Integer
        ' VB's <> treats Nothing as equal to an empty string, so a missing trace gives an empty
        ' result.
        If tempStackTrace <> String.Empty Then
            'Remove all internal file paths from StackTrace
            Try
                Do
                    slashIndex = tempStackTrace.IndexOf("\", StringComparison.OrdinalIgnoreCase)
                    If slashIndex <> -1 Then
                        sb.Append(tempStackTrace.Substring(0, slashIndex - 2))
                        tempStackTrace = tempStackTrace.Substring(slashIndex, tempStackTrace.Length - slashIndex)
                    End If
                    colonIndex = tempStackTrace.IndexOf(":", StringComparison.OrdinalIgnoreCase)
                    If colonIndex <> -1 AndAlso slashIndex <> -1 Then
                        tempStackTrace = tempStackTrace.Substring(colonIndex, tempStackTrace.Length - colonIndex)
                    End If
                    If tempStackTrace.IndexOfAny("\") = -1 Then
                        sb.Append(tempStackTrace)
                    End If
                    loopCheck += 1
                    ' Caps the loop at 100 passes, so a trace with many paths stops there.
                    If loopCheck = 100 Then Exit Do
                Loop While tempStackTrace.IndexOfAny("\") > 0
            Catch exNull As ArgumentNullException
                sb.Length = 0 'If something goes wrong just show the entire StackTrace
                sb.Append(exLevel.StackTrace)
            Catch exOutOfRange As ArgumentOutOfRangeException
                sb.Length = 0 'If something goes wrong just show the entire StackTrace
                ' A backslash less than two characters from the start makes Substring throw
                ' ArgumentOutOfRangeException, which ends up here with the unstripped trace.
                sb.Append(exLevel.StackTrace)
            End Try
        End If
        Return sb.ToString
    End Function

End Module
