Option Strict On
Imports System.Drawing.Printing
Imports ZallaLor.SchoolhouseBingo3.EventArguments

''' <summary>
''' Works on deep clones of the two print documents' printer settings and reports them back only
''' through the two printer-changed events, raised on Apply or Print. The copy counts are filled in
''' only when Print is clicked.
''' </summary>
Public Class FormPrintDialog
#Region " Member variables "
    ''' <summary>
    ''' Set by a new combo selection or by opening a printer's properties window. Only Apply clears
    ''' them, so Apply sends each change once.
    ''' </summary>
    Private m_cardSheetPrinterHasChanged As Boolean
    Private m_callSheetPrinterHasChanged As Boolean
#End Region

    Public Event OnCardSheetPrinterChanged As EventHandler(Of PrinterChangeEventArgs)

    ''' <summary>
    ''' Raised only from Apply or Print, and only when the matching flag is set. The argument
    ''' carries the dialog's working settings object.
    ''' </summary>
    Public Sub DoCardSheetPrinterChanged(ByVal printerSettings As PrinterSettings)
        RaiseEvent OnCardSheetPrinterChanged(Me, New PrinterChangeEventArgs(printerSettings))
    End Sub

    Public Event OnCallSheetPrinterChanged As EventHandler(Of PrinterChangeEventArgs)

    Public Sub DoCallSheetPrinterChanged(ByVal printerSettings As PrinterSettings)
        RaiseEvent OnCallSheetPrinterChanged(Me, New PrinterChangeEventArgs(printerSettings))
    End Sub

#Region " Public properties "
    ''' <summary>
    ''' Holds the clone made in PrepareDialog, so edits do not reach the print document unless a
    ''' subscriber applies them.
    ''' </summary>
    Private _myCardSheetPrinterSettings As PrinterSettings
    ''' <summary>
    ''' The card sheet printer settings.
    ''' </summary>
    ''' <remarks>
    ''' Underlying owner is FormWorkspace.
    ''' </remarks>
    Public Property MyCardSheetPrinterSettings() As PrinterSettings
        Get
            Return _myCardSheetPrinterSettings
        End Get
        Set(ByVal value As PrinterSettings)
            _myCardSheetPrinterSettings = value
        End Set
    End Property

    Private _myCallSheetPrinterSettings As PrinterSettings
    ''' <summary>
    ''' The call sheet printer settings.
    ''' </summary>
    ''' <remarks>
    ''' Underlying owner is FormWorkspace.
    ''' </remarks>
    Public Property MyCallSheetPrinterSettings() As PrinterSettings
        Get
            Return _myCallSheetPrinterSettings
        End Get
        Set(ByVal value As PrinterSettings)
            _myCallSheetPrinterSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Set only in ButtonPrintClick. The range is 0 to 200 from the designer, and it is 0 when the
    ''' box text is blank.
    ''' </summary>
    Private _cardSheetCopies As Short
    ''' <summary>
    ''' The number of total copies of card sheets. 
    ''' </summary>
    Public Property CardSheetCopies() As Short
        Get
            Return _cardSheetCopies
        End Get
        Set(ByVal value As Short)
            _cardSheetCopies = value
        End Set
    End Property

    Private _callSheetCopies As Short
    ''' <summary>
    ''' The number of total copies of call sheet.
    ''' </summary>
    Public Property CallSheetCopies() As Short
        Get
            Return _callSheetCopies
        End Get
        Set(ByVal value As Short)
            _callSheetCopies = value
        End Set
    End Property
#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Uses the system message box font's name and style at a fixed 9 point size.
        Dim systemLableFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(systemLableFont.Name, 9, systemLableFont.Style)

    End Sub

    Private Sub FormPrintDialog_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Me.Load
        ' This replaces the constructor's font once the form loads, so the workspace font is the
        ' one shown.
        Font = DirectCast(FormWorkspace, Control).Font
    End Sub

#Region " Printer settings handlers "
    ''' <summary>
    ''' Prepare the dialog.
    ''' </summary>
    ''' <param name="cardSheetPrintDocument">The card sheet print Document object.</param>
    ''' <param name="callSheetPrintDocument">The call sheet print Document object.</param>
    ''' <remarks>Called every time the set of printing comboboxes and group boxes may change, 
    ''' such as when the user selects a new workspace.</remarks>
    Public Sub PrepareDialog(ByVal cardSheetPrintDocument As PrintDocument, _
                             ByVal callSheetPrintDocument As PrintDocument)
        '-----------------------------------------------------------------------------------------------
        ' Note:  You must pass a PrinterSettings object to the driver for printer properties to work. 
        ' Passing the PrintDocument.PrinterSettings object will not work
        '-----------------------------------------------------------------------------------------------
        'clone the printer settings object for the printer properties dialog.
        'We don't work with the original settings object from the printDocument in case user cancels.


        '------------------------------------------------------
        ' Card sheets
        '------------------------------------------------------
        MyCardSheetPrinterSettings = DirectCast(Utilities.DeepClone(cardSheetPrintDocument.PrinterSettings), PrinterSettings)
        'Sync the landscape property of the form and the PageSettings
        ' The driver only gets set when we exit, so we synchronize it here
        ' THIS IS IMPORTANT.  The print document settings are both needed so you get the correct 
        ' bounds when printing.
        MyCardSheetPrinterSettings.DefaultPageSettings.Landscape = cardSheetPrintDocument.DefaultPageSettings.Landscape
        'Set page size and source to ensure it prints on one card per sheet of bingo cards
        MyCardSheetPrinterSettings.DefaultPageSettings.PaperSize = cardSheetPrintDocument.DefaultPageSettings.PaperSize
        ' These overwrites must follow the clone so the driver window opens with the document's
        ' orientation, paper size and source.
        MyCardSheetPrinterSettings.DefaultPageSettings.PaperSource = cardSheetPrintDocument.DefaultPageSettings.PaperSource

        ' The combo must be filled after the clone. It selects by PrinterName, and the
        ' SelectedIndexChanged handler reads the settings, which must not be Nothing.
        LoadCardSheetPrinters()

        '------------------------------------------------------
        ' Call sheets
        '------------------------------------------------------
        MyCallSheetPrinterSettings = DirectCast(Utilities.DeepClone(callSheetPrintDocument.PrinterSettings), PrinterSettings)
        MyCallSheetPrinterSettings.DefaultPageSettings.Landscape = callSheetPrintDocument.DefaultPageSettings.Landscape
        'call sheet uses same size and source as originating print doc
        MyCallSheetPrinterSettings.DefaultPageSettings.PaperSize = callSheetPrintDocument.DefaultPageSettings.PaperSize
        MyCallSheetPrinterSettings.DefaultPageSettings.PaperSource = callSheetPrintDocument.DefaultPageSettings.PaperSource
        LoadCallSheetPrinters()

    End Sub

    Private Sub LoadCardSheetPrinters()
        Dim strPrinter As String = String.Empty
        ComboBoxCardSheetPrinters.BeginUpdate()
        ' Setting Text selects the matching item and raises SelectedIndexChanged. The names are
        ' already equal, so no change is flagged. If no printer matches, SelectedIndex stays -1.
        For Each strPrinter In PrinterSettings.InstalledPrinters
            ComboBoxCardSheetPrinters.Items.Add(strPrinter)
            If strPrinter = MyCardSheetPrinterSettings.PrinterName Then
                ComboBoxCardSheetPrinters.Text = strPrinter
            End If
        Next
        ComboBoxCardSheetPrinters.EndUpdate()
    End Sub

    Private Sub LoadCallSheetPrinters()
        Dim strPrinter As String = String.Empty
        ComboBoxCallSheetPrinters.BeginUpdate()
        For Each strPrinter In PrinterSettings.InstalledPrinters
            ComboBoxCallSheetPrinters.Items.Add(strPrinter)
            If strPrinter = MyCallSheetPrinterSettings.PrinterName Then
                ComboBoxCallSheetPrinters.Text = strPrinter
            End If
        Next
        ComboBoxCallSheetPrinters.EndUpdate()
    End Sub

    ''' <summary>
    ''' ButtonPrint has DialogResult OK, so the form closes after this handler. The events go out
    ''' before the copy counts are read.
    ''' </summary>
    Private Sub ButtonPrintClick(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ' Send printer changed event(s) if applicable
        If m_cardSheetPrinterHasChanged Then
            DoCardSheetPrinterChanged(MyCardSheetPrinterSettings)
        End If
        If m_callSheetPrinterHasChanged Then
            DoCallSheetPrinterChanged(MyCallSheetPrinterSettings)
        End If

        ' A blank box gives 0 instead of a failed conversion. The 200 maximum keeps the value
        ' within Short.
        If NumericUpDownCardSheets.Text.Trim() <> String.Empty Then
            CardSheetCopies = CType(NumericUpDownCardSheets.Text, Short)
        Else
            CardSheetCopies = 0
        End If

        If NumericUpDownCallSheets.Text.Trim() <> String.Empty Then
            CallSheetCopies = CType(NumericUpDownCallSheets.Text, Short)
        Else
            CallSheetCopies = 0
        End If

    End Sub

    ''' <summary>
    ''' Save defered edits
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ButtonApply.Click
        'send printer changed event if applicable
        If m_cardSheetPrinterHasChanged Then
            DoCardSheetPrinterChanged(MyCardSheetPrinterSettings)
            ' Cleared so a later Print does not send the same settings again.
            m_cardSheetPrinterHasChanged = False
        End If
        '
        If m_callSheetPrinterHasChanged Then
            DoCallSheetPrinterChanged(MyCallSheetPrinterSettings)
            m_callSheetPrinterHasChanged = False
        End If
        ButtonApply.Enabled = False
    End Sub
#End Region

#Region " Printer properties handlers "
    Private Sub ButtonCardSheetPrinterProperties_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ButtonCardSheetPrinterProperties.Click
        If ComboBoxCardSheetPrinters.SelectedIndex <> -1 Then
            ' The driver window is opened for settings.PrinterName, so it must match the combo
            ' first.
            If MyCardSheetPrinterSettings.PrinterName <> ComboBoxCardSheetPrinters.Text Then
                MyCardSheetPrinterSettings.PrinterName = ComboBoxCardSheetPrinters.Text
            End If
            ' Checked here because GetHdevmode throws for a printer that is not valid.
            If MyCardSheetPrinterSettings.IsValid Then
                OpenPrinterPropertiesDialog(MyCardSheetPrinterSettings)
                ' The change is flagged whenever the window was opened, whatever the user did
                ' inside it.
                ButtonApply.Enabled = True
                m_cardSheetPrinterHasChanged = True
            Else
                MsgBox("Invalid printer settings for card sheet printer.", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("Choose a printer for card sheets.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub ButtonCallSheetPrinterProperties_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ButtonCallSheetPrinterProperties.Click
        If ComboBoxCallSheetPrinters.SelectedIndex <> -1 Then
            If MyCallSheetPrinterSettings.PrinterName <> ComboBoxCallSheetPrinters.Text Then
                MyCallSheetPrinterSettings.PrinterName = ComboBoxCallSheetPrinters.Text
            End If
            If MyCallSheetPrinterSettings.IsValid Then
                OpenPrinterPropertiesDialog(MyCallSheetPrinterSettings)
                ButtonApply.Enabled = True
                m_callSheetPrinterHasChanged = True
            Else
                MsgBox("Invalid printer settings for call sheet printer.", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("Choose a printer for call sheets.", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' The caller must have checked settings.IsValid. The settings object is changed in place.
    ''' </summary>
    Private Sub OpenPrinterPropertiesDialog(ByVal settings As PrinterSettings)
        ' Not guaranteed that the used printer is still installed, so check the IsValid property.
        ' An exception is thrown if an invalid printer is used.
        Dim hdevmode As IntPtr = settings.GetHdevmode(settings.DefaultPageSettings)
        Dim devmodePtr As IntPtr = NativeMethods.GlobalLock(hdevmode)

        '--------------------------------------------------------------------------------------------
        ' This is where the work is done. The settings are modified directly and then written
        ' back to the settings object.
        Dim ret As Integer = NativeMethods.DocumentProperties(Me.Handle, IntPtr.Zero, _
                                                              settings.PrinterName, devmodePtr, _
                                                              devmodePtr, &HE)
        ' Unlock before handing the handle back, because SetHdevmode reads the DEVMODE from the
        ' handle itself.
        ret = NativeMethods.GlobalUnlock(hdevmode)
        settings.SetHdevmode(hdevmode)
        ' Page settings keep their own copy, so the orientation and paper chosen in the driver
        ' window also reach DefaultPageSettings.
        settings.DefaultPageSettings.SetHdevmode(hdevmode)
        ' GetHdevmode leaves the global handle owned by the caller. It must be freed only after
        ' both SetHdevmode calls have read it.
        NativeMethods.GlobalFree(hdevmode)
    End Sub

    ''' <summary>
    ''' Check to see if cardSheet printer selection changed.
    ''' </summary>
    Private Sub ComboBoxCardSheetPrinters_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ComboBoxCardSheetPrinters.SelectedIndexChanged
        ' Marks a change only when the name really differs, which skips the selection made while
        ' loading.
        If ComboBoxCardSheetPrinters.Text <> MyCardSheetPrinterSettings.PrinterName Then
            MyCardSheetPrinterSettings.PrinterName = ComboBoxCardSheetPrinters.Text
            ButtonApply.Enabled = True
            m_cardSheetPrinterHasChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Check to see if callSheet printer selection changed.
    ''' </summary>
    Private Sub ComboBoxCallSheetPrinters_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ComboBoxCallSheetPrinters.SelectedIndexChanged
        If ComboBoxCallSheetPrinters.Text <> MyCallSheetPrinterSettings.PrinterName Then
            MyCallSheetPrinterSettings.PrinterName = ComboBoxCallSheetPrinters.Text
            ButtonApply.Enabled = True
            m_callSheetPrinterHasChanged = True
        End If
    End Sub

#End Region
End Class
