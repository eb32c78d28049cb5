' Gathers shared helpers for a Windows Forms program: a blocking pause that keeps pumping UI
' messages, message boxes that absorb the exceptions raised while showing them, lenient parsing of
' decimal, single, boolean and enumeration strings, a deep clone through binary serialization, and
' a splitter that turns text with fraction tags into text and fraction labels. PauseForEvents and
' OnTimedEvent share a module-level timer and flag, which is cleared before the timer starts and
' set only by the Elapsed handler. Every message helper takes its reading-order options from
' GetMessageBoxOptions, and OpenInBrowser reports failures through ShowInfoMessage.
Option Explicit On
Option Strict On

Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Timers
Imports System.IO

Friend Module Utilities
    ''' <summary>
    ''' Recreated on each PauseForEvents call and disposed when that pause ends.
    ''' </summary>
    Private m_objTimer As System.Timers.Timer
    ''' <summary>
    ''' Written by OnTimedEvent and polled by PauseForEvents. The Elapsed event of
    ''' System.Timers.Timer is raised on a thread-pool thread, so this flag is the only link between
    ''' the two.
    ''' </summary>
    Private m_TimeElapsed As Boolean
    ''' <summary>
    ''' The tick count is reduced modulo Integer.MaxValue so the seed fits in an Integer and CInt
    ''' cannot overflow.
    ''' </summary>
    Private MyRandom As New Random(CInt(Date.Now.Ticks Mod Integer.MaxValue))
    ''' <summary>
    ''' Blocks the caller for about interval milliseconds while still processing window messages, so
    ''' the UI keeps painting and handling input. AutoReset is False, so Elapsed fires once. The
    ''' flag must be cleared before Enabled is set, or a leftover True would end the loop at once.
    ''' </summary>
    Friend Sub PauseForEvents(ByVal interval As Integer)
        m_objTimer = New System.Timers.Timer()
        m_objTimer.AutoReset = False
        AddHandler m_objTimer.Elapsed, AddressOf OnTimedEvent
        m_objTimer.Interval = interval
        m_TimeElapsed = False
        m_objTimer.Enabled = True
        ' Spins rather than sleeps. Each DoEvents pass lets queued UI events run, so handlers may
        ' execute in the middle of the caller's work.
        Do While m_TimeElapsed = False
            Windows.Forms.Application.DoEvents()
        Loop
        m_objTimer.Enabled = False
        m_objTimer.Close()
        m_objTimer.Dispose()
    End Sub
    Private Sub OnTimedEvent(ByVal source As Object, ByVal e As ElapsedEventArgs)
        ' When the Elapsed event is fired set m_TimeElapsed to True
        m_TimeElapsed = True
    End Sub
    ''' <summary>
    ''' The dialog is owned by FormWorkspace. InvalidEnumArgumentException is caught before
    ''' ArgumentException because it derives from it, and ObjectDisposedException is caught before
    ''' InvalidOperationException for the same reason, so neither general handler hides them.
    ''' </summary>
    Public Sub ShowErrorMessage(ByVal message As String)
        Try
            Windows.Forms.MessageBox.Show(FormWorkspace, message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, GetMessageBoxOptions())
        Catch ex As System.ComponentModel.InvalidEnumArgumentException
            Exceptions.Handle(ex)
        Catch ex As ArgumentException
            Exceptions.Handle(ex)
        Catch ex As ObjectDisposedException
            'do nothing (happens when user quits program while warning is showing)
        Catch ex As InvalidOperationException
            'happens when a debugger is intercepting information and the user ends the program (maybe when in the warning dialog)
            Exceptions.Handle(ex)
        End Try
    End Sub
    Public Sub ShowWarningMessage(ByVal message As String)
        Try
            Windows.Forms.MessageBox.Show(FormWorkspace, message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, GetMessageBoxOptions())
        Catch ex As System.ComponentModel.InvalidEnumArgumentException
            Exceptions.Handle(ex)
        Catch ex As ArgumentException
            Exceptions.Handle(ex)
        Catch ex As ObjectDisposedException
            'do nothing (happens when user quits program while warning is showing)
        Catch ex As InvalidOperationException
            'happens when a debugger is intercepting information and the user ends the program (maybe when in the warning dialog)
            Exceptions.Handle(ex)
        End Try
    End Sub
    Public Sub ShowInfoMessage(ByVal owner As Windows.Forms.IWin32Window, ByVal message As String)
        Try
            Windows.Forms.MessageBox.Show(owner, message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, GetMessageBoxOptions())
        Catch ex As System.ComponentModel.InvalidEnumArgumentException
            Exceptions.Handle(ex)
        Catch ex As ArgumentException
            Exceptions.Handle(ex)
        Catch ex As ObjectDisposedException
            'do nothing (happens when user quits program while warning is showing)
        Catch ex As InvalidOperationException
            'happens when a debugger is intercepting information and the user ends the program (maybe when in the warning dialog)
            Exceptions.Handle(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Has no owner window, so the box is not tied to any form.
    ''' </summary>
    Public Sub ShowInfoMessage(ByVal message As String)
        Try
            Windows.Forms.MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, GetMessageBoxOptions())
        Catch ex As System.ComponentModel.InvalidEnumArgumentException
            Exceptions.Handle(ex)
        Catch ex As ArgumentException
            Exceptions.Handle(ex)
        Catch ex As ObjectDisposedException
            'do nothing (happens when user quits program while warning is showing)
        Catch ex As InvalidOperationException
            'happens when a debugger is intercepting information and the user ends the program (maybe when in the warning dialog)
            Exceptions.Handle(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the button the user pressed. If one of the caught exceptions occurs, the result is
    ''' never assigned and the caller gets DialogResult.None (0).
    ''' </summary>
    Public Function ShowQuestionMessageYesNoCancel(ByVal owner As Windows.Forms.IWin32Window, ByVal message As String) As DialogResult
        Try
            ShowQuestionMessageYesNoCancel = Windows.Forms.MessageBox.Show(owner, message, Application.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, GetMessageBoxOptions())
        Catch ex As System.ComponentModel.InvalidEnumArgumentException
            Exceptions.Handle(ex)
        Catch ex As ArgumentException
            Exceptions.Handle(ex)
        Catch ex As ObjectDisposedException
            'do nothing (happens when user quits program while warning is showing)
        Catch ex As InvalidOperationException
            'happens when a debugger is intercepting information and the user ends the program (maybe when in the warning dialog)
            Exceptions.Handle(ex)
        End Try
    End Function

    ''' <summary>
    ''' Starts with no options (0) and adds RtlReading and RightAlign only when the tested
    ''' RightToLeft value is Yes.
    ''' </summary>
    Public Function GetMessageBoxOptions() As MessageBoxOptions
        GetMessageBoxOptions = CType(0, MessageBoxOptions)
        Select Case Windows.Forms.RightToLeft.Inherit
            Case Windows.Forms.RightToLeft.Yes
                GetMessageBoxOptions = MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign
        End Select
    End Function
    ''' <summary>
    ''' Only a decimal point is allowed, with no sign, thousands separator or surrounding spaces.
    ''' For example, "1.5" parses on the first try, and "1,5" fails and then becomes "1.5" on retry.
    ''' "-2" or "abc" fails both tries and yields 1, not 0.
    ''' </summary>
    Public Function DecimalStringToInvariantDecimal(ByVal value As String) As Decimal
        Dim decimalResult As Decimal
        If Decimal.TryParse(value, Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, decimalResult) = False Then
            'after first attempt, try to change, and if different (if can change) try again
            Dim newValue As String = EnsureInvariantDecimalString(value)
            If Decimal.TryParse(newValue, Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, decimalResult) = False Then
                decimalResult = 1
            End If
        End If
        Return decimalResult
    End Function
    ''' <summary>
    ''' Swaps the comma for a dot only when the first and last comma are at the same index, meaning
    ''' there is exactly one. "1,5" becomes "1.5", but "1,000,5" is returned unchanged.
    ''' </summary>
    Public Function EnsureInvariantDecimalString(ByVal value As String) As String
        If value.Contains(",") = True AndAlso value.LastIndexOf(",", StringComparison.OrdinalIgnoreCase) <= value.IndexOf(",", StringComparison.OrdinalIgnoreCase) Then
            value = value.Replace(",", ".")
        End If
        Return value
    End Function
    ''' <summary>
    ''' Copies the object graph by serializing it to memory and reading it back, so every type in
    ''' the graph must be serializable. The other exceptions are swallowed. Deserializing an empty
    ''' or partial stream then fails too, and the result stays Nothing.
    ''' </summary>
    Public Function DeepClone(ByVal value As Object) As Object
        DeepClone = Nothing
        Using stream As New MemoryStream()
            Dim formatter As New BinaryFormatter()
            Try
                formatter.Serialize(stream, value)
            Catch ex As ArgumentNullException
            Catch ex As ArgumentException
            Catch ex As Runtime.Serialization.SerializationException
                ' Mono's PrinterSettings cannot be serialized; its own Clone copies it.
                If TypeOf value Is ICloneable Then Return DirectCast(value, ICloneable).Clone()
            Catch ex As Security.SecurityException
            Catch ex As Runtime.InteropServices.ExternalException
            Catch ex As OutOfMemoryException
            End Try
            ' Rewinds to the start so Deserialize reads the bytes just written.
            stream.Position = 0
            Try
                DeepClone = formatter.Deserialize(stream)
            Catch ex As ArgumentNullException
            Catch ex As ArgumentException
            Catch ex As Runtime.Serialization.SerializationException
            Catch ex As Security.SecurityException
            Catch ex As Runtime.InteropServices.ExternalException
            Catch ex As OutOfMemoryException
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Hands the original URI text to the shell, which opens it with the associated handler.
    ''' Failures become an information box owned by owner instead of propagating.
    ''' </summary>
    Public Sub OpenInBrowser(ByVal owner As IWin32Window, ByVal uriString As Uri)
        Try
            Process.Start(uriString.OriginalString)
        Catch ex As System.ComponentModel.Win32Exception
            ShowInfoMessage(owner, "Internet browser could not be opened. Reason: " & ex.Message)
        Catch ex As ObjectDisposedException
            ShowInfoMessage(owner, "Internet browser could not be opened. Reason: " & ex.Message)
        Catch ex As IO.FileNotFoundException
            ShowInfoMessage(owner, "Internet browser could not be opened. Reason: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a scale factor string into a percentage. "1.5" becomes 1.5 and then 150. CInt rounds
    ''' halves to even, so a product of 12.5 gives 12.
    ''' </summary>
    Public Function GetZoomIntegerFromSingleString(ByVal value As String) As Integer

        Dim previousValue As Single = GetLocalSingle(value)
        GetZoomIntegerFromSingleString = CInt(previousValue * 100)
    End Function
    ''' <summary>
    ''' Rewrites a comma, or failing that a dot, into the current culture's decimal separator before
    ''' parsing. A mark at index 0 is not replaced. In a culture that uses ",", "0.75" becomes
    ''' "0,75" and parses as 0.75. Text that still will not parse makes Single.Parse throw.
    ''' </summary>
    Public Function GetLocalSingle(ByVal value As String) As Single
        Dim decimalChar As Char = CChar(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        If value.IndexOf(",", StringComparison.OrdinalIgnoreCase) > 0 Then
            value = value.Replace(",", CStr(decimalChar))
        ElseIf value.IndexOf(".", StringComparison.OrdinalIgnoreCase) > 0 Then
            value = value.Replace(".", CStr(decimalChar))
        End If
        Return Single.Parse(value, System.Globalization.CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' Only "1" gives True. "0", empty or any other text gives False.
    ''' </summary>
    Public Function GetBooleanFromIntegerString(ByVal value As String) As Boolean
        Select Case value
            Case "0"
                Return False
            Case "1"
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Only "0" selects Clues. Every other string, including empty, falls back to Answers.
    ''' </summary>
    Public Function GetVisibleElementsFromIntegerString(ByVal value As String) As Enumerations.VisibleElementEnumeration
        Select Case value
            Case "0"
                Return Enumerations.VisibleElementEnumeration.Clues
            Case "1"
                Return Enumerations.VisibleElementEnumeration.Answers
            Case Else
                Return Enumerations.VisibleElementEnumeration.Answers
        End Select
    End Function

    ''' <summary>
    ''' Splits text such as "a&lt;f&gt;1/2&lt;/f&gt;b" into a text label "a", a fraction label 1
    ''' over 2, and a text label "b", in reading order. Text labels use the given font. Fraction
    ''' parts use a font half the size, so size 9 gives CInt(4.5), which is 4.
    ''' </summary>
    Public Function GetLabelsFromText(ByVal text As String, ByVal font As Font, ByVal foreColor As Color) As XLabelCollection
        'this looks for fractions and separates the label into parts
        Dim FindEndTag As Integer

        Dim labels As New XLabelCollection
        Dim fracOpenTag As String = "<f>"
        Dim fracCloseTag As String = "</f>"

        Dim newFontSize As Integer = CInt(font.Size / 2)
        Dim superscriptSubscriptFont As New Font(font.Name, newFontSize, font.Style)
        Dim textBeforeTag As String = String.Empty

        'used only to store raw text for displaying
        Dim rawText As String = String.Empty
        Dim rtb As New RichTextBox
        ' Never assigned, so searches use the default options (0).
        Dim findOptions As RichTextBoxFinds
        rtb.Text = text

        Dim FindStartTag As Integer = 0
        Dim FindIndexStarter As Integer = 0
        ' The loop bound only caps the number of passes. Each pass handles one open tag, and the
        ' pass that finds no further tag emits the trailing text and exits.
        For counter = 0 To rtb.TextLength - 1
            If FindStartTag <> -1 Then
                Dim textLabel As XLabel
                FindStartTag = rtb.Find(fracOpenTag, FindStartTag, findOptions)
                If FindStartTag <> -1 Then
                    ' Text between the previous close tag and this open tag becomes a plain label.
                    ' In the example, "a" spans index 0 up to the tag at 1.
                    If FindStartTag > FindIndexStarter Then
                        Dim tagStart As Integer = FindStartTag
                        rtb.SelectionStart = CInt(FindIndexStarter)
                        rtb.SelectionLength = tagStart - CInt(FindIndexStarter)
                        rawText = rtb.SelectedText
                        textLabel = New TextLabel
                        CType(textLabel, TextLabel).Text = rawText
                        CType(textLabel, TextLabel).Font = font
                        CType(textLabel, TextLabel).Color = foreColor
                        CType(textLabel, TextLabel).Alignment = StringAlignment.Near
                        CType(textLabel, TextLabel).CalculateDimensions()
                        labels.Add(textLabel)

                    End If
                    ' Skips the three characters of "<f>", so the fraction content starts at index
                    ' 4 in the example.
                    FindStartTag = FindStartTag + 3
                    FindEndTag = rtb.Find(fracCloseTag, FindStartTag, findOptions)
                    If FindEndTag <> -1 Then
                        ' Moves past the four characters of "</f>". In the example the close tag
                        ' sits at 7, so trailing text starts at 11.
                        FindIndexStarter = FindEndTag + 4
                        rtb.SelectionStart = CInt(FindStartTag)
                        rtb.SelectionLength = FindEndTag - CInt(FindStartTag)
                        rawText = rtb.SelectedText
                        ' The content is expected to contain a slash. Text after a second slash is
                        ' dropped, because only the first two pieces are used.
                        Dim splitText() As String = Split(rawText, "/")
                        textLabel = New FractionLabel
                        CType(textLabel, FractionLabel).Numerator.Text = splitText(0).Trim
                        CType(textLabel, FractionLabel).Denominator.Text = splitText(1).Trim
                        CType(textLabel, FractionLabel).Update(superscriptSubscriptFont, foreColor)
                        CType(textLabel, FractionLabel).CalculateDimensions()
                        labels.Add(textLabel)
                    End If
                    ' Advances the search start so a missing close tag cannot make the next Find
                    ' return the same open tag.
                    FindStartTag = FindStartTag + 1
                Else
                    ' Runs only once no open tag remains. It emits whatever follows the last close
                    ' tag, or the whole text when there were no tags.
                    If FindIndexStarter < rtb.TextLength Then
                        Dim endTextLabel As TextLabel
                        Dim textAfterTag As Integer = rtb.TextLength
                        rtb.SelectionStart = CInt(FindIndexStarter)
                        rtb.SelectionLength = CInt(textAfterTag - FindIndexStarter)
                        rawText = rtb.SelectedText
                        endTextLabel = New TextLabel
                        CType(endTextLabel, TextLabel).Text = rawText
                        CType(endTextLabel, TextLabel).Font = font
                        CType(endTextLabel, TextLabel).Color = foreColor
                        CType(endTextLabel, TextLabel).Alignment = StringAlignment.Near
                        CType(endTextLabel, TextLabel).CalculateDimensions()
                        labels.Add(endTextLabel)
                    End If
                    Exit For
                End If
            End If
        Next
        rtb.Dispose()
        Return labels
    End Function

    ''' <summary>
    ''' Gives the same result as Not value.
    ''' </summary>
    Public Function OppositeBoolean(ByVal value As Boolean) As Boolean
        If value = True Then
            Return False
        Else
            Return True
        End If
    End Function
End Module
