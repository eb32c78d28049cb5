Imports System.Drawing.Drawing2D

''' <summary>
''' Picture editor for a picture cell of the data view: OriginalImage goes in, ModifiedImage comes
''' out after OK (Nothing when the picture was cleared). Pictures can be loaded from a file,
''' pasted, cleared and resized.
''' </summary>
Public Class FormPictureEditor

    Private m_originalImage As Image

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim f As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(f.Name, 9, f.Style)
        SetImage(Nothing)
    End Sub

    ''' <summary>
    ''' The picture the editor starts with. Edits make new images; this one is never changed.
    ''' </summary>
    Public Property OriginalImage() As Image
        Get
            Return m_originalImage
        End Get
        Set(ByVal value As Image)
            m_originalImage = value
            SetImage(value)
        End Set
    End Property

    ''' <summary>
    ''' The picture as edited; Nothing when it was cleared.
    ''' </summary>
    Public ReadOnly Property ModifiedImage() As Image
        Get
            Return PictureBoxImage.Image
        End Get
    End Property

    Private Sub FormPictureEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ls As EditorLocationSize = FormWorkspace.AppSettings.PictureEditorLocationSize
        Me.Bounds = New Rectangle(ls.Left, ls.Top, ls.Width, ls.Height)
        If ls.WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub FormPictureEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The normal bounds are kept even when the window closes maximized.
        Dim ls As EditorLocationSize = FormWorkspace.AppSettings.PictureEditorLocationSize
        Dim b As Rectangle = If(Me.WindowState = FormWindowState.Normal, Me.Bounds, Me.RestoreBounds)
        ls.Left = b.Left
        ls.Top = b.Top
        ls.Width = b.Width
        ls.Height = b.Height
        ls.WindowState = If(Me.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
    End Sub

    Private Sub ButtonOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        Using openFiledialog As New OpenFileDialog()
            openFiledialog.InitialDirectory = FileUtilities.AcquireClipartFolder()
            openFiledialog.Filter = "Pictures (*.png;*.jpg;*.jpeg;*.gif;*.bmp)|*.png;*.jpg;*.jpeg;*.gif;*.bmp|All Files (*.*)|*.*"
            If openFiledialog.ShowDialog(Me) = DialogResult.OK Then LoadImageFile(openFiledialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Loads the picture in a file, reduced to the default import size.
    ''' </summary>
    Friend Sub LoadImageFile(ByVal filePath As String)
        Try
            ' The stream is closed at once, so the file is not kept locked.
            Using fs As New IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read), img As Image = Image.FromStream(fs)
                SetImage(ScaleToImportSize(img))
            End Using
        Catch ex As ArgumentException
            Utilities.ShowWarningMessage("The picture could not be loaded: " & ex.Message)
        Catch ex As IO.IOException
            Utilities.ShowWarningMessage("The picture could not be loaded: " & ex.Message)
        Catch ex As UnauthorizedAccessException
            Utilities.ShowWarningMessage("The picture could not be loaded: " & ex.Message)
        End Try
    End Sub

    Private Sub ButtonPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPaste.Click
        Dim img As Image = Nothing
        If Clipboard.ContainsImage() Then img = Clipboard.GetImage()
        If img Is Nothing Then
            Utilities.ShowInfoMessage(Me, "The clipboard holds no picture.")
        Else
            SetImage(ScaleToImportSize(img))
        End If
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        SetImage(Nothing)
    End Sub

    Private Sub ButtonResize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonResize.Click
        Dim img As Image = PictureBoxImage.Image
        Using resizer As New FormImageResize
            ' Values outside the resizer's range would throw, so they are brought inside it.
            resizer.NumericUpDownWidth.Value = Math.Max(resizer.NumericUpDownWidth.Minimum, Math.Min(resizer.NumericUpDownWidth.Maximum, img.Width))
            resizer.NumericUpDownHeight.Value = Math.Max(resizer.NumericUpDownHeight.Minimum, Math.Min(resizer.NumericUpDownHeight.Maximum, img.Height))
            If resizer.ShowDialog(Me) = DialogResult.OK Then
                SetImage(ResizeImage(img, CInt(resizer.NumericUpDownWidth.Value), CInt(resizer.NumericUpDownHeight.Value)))
            End If
        End Using
    End Sub

    Private Sub ButtonOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOptions.Click
        Using options As New FormPictureEditorOptions
            Dim importSize As Decimal = FormWorkspace.AppSettings.DefaultImageImportSize
            options.NumericUpDefaultSize.Value = Math.Max(options.NumericUpDefaultSize.Minimum, Math.Min(options.NumericUpDefaultSize.Maximum, importSize))
            If options.ShowDialog(Me) = DialogResult.OK Then
                FormWorkspace.AppSettings.DefaultImageImportSize = CInt(options.NumericUpDefaultSize.Value)
            End If
        End Using
    End Sub

    Private Sub SetImage(ByVal img As Image)
        PictureBoxImage.Image = img
        If img Is Nothing Then
            LabelSize.Text = "No picture"
        Else
            LabelSize.Text = img.Width & " x " & img.Height & " pixels"
        End If
        ButtonClear.Enabled = img IsNot Nothing
        ButtonResize.Enabled = img IsNot Nothing
    End Sub

    ''' <summary>
    ''' Returns a copy of the picture, reduced in proportion so that neither side exceeds
    ''' AppSettings.DefaultImageImportSize; e.g. 600 x 300 with a size of 150 gives 150 x 75.
    ''' </summary>
    Private Shared Function ScaleToImportSize(ByVal img As Image) As Image
        Dim maxSize As Integer = FormWorkspace.AppSettings.DefaultImageImportSize
        If img.Width <= maxSize AndAlso img.Height <= maxSize Then Return New Bitmap(img)
        Dim ratio As Double = Math.Min(maxSize / img.Width, maxSize / img.Height)
        Return ResizeImage(img, Math.Max(1, CInt(img.Width * ratio)), Math.Max(1, CInt(img.Height * ratio)))
    End Function

    Private Shared Function ResizeImage(ByVal img As Image, ByVal width As Integer, ByVal height As Integer) As Image
        Dim result As New Bitmap(width, height)
        Using g As Graphics = Graphics.FromImage(result)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.DrawImage(img, 0, 0, width, height)
        End Using
        Return result
    End Function

    Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "PictureEditor.htm")
    End Sub

    Private Sub FormPictureEditor_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Application.StartupPath & FormWorkspace.HelpFile, "PictureEditor.htm")
    End Sub
End Class
