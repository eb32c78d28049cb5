Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs test code on one long-lived UI thread, as the program runs its windows, and answers the
''' modal dialogs the program opens (a dialog's answer is queued before the code that opens it).
''' </summary>
Friend Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Answers As New List(Of Func(Of Form, Boolean))
    Private WithEvents AnswerTimer As Windows.Forms.Timer
    Private ReadOnly UiThread As Thread = StartThread()

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                AnswerTimer = New Windows.Forms.Timer With {.Interval = 100}
                                AnswerTimer.Start()
                                For Each action As Action In Work.GetConsumingEnumerable()
                                    action()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs the action on the UI thread and waits for it; an exception it throws is thrown here.
    ''' </summary>
    Public Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI thread did not finish.")
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Queues an answer for a modal dialog: the handler gets each open dialog (a message box
    ''' too) and returns True once it has answered one; then it is used up.
    ''' </summary>
    Public Sub Answer(ByVal handler As Func(Of Form, Boolean))
        SyncLock Answers
            Answers.Add(handler)
        End SyncLock
    End Sub

    ''' <summary>
    ''' True when every queued answer has been used; clears the rest.
    ''' </summary>
    Public Function AllAnswered() As Boolean
        SyncLock Answers
            AllAnswered = Answers.Count = 0
            Answers.Clear()
        End SyncLock
    End Function

    ''' <summary>
    ''' Answers the next dialog of type T by the handler, then closes it with the result.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal handler As Action(Of T), ByVal result As DialogResult)
        Answer(Function(f)
                   Dim dialog As T = TryCast(f, T)
                   If dialog Is Nothing Then Return False
                   handler(dialog)
                   dialog.DialogResult = result
                   Return True
               End Function)
    End Sub

    ''' <summary>
    ''' Answers the next message box with the button whose text is given (e.g. "&amp;No", "OK").
    ''' </summary>
    Public Sub AnswerMessage(ByVal buttonText As String, Optional ByVal seen As List(Of String) = Nothing)
        Answer(Function(f)
                   If f.GetType().Name <> "MessageBoxForm" Then Return False
                   If seen IsNot Nothing Then seen.Add(MessageText(f))
                   Dim buttons = CType(PrivateField(f, "buttons"), Button())
                   For Each b As Button In buttons
                       If b IsNot Nothing AndAlso b.Text.Replace("&", "") = buttonText Then b.PerformClick() : Return True
                   Next
                   f.Close()
                   Return True
               End Function)
    End Sub

    ''' <summary>
    ''' Answers the next open or save file dialog with the path (Mono's file dialog form has an
    ''' editable file name box and an Open or Save button).
    ''' </summary>
    Public Sub AnswerFile(ByVal path As String)
        Answer(Function(f)
                   If f.GetType().Name <> "DialogForm" Then Return False
                   AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.Visible).Text = path
                   AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Contains("Save") OrElse b.Text.Contains("Open")).PerformClick()
                   Return True
               End Function)
    End Sub

    Private Function MessageText(ByVal f As Form) As String
        Return CStr(PrivateField(f, "msgbox_text"))
    End Function

    ''' <summary>
    ''' Mono's message box keeps its text and buttons in private fields.
    ''' </summary>
    Private Function PrivateField(ByVal f As Form, ByVal name As String) As Object
        Return f.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Sub AnswerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AnswerTimer.Tick
        SyncLock Answers
            For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                If Not f.Visible OrElse Not f.Modal Then Continue For
                If Environment.GetEnvironmentVariable("UI_DEBUG") <> "" Then Console.WriteLine("dialog: " & f.GetType().Name & " " & f.Text & " " & If(f.GetType().Name = "MessageBoxForm", MessageText(f), ""))
                For Each handler In Answers
                    If handler(f) Then Answers.Remove(handler) : Return
                Next
            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' Clicks the control (at its middle unless a point is given) with the left or, when right, the
    ''' right mouse button, by the window messages a user's click sends it: so the control takes the
    ''' focus if it would, and a right click opens its menu.
    ''' </summary>
    Public Sub Click(ByVal target As Control, Optional ByVal right As Boolean = False, Optional ByVal at As Point = Nothing)
        If at.IsEmpty Then at = New Point(target.Width \ 2, target.Height \ 2)
        Dim down As Integer = If(right, &H204, &H201) ' WM_RBUTTONDOWN or WM_LBUTTONDOWN; the button's up message is the next
        Send(target, down, If(right, 2, 1), at.Y << 16 Or at.X)
        Send(target, down + 1, 0, at.Y << 16 Or at.X)
        Pump()
    End Sub

    ''' <summary>
    ''' Turns the mouse wheel over the control by the notches given (less than 0: down).
    ''' </summary>
    Public Sub Wheel(ByVal target As Control, ByVal notches As Integer)
        For i As Integer = 1 To Math.Abs(notches)
            Send(target, &H20A, Math.Sign(notches) * 120 << 16) ' WM_MOUSEWHEEL
        Next
    End Sub

    ''' <summary>
    ''' Types the text on the keyboard (vbTab and vbCr are the Tab and Enter keys): each key goes to
    ''' the control that has the focus, and is lost when none has.
    ''' </summary>
    Public Sub Type(ByVal text As String)
        For Each c As Char In text
            Dim target As Control = Application.OpenForms.Cast(Of Form)().SelectMany(AddressOf AllControls).FirstOrDefault(Function(x) x.Focused)
            If target Is Nothing Then Continue For
            If Not Send(target, &H100, AscW(Char.ToUpper(c))) Then Send(target, &H102, AscW(c)) ' WM_KEYDOWN, WM_CHAR
        Next
    End Sub

    ''' <summary>
    ''' Presses Ctrl+0 in the grid, which clears its current cell. The grid's key handling is called
    ''' with the keys, since messages cannot hold down Ctrl under Mono.
    ''' </summary>
    Public Sub PressControlZero(ByVal grid As DataGridView)
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(grid, {New KeyEventArgs(Keys.Control Or Keys.D0)})
    End Sub

    ''' <summary>
    ''' Passes the message as the message loop does: first to PreProcessControlMessage, then, unless
    ''' that used it (True), to the control's window procedure.
    ''' </summary>
    Private Function Send(ByVal target As Control, ByVal msg As Integer, ByVal wParam As Integer, Optional ByVal lParam As Integer = 0) As Boolean
        Dim m As Message = Message.Create(target.Handle, msg, New IntPtr(wParam), New IntPtr(lParam))
        If target.PreProcessControlMessage(m) = PreProcessControlState.MessageProcessed Then Return True
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {m})
        Return False
    End Function

    ''' <summary>
    ''' Lets the window handle pending messages (layout, paint, timers).
    ''' </summary>
    Public Sub Pump(Optional ByVal times As Integer = 5)
        For i As Integer = 1 To times
            Application.DoEvents()
        Next
    End Sub

End Module
