<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHeaderFooter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHeaderFooter))
        Me.NumericUpDownPadding = New System.Windows.Forms.NumericUpDown
        Me.LabelPadding = New System.Windows.Forms.Label
        Me.GroupBoxFont = New System.Windows.Forms.GroupBox
        Me.ColorPickerButton1 = New DevComponents.DotNetBar.ColorPickerButton
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.LabelSampleText = New DevComponents.DotNetBar.LabelX
        Me.ComboBoxExStyles = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ComboBoxExSizes = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ComboBoxExFont = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LabelFontSize = New System.Windows.Forms.Label
        Me.LabelFontStyle = New System.Windows.Forms.Label
        Me.LabelFont = New System.Windows.Forms.Label
        Me.GroupText = New System.Windows.Forms.GroupBox
        Me.LabelTags = New System.Windows.Forms.Label
        Me.ButtonXAutoTags = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxRight = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxCenter = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxLeft = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBoxVisible = New System.Windows.Forms.CheckBox
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.MySuperTooltip1 = New MySuperTooltip
        CType(Me.NumericUpDownPadding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFont.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.GroupText.SuspendLayout()
        Me.SuspendLayout()
        '
        'NumericUpDownPadding
        '
        Me.NumericUpDownPadding.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownPadding.Location = New System.Drawing.Point(415, 17)
        Me.NumericUpDownPadding.Name = "NumericUpDownPadding"
        Me.NumericUpDownPadding.Size = New System.Drawing.Size(89, 23)
        Me.NumericUpDownPadding.TabIndex = 5
        Me.NumericUpDownPadding.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'LabelPadding
        '
        Me.LabelPadding.AutoSize = True
        Me.LabelPadding.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelPadding.Location = New System.Drawing.Point(352, 20)
        Me.LabelPadding.Name = "LabelPadding"
        Me.LabelPadding.Size = New System.Drawing.Size(57, 15)
        Me.LabelPadding.TabIndex = 4
        Me.LabelPadding.Text = "Padding: "
        '
        'GroupBoxFont
        '
        Me.GroupBoxFont.Controls.Add(Me.ColorPickerButton1)
        Me.GroupBoxFont.Controls.Add(Me.PanelEx1)
        Me.GroupBoxFont.Controls.Add(Me.ComboBoxExStyles)
        Me.GroupBoxFont.Controls.Add(Me.ComboBoxExSizes)
        Me.GroupBoxFont.Controls.Add(Me.ComboBoxExFont)
        Me.GroupBoxFont.Controls.Add(Me.Label9)
        Me.GroupBoxFont.Controls.Add(Me.Label8)
        Me.GroupBoxFont.Controls.Add(Me.LabelFontSize)
        Me.GroupBoxFont.Controls.Add(Me.LabelFontStyle)
        Me.GroupBoxFont.Controls.Add(Me.LabelFont)
        Me.GroupBoxFont.Location = New System.Drawing.Point(14, 210)
        Me.GroupBoxFont.Name = "GroupBoxFont"
        Me.GroupBoxFont.Size = New System.Drawing.Size(510, 200)
        Me.GroupBoxFont.TabIndex = 7
        Me.GroupBoxFont.TabStop = False
        Me.GroupBoxFont.Text = "Font options"
        '
        'ColorPickerButton1
        '
        Me.ColorPickerButton1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ColorPickerButton1.AutoExpandOnClick = True
        Me.ColorPickerButton1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ColorPickerButton1.Image = CType(resources.GetObject("ColorPickerButton1.Image"), System.Drawing.Image)
        Me.ColorPickerButton1.Location = New System.Drawing.Point(448, 69)
        Me.ColorPickerButton1.Name = "ColorPickerButton1"
        Me.ColorPickerButton1.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.ColorPickerButton1.Size = New System.Drawing.Size(43, 27)
        Me.ColorPickerButton1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ColorPickerButton1.TabIndex = 7
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.LabelSampleText)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Location = New System.Drawing.Point(82, 115)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelEx1.Size = New System.Drawing.Size(409, 69)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 10
        Me.PanelEx1.Text = "PanelEx1"
        '
        'LabelSampleText
        '
        Me.LabelSampleText.BackColor = System.Drawing.Color.White
        Me.LabelSampleText.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.LabelSampleText.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelSampleText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSampleText.Location = New System.Drawing.Point(1, 1)
        Me.LabelSampleText.Name = "LabelSampleText"
        Me.LabelSampleText.Size = New System.Drawing.Size(407, 67)
        Me.LabelSampleText.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelSampleText.TabIndex = 0
        Me.LabelSampleText.Text = "AaBbCcXxYyZz"
        Me.LabelSampleText.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ComboBoxExStyles
        '
        Me.ComboBoxExStyles.DisplayMember = "Text"
        Me.ComboBoxExStyles.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxExStyles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxExStyles.FormattingEnabled = True
        Me.ComboBoxExStyles.ItemHeight = 17
        Me.ComboBoxExStyles.Location = New System.Drawing.Point(82, 69)
        Me.ComboBoxExStyles.Name = "ComboBoxExStyles"
        Me.ComboBoxExStyles.Size = New System.Drawing.Size(125, 23)
        Me.ComboBoxExStyles.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxExStyles.TabIndex = 3
        '
        'ComboBoxExSizes
        '
        Me.ComboBoxExSizes.DisplayMember = "Text"
        Me.ComboBoxExSizes.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxExSizes.FormattingEnabled = True
        Me.ComboBoxExSizes.ItemHeight = 17
        Me.ComboBoxExSizes.Location = New System.Drawing.Point(286, 69)
        Me.ComboBoxExSizes.MaxLength = 2
        Me.ComboBoxExSizes.Name = "ComboBoxExSizes"
        Me.ComboBoxExSizes.Size = New System.Drawing.Size(73, 23)
        Me.ComboBoxExSizes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxExSizes.TabIndex = 5
        '
        'ComboBoxExFont
        '
        Me.ComboBoxExFont.DisplayMember = "Text"
        Me.ComboBoxExFont.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBoxExFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxExFont.FormattingEnabled = True
        Me.ComboBoxExFont.IntegralHeight = False
        Me.ComboBoxExFont.ItemHeight = 17
        Me.ComboBoxExFont.Location = New System.Drawing.Point(82, 27)
        Me.ComboBoxExFont.MaxDropDownItems = 12
        Me.ComboBoxExFont.MaximumSize = New System.Drawing.Size(429, 0)
        Me.ComboBoxExFont.Name = "ComboBoxExFont"
        Me.ComboBoxExFont.Size = New System.Drawing.Size(409, 23)
        Me.ComboBoxExFont.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxExFont.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(399, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 15)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Color:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(15, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 15)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Sample:"
        '
        'LabelFontSize
        '
        Me.LabelFontSize.AutoSize = True
        Me.LabelFontSize.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelFontSize.Location = New System.Drawing.Point(241, 75)
        Me.LabelFontSize.Name = "LabelFontSize"
        Me.LabelFontSize.Size = New System.Drawing.Size(30, 15)
        Me.LabelFontSize.TabIndex = 4
        Me.LabelFontSize.Text = "Size:"
        '
        'LabelFontStyle
        '
        Me.LabelFontStyle.AutoSize = True
        Me.LabelFontStyle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelFontStyle.Location = New System.Drawing.Point(14, 75)
        Me.LabelFontStyle.Name = "LabelFontStyle"
        Me.LabelFontStyle.Size = New System.Drawing.Size(35, 15)
        Me.LabelFontStyle.TabIndex = 2
        Me.LabelFontStyle.Text = "Style:"
        '
        'LabelFont
        '
        Me.LabelFont.AutoSize = True
        Me.LabelFont.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelFont.Location = New System.Drawing.Point(14, 31)
        Me.LabelFont.Name = "LabelFont"
        Me.LabelFont.Size = New System.Drawing.Size(34, 15)
        Me.LabelFont.TabIndex = 0
        Me.LabelFont.Text = "Font:"
        '
        'GroupText
        '
        Me.GroupText.Controls.Add(Me.LabelTags)
        Me.GroupText.Controls.Add(Me.ButtonXAutoTags)
        Me.GroupText.Controls.Add(Me.TextBoxRight)
        Me.GroupText.Controls.Add(Me.TextBoxCenter)
        Me.GroupText.Controls.Add(Me.TextBoxLeft)
        Me.GroupText.Controls.Add(Me.Label3)
        Me.GroupText.Controls.Add(Me.Label2)
        Me.GroupText.Controls.Add(Me.Label1)
        Me.GroupText.Location = New System.Drawing.Point(14, 50)
        Me.GroupText.Name = "GroupText"
        Me.GroupText.Size = New System.Drawing.Size(510, 151)
        Me.GroupText.TabIndex = 6
        Me.GroupText.TabStop = False
        Me.GroupText.Text = "Text fields"
        '
        'LabelTags
        '
        Me.LabelTags.AutoSize = True
        Me.LabelTags.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTags.Location = New System.Drawing.Point(15, 119)
        Me.LabelTags.Name = "LabelTags"
        Me.LabelTags.Size = New System.Drawing.Size(161, 15)
        Me.LabelTags.TabIndex = 26
        Me.LabelTags.Text = "Auto content tags:  <d> <D>"
        '
        'ButtonXAutoTags
        '
        Me.ButtonXAutoTags.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonXAutoTags.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonXAutoTags.FocusCuesEnabled = False
        Me.ButtonXAutoTags.Image = My.Resources.Resources.localhelphot
        Me.ButtonXAutoTags.Location = New System.Drawing.Point(190, 114)
        Me.ButtonXAutoTags.Name = "ButtonXAutoTags"
        Me.ButtonXAutoTags.Size = New System.Drawing.Size(28, 27)
        Me.ButtonXAutoTags.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MySuperTooltip1.SetSuperTooltip(Me.ButtonXAutoTags, New DevComponents.DotNetBar.SuperTooltipInfo("Auto Content Tags", "<a href=""Header"">Click here </a>for more help.", "Use special tags in the field text to add automatic content." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use the <d" & _
                    "> tag or <D> tag to add an auto date. Example: <d> = 06/06/2010  <D> = June 6, 20" & _
                    "10", Nothing, CType(resources.GetObject("ButtonXAutoTags.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Office2003, True, False, New System.Drawing.Size(0, 0)))
        Me.ButtonXAutoTags.TabIndex = 25
        '
        'TextBoxRight
        '
        Me.TextBoxRight.BackColor = System.Drawing.Color.White
        Me.TextBoxRight.Border.Class = "TextBoxBorder"
        Me.TextBoxRight.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxRight.DisabledBackColor = System.Drawing.Color.White
        Me.TextBoxRight.ForeColor = System.Drawing.Color.Black
        Me.TextBoxRight.Location = New System.Drawing.Point(124, 83)
        Me.TextBoxRight.MaxLength = 100
        Me.TextBoxRight.Name = "TextBoxRight"
        Me.TextBoxRight.Size = New System.Drawing.Size(366, 23)
        Me.TextBoxRight.TabIndex = 5
        '
        'TextBoxCenter
        '
        Me.TextBoxCenter.BackColor = System.Drawing.Color.White
        Me.TextBoxCenter.Border.Class = "TextBoxBorder"
        Me.TextBoxCenter.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxCenter.DisabledBackColor = System.Drawing.Color.White
        Me.TextBoxCenter.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCenter.Location = New System.Drawing.Point(124, 53)
        Me.TextBoxCenter.MaxLength = 100
        Me.TextBoxCenter.Name = "TextBoxCenter"
        Me.TextBoxCenter.Size = New System.Drawing.Size(366, 23)
        Me.TextBoxCenter.TabIndex = 3
        '
        'TextBoxLeft
        '
        Me.TextBoxLeft.BackColor = System.Drawing.Color.White
        Me.TextBoxLeft.Border.Class = "TextBoxBorder"
        Me.TextBoxLeft.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxLeft.DisabledBackColor = System.Drawing.Color.White
        Me.TextBoxLeft.ForeColor = System.Drawing.Color.Black
        Me.TextBoxLeft.Location = New System.Drawing.Point(124, 23)
        Me.TextBoxLeft.MaxLength = 100
        Me.TextBoxLeft.Name = "TextBoxLeft"
        Me.TextBoxLeft.Size = New System.Drawing.Size(366, 23)
        Me.TextBoxLeft.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(15, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Right aligned:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(15, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Center aligned:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Left aligned:"
        '
        'CheckBoxVisible
        '
        Me.CheckBoxVisible.AutoSize = True
        Me.CheckBoxVisible.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBoxVisible.Location = New System.Drawing.Point(14, 17)
        Me.CheckBoxVisible.Name = "CheckBoxVisible"
        Me.CheckBoxVisible.Size = New System.Drawing.Size(60, 19)
        Me.CheckBoxVisible.TabIndex = 0
        Me.CheckBoxVisible.Text = "Visible"
        Me.CheckBoxVisible.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonCancel.Location = New System.Drawing.Point(435, 433)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(87, 27)
        Me.ButtonCancel.TabIndex = 12
        Me.ButtonCancel.Text = "Cancel"
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonOK.Location = New System.Drawing.Point(341, 433)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(87, 27)
        Me.ButtonOK.TabIndex = 11
        Me.ButtonOK.Text = "OK"
        '
        'MySuperTooltip1
        '
        Me.MySuperTooltip1.CheckTooltipPosition = False
        Me.MySuperTooltip1.DefaultTooltipSettings = New DevComponents.DotNetBar.SuperTooltipInfo("", "<a href=""Header"">Click here </a>for more help.", "", Nothing, CType(resources.GetObject("MySuperTooltip1.DefaultTooltipSettings"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Office2003)
        Me.MySuperTooltip1.DelayTooltipHideDuration = 200
        Me.MySuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.MySuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(220, 24)
        Me.MySuperTooltip1.PositionBelowControl = False
        Me.MySuperTooltip1.ShowTooltipImmediately = True
        Me.MySuperTooltip1.TooltipDuration = 30
        '
        'FormHeaderFooter
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(537, 473)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.CheckBoxVisible)
        Me.Controls.Add(Me.GroupBoxFont)
        Me.Controls.Add(Me.GroupText)
        Me.Controls.Add(Me.NumericUpDownPadding)
        Me.Controls.Add(Me.LabelPadding)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHeaderFooter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Header"
        CType(Me.NumericUpDownPadding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFont.ResumeLayout(False)
        Me.GroupBoxFont.PerformLayout()
        Me.PanelEx1.ResumeLayout(False)
        Me.GroupText.ResumeLayout(False)
        Me.GroupText.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDownPadding As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelPadding As System.Windows.Forms.Label
    Friend WithEvents GroupBoxFont As System.Windows.Forms.GroupBox
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelSampleText As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComboBoxExStyles As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBoxExSizes As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBoxExFont As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelFontSize As System.Windows.Forms.Label
    Friend WithEvents LabelFontStyle As System.Windows.Forms.Label
    Friend WithEvents LabelFont As System.Windows.Forms.Label
    Friend WithEvents GroupText As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxRight As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxCenter As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxLeft As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MySuperTooltip1 As MySuperTooltip
    Friend WithEvents CheckBoxVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ColorPickerButton1 As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents ButtonXAutoTags As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelTags As System.Windows.Forms.Label
End Class
