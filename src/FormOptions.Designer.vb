<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOptions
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
        Me.components = New System.ComponentModel.Container
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckBoxResetDataOptions = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CheckBoxResetApplication = New System.Windows.Forms.CheckBox
        Me.CheckBoxAutoCheck = New System.Windows.Forms.CheckBox
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.SuperTabControlPanel7 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.PanelEx7 = New DevComponents.DotNetBar.PanelEx
        Me.Label22 = New System.Windows.Forms.Label
        Me.PanelThemePreview1 = New DevComponents.DotNetBar.PanelEx
        Me.PanelThemePreview2 = New DevComponents.DotNetBar.PanelEx
        Me.ComboBoxTheme = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.PanelBackgroundPic = New DevComponents.DotNetBar.PanelEx
        Me.PictureBoxBackgroundPreview = New System.Windows.Forms.PictureBox
        Me.ComboBoxBackground = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuperTabItemDisplay = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBoxResetCardCallOptions = New System.Windows.Forms.CheckBox
        Me.CheckBoxResetMessages = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.SuperTabItemResets = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx
        Me.ComboBoxBackupInterval = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.SuperTabItemReminder = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx
        Me.LabelAutoSpellCheckNote = New System.Windows.Forms.Label
        Me.ComboBoxDictionaries = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.SuperTabItemSpelling = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.PanelFont = New DevComponents.DotNetBar.PanelEx
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonFontDialog = New System.Windows.Forms.Button
        Me.TextBoxDataGridFont = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.SuperTabItemFont = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
        Me.ButtonReplaceSamples = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.ButtonClipart = New System.Windows.Forms.Button
        Me.TextBoxClipart = New System.Windows.Forms.TextBox
        Me.ButtonDocuments = New System.Windows.Forms.Button
        Me.TextBoxDocuments = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelEx1.SuspendLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel7.SuspendLayout()
        Me.PanelEx7.SuspendLayout()
        Me.PanelThemePreview1.SuspendLayout()
        Me.PanelBackgroundPic.SuspendLayout()
        CType(Me.PictureBoxBackgroundPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.PanelEx4.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.PanelEx5.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.PanelFont.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(54, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(194, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Note: Close all games prior to reset."
        '
        'CheckBoxResetDataOptions
        '
        Me.CheckBoxResetDataOptions.AutoSize = True
        Me.CheckBoxResetDataOptions.Location = New System.Drawing.Point(23, 139)
        Me.CheckBoxResetDataOptions.Name = "CheckBoxResetDataOptions"
        Me.CheckBoxResetDataOptions.Size = New System.Drawing.Size(303, 19)
        Me.CheckBoxResetDataOptions.TabIndex = 5
        Me.CheckBoxResetDataOptions.Text = "Reset all game data options to default configuration."
        Me.CheckBoxResetDataOptions.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(54, 103)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(253, 15)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Note: Application must be restarted after reset."
        '
        'CheckBoxResetApplication
        '
        Me.CheckBoxResetApplication.AutoSize = True
        Me.CheckBoxResetApplication.Location = New System.Drawing.Point(23, 81)
        Me.CheckBoxResetApplication.Name = "CheckBoxResetApplication"
        Me.CheckBoxResetApplication.Size = New System.Drawing.Size(306, 19)
        Me.CheckBoxResetApplication.TabIndex = 1
        Me.CheckBoxResetApplication.Text = "Reset all application options to default configuration."
        Me.CheckBoxResetApplication.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoCheck
        '
        Me.CheckBoxAutoCheck.AutoSize = True
        Me.CheckBoxAutoCheck.Location = New System.Drawing.Point(24, 143)
        Me.CheckBoxAutoCheck.Name = "CheckBoxAutoCheck"
        Me.CheckBoxAutoCheck.Size = New System.Drawing.Size(193, 19)
        Me.CheckBoxAutoCheck.TabIndex = 3
        Me.CheckBoxAutoCheck.Text = "&Auto check spelling as you type"
        Me.CheckBoxAutoCheck.UseVisualStyleBackColor = True
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(424, 332)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(87, 27)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Text = "&OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(519, 332)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(87, 27)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.SuperTabControl1)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(6, 6)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelEx1.Size = New System.Drawing.Size(600, 318)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 2
        '
        'SuperTabControl1
        '
        Me.SuperTabControl1.BackColor = System.Drawing.Color.White
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.MenuBox.Visible = False
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.ControlBox.Visible = False
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel7)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel6)
        Me.SuperTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(100, 0)
        Me.SuperTabControl1.ForeColor = System.Drawing.Color.Black
        Me.SuperTabControl1.Location = New System.Drawing.Point(1, 1)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = False
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(598, 316)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabHorizontalSpacing = 10
        Me.SuperTabControl1.TabIndex = 0
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItemDisplay, Me.SuperTabItemResets, Me.SuperTabItemReminder, Me.SuperTabItemSpelling, Me.SuperTabItemFont, Me.SuperTabItem1})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2003
        Me.SuperTabControl1.TabVerticalSpacing = 8
        '
        'SuperTabControlPanel7
        '
        Me.SuperTabControlPanel7.Controls.Add(Me.PanelEx7)
        Me.SuperTabControlPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel7.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel7.Name = "SuperTabControlPanel7"
        Me.SuperTabControlPanel7.Size = New System.Drawing.Size(496, 316)
        Me.SuperTabControlPanel7.TabIndex = 0
        Me.SuperTabControlPanel7.TabItem = Me.SuperTabItemDisplay
        '
        'PanelEx7
        '
        Me.PanelEx7.CanvasColor = System.Drawing.Color.Empty
        Me.PanelEx7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx7.Controls.Add(Me.Label22)
        Me.PanelEx7.Controls.Add(Me.PanelThemePreview1)
        Me.PanelEx7.Controls.Add(Me.ComboBoxTheme)
        Me.PanelEx7.Controls.Add(Me.Label21)
        Me.PanelEx7.Controls.Add(Me.Label20)
        Me.PanelEx7.Controls.Add(Me.PanelBackgroundPic)
        Me.PanelEx7.Controls.Add(Me.ComboBoxBackground)
        Me.PanelEx7.Controls.Add(Me.Label12)
        Me.PanelEx7.Controls.Add(Me.Label19)
        Me.PanelEx7.Controls.Add(Me.PictureBox1)
        Me.PanelEx7.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx7.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx7.Name = "PanelEx7"
        Me.PanelEx7.Size = New System.Drawing.Size(496, 316)
        Me.PanelEx7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx7.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx7.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx7.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left
        Me.PanelEx7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx7.Style.GradientAngle = 90
        Me.PanelEx7.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(20, 217)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(54, 15)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Preview: "
        '
        'PanelThemePreview1
        '
        Me.PanelThemePreview1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelThemePreview1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelThemePreview1.Controls.Add(Me.PanelThemePreview2)
        Me.PanelThemePreview1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelThemePreview1.Location = New System.Drawing.Point(136, 217)
        Me.PanelThemePreview1.Name = "PanelThemePreview1"
        Me.PanelThemePreview1.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelThemePreview1.Size = New System.Drawing.Size(338, 55)
        Me.PanelThemePreview1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelThemePreview1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.PanelThemePreview1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelThemePreview1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelThemePreview1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelThemePreview1.Style.GradientAngle = 90
        Me.PanelThemePreview1.TabIndex = 10
        '
        'PanelThemePreview2
        '
        Me.PanelThemePreview2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelThemePreview2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelThemePreview2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelThemePreview2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelThemePreview2.Location = New System.Drawing.Point(1, 1)
        Me.PanelThemePreview2.Name = "PanelThemePreview2"
        Me.PanelThemePreview2.Size = New System.Drawing.Size(77, 53)
        Me.PanelThemePreview2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelThemePreview2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.SuperTabItemCheckBackground
        Me.PanelThemePreview2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelThemePreview2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelThemePreview2.Style.GradientAngle = 90
        Me.PanelThemePreview2.TabIndex = 0
        '
        'ComboBoxTheme
        '
        Me.ComboBoxTheme.DisplayMember = "Text"
        Me.ComboBoxTheme.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTheme.FormattingEnabled = True
        Me.ComboBoxTheme.ItemHeight = 17
        Me.ComboBoxTheme.Location = New System.Drawing.Point(138, 187)
        Me.ComboBoxTheme.Name = "ComboBoxTheme"
        Me.ComboBoxTheme.Size = New System.Drawing.Size(185, 23)
        Me.ComboBoxTheme.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxTheme.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(20, 190)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 15)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Theme: "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(22, 108)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 15)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Preview: "
        '
        'PanelBackgroundPic
        '
        Me.PanelBackgroundPic.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelBackgroundPic.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelBackgroundPic.Controls.Add(Me.PictureBoxBackgroundPreview)
        Me.PanelBackgroundPic.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelBackgroundPic.Location = New System.Drawing.Point(138, 108)
        Me.PanelBackgroundPic.Name = "PanelBackgroundPic"
        Me.PanelBackgroundPic.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelBackgroundPic.Size = New System.Drawing.Size(338, 55)
        Me.PanelBackgroundPic.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelBackgroundPic.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelBackgroundPic.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelBackgroundPic.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelBackgroundPic.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelBackgroundPic.Style.GradientAngle = 90
        Me.PanelBackgroundPic.TabIndex = 6
        '
        'PictureBoxBackgroundPreview
        '
        Me.PictureBoxBackgroundPreview.BackColor = System.Drawing.Color.White
        Me.PictureBoxBackgroundPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxBackgroundPreview.Location = New System.Drawing.Point(1, 1)
        Me.PictureBoxBackgroundPreview.Name = "PictureBoxBackgroundPreview"
        Me.PictureBoxBackgroundPreview.Size = New System.Drawing.Size(336, 53)
        Me.PictureBoxBackgroundPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxBackgroundPreview.TabIndex = 5
        Me.PictureBoxBackgroundPreview.TabStop = False
        '
        'ComboBoxBackground
        '
        Me.ComboBoxBackground.DisplayMember = "Text"
        Me.ComboBoxBackground.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxBackground.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBackground.FormattingEnabled = True
        Me.ComboBoxBackground.ItemHeight = 17
        Me.ComboBoxBackground.Location = New System.Drawing.Point(138, 77)
        Me.ComboBoxBackground.Name = "ComboBoxBackground"
        Me.ComboBoxBackground.Size = New System.Drawing.Size(185, 23)
        Me.ComboBoxBackground.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxBackground.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(20, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 15)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Background: "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(70, 29)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(244, 15)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Personalize your copy of Schoolhouse Bingo."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.WindowTheme
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(23, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'SuperTabItemDisplay
        '
        Me.SuperTabItemDisplay.AttachedControl = Me.SuperTabControlPanel7
        Me.SuperTabItemDisplay.GlobalItem = False
        Me.SuperTabItemDisplay.Name = "SuperTabItemDisplay"
        Me.SuperTabItemDisplay.Text = "Display"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.PanelEx3)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(496, 316)
        Me.SuperTabControlPanel2.TabIndex = 2
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItemResets
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.Color.Empty
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.Label1)
        Me.PanelEx3.Controls.Add(Me.CheckBoxResetCardCallOptions)
        Me.PanelEx3.Controls.Add(Me.CheckBoxResetMessages)
        Me.PanelEx3.Controls.Add(Me.Label3)
        Me.PanelEx3.Controls.Add(Me.Label7)
        Me.PanelEx3.Controls.Add(Me.CheckBoxResetDataOptions)
        Me.PanelEx3.Controls.Add(Me.PictureBox7)
        Me.PanelEx3.Controls.Add(Me.Label11)
        Me.PanelEx3.Controls.Add(Me.CheckBoxResetApplication)
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx3.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(496, 316)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(54, 218)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Note: Close all games prior to reset."
        '
        'CheckBoxResetCardCallOptions
        '
        Me.CheckBoxResetCardCallOptions.AutoSize = True
        Me.CheckBoxResetCardCallOptions.Location = New System.Drawing.Point(23, 196)
        Me.CheckBoxResetCardCallOptions.Name = "CheckBoxResetCardCallOptions"
        Me.CheckBoxResetCardCallOptions.Size = New System.Drawing.Size(345, 19)
        Me.CheckBoxResetCardCallOptions.TabIndex = 8
        Me.CheckBoxResetCardCallOptions.Text = "Reset all card and call sheet options to default configuration."
        Me.CheckBoxResetCardCallOptions.UseVisualStyleBackColor = True
        '
        'CheckBoxResetMessages
        '
        Me.CheckBoxResetMessages.AutoSize = True
        Me.CheckBoxResetMessages.Location = New System.Drawing.Point(24, 255)
        Me.CheckBoxResetMessages.Name = "CheckBoxResetMessages"
        Me.CheckBoxResetMessages.Size = New System.Drawing.Size(230, 19)
        Me.CheckBoxResetMessages.TabIndex = 7
        Me.CheckBoxResetMessages.Text = "Reset all popup information messages."
        Me.CheckBoxResetMessages.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(70, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Reset to default settings."
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.Reset
        Me.PictureBox7.Location = New System.Drawing.Point(23, 17)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 2
        Me.PictureBox7.TabStop = False
        '
        'SuperTabItemResets
        '
        Me.SuperTabItemResets.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItemResets.GlobalItem = False
        Me.SuperTabItemResets.Name = "SuperTabItemResets"
        Me.SuperTabItemResets.Text = "Resets"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.PanelEx4)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(496, 316)
        Me.SuperTabControlPanel3.TabIndex = 3
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItemReminder
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.Color.Empty
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx4.Controls.Add(Me.ComboBoxBackupInterval)
        Me.PanelEx4.Controls.Add(Me.Label8)
        Me.PanelEx4.Controls.Add(Me.Label9)
        Me.PanelEx4.Controls.Add(Me.PictureBox8)
        Me.PanelEx4.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx4.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(496, 316)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 0
        '
        'ComboBoxBackupInterval
        '
        Me.ComboBoxBackupInterval.DisplayMember = "Text"
        Me.ComboBoxBackupInterval.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxBackupInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBackupInterval.FormattingEnabled = True
        Me.ComboBoxBackupInterval.ItemHeight = 17
        Me.ComboBoxBackupInterval.Location = New System.Drawing.Point(24, 102)
        Me.ComboBoxBackupInterval.Name = "ComboBoxBackupInterval"
        Me.ComboBoxBackupInterval.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxBackupInterval.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxBackupInterval.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 15)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Reminder interval: "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(70, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(236, 15)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Set the interval for the save game reminder."
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.Clock
        Me.PictureBox8.Location = New System.Drawing.Point(23, 17)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 3
        Me.PictureBox8.TabStop = False
        '
        'SuperTabItemReminder
        '
        Me.SuperTabItemReminder.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItemReminder.GlobalItem = False
        Me.SuperTabItemReminder.Name = "SuperTabItemReminder"
        Me.SuperTabItemReminder.Text = "Reminder"
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.PanelEx5)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(496, 316)
        Me.SuperTabControlPanel4.TabIndex = 0
        Me.SuperTabControlPanel4.TabItem = Me.SuperTabItemSpelling
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.Color.Empty
        Me.PanelEx5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx5.Controls.Add(Me.LabelAutoSpellCheckNote)
        Me.PanelEx5.Controls.Add(Me.ComboBoxDictionaries)
        Me.PanelEx5.Controls.Add(Me.CheckBoxAutoCheck)
        Me.PanelEx5.Controls.Add(Me.Label10)
        Me.PanelEx5.Controls.Add(Me.Label13)
        Me.PanelEx5.Controls.Add(Me.PictureBox9)
        Me.PanelEx5.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx5.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(496, 316)
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx5.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx5.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left
        Me.PanelEx5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.TabIndex = 0
        '
        'LabelAutoSpellCheckNote
        '
        Me.LabelAutoSpellCheckNote.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelAutoSpellCheckNote.Location = New System.Drawing.Point(21, 176)
        Me.LabelAutoSpellCheckNote.Name = "LabelAutoSpellCheckNote"
        Me.LabelAutoSpellCheckNote.Size = New System.Drawing.Size(421, 82)
        Me.LabelAutoSpellCheckNote.TabIndex = 5
        Me.LabelAutoSpellCheckNote.Text = "Note: Auto spell check is incompatible with IME for input of Asian language chara" & _
            "cters. Leave unchecked for IME."
        '
        'ComboBoxDictionaries
        '
        Me.ComboBoxDictionaries.DisplayMember = "Text"
        Me.ComboBoxDictionaries.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxDictionaries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDictionaries.FormattingEnabled = True
        Me.ComboBoxDictionaries.ItemHeight = 17
        Me.ComboBoxDictionaries.Location = New System.Drawing.Point(24, 102)
        Me.ComboBoxDictionaries.Name = "ComboBoxDictionaries"
        Me.ComboBoxDictionaries.Size = New System.Drawing.Size(280, 23)
        Me.ComboBoxDictionaries.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxDictionaries.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(21, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 15)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Dictionary language:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(70, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(182, 15)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Set options for checking spelling."
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = My.Resources.Resources.Spell_Check
        Me.PictureBox9.Location = New System.Drawing.Point(23, 17)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 3
        Me.PictureBox9.TabStop = False
        '
        'SuperTabItemSpelling
        '
        Me.SuperTabItemSpelling.AttachedControl = Me.SuperTabControlPanel4
        Me.SuperTabItemSpelling.GlobalItem = False
        Me.SuperTabItemSpelling.Name = "SuperTabItemSpelling"
        Me.SuperTabItemSpelling.Text = "Spelling"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.PanelFont)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(496, 316)
        Me.SuperTabControlPanel1.TabIndex = 0
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItemFont
        '
        'PanelFont
        '
        Me.PanelFont.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelFont.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.PanelFont.Controls.Add(Me.Label5)
        Me.PanelFont.Controls.Add(Me.PictureBox2)
        Me.PanelFont.Controls.Add(Me.Label4)
        Me.PanelFont.Controls.Add(Me.Label2)
        Me.PanelFont.Controls.Add(Me.ButtonFontDialog)
        Me.PanelFont.Controls.Add(Me.TextBoxDataGridFont)
        Me.PanelFont.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelFont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFont.Location = New System.Drawing.Point(0, 0)
        Me.PanelFont.Name = "PanelFont"
        Me.PanelFont.Size = New System.Drawing.Size(496, 316)
        Me.PanelFont.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelFont.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelFont.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelFont.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelFont.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelFont.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left
        Me.PanelFont.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelFont.Style.GradientAngle = 90
        Me.PanelFont.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(264, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Note: Will not be applied to games already open."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Font32
        Me.PictureBox2.Location = New System.Drawing.Point(23, 17)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Data view font:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Set the font for the data view."
        '
        'ButtonFontDialog
        '
        Me.ButtonFontDialog.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFontDialog.Location = New System.Drawing.Point(437, 100)
        Me.ButtonFontDialog.Name = "ButtonFontDialog"
        Me.ButtonFontDialog.Size = New System.Drawing.Size(34, 25)
        Me.ButtonFontDialog.TabIndex = 7
        Me.ButtonFontDialog.Text = "..."
        Me.ButtonFontDialog.UseVisualStyleBackColor = True
        '
        'TextBoxDataGridFont
        '
        Me.TextBoxDataGridFont.BackColor = System.Drawing.Color.White
        Me.TextBoxDataGridFont.Border.Class = "TextBoxBorder"
        Me.TextBoxDataGridFont.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxDataGridFont.DisabledBackColor = System.Drawing.Color.White
        Me.TextBoxDataGridFont.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDataGridFont.Location = New System.Drawing.Point(23, 101)
        Me.TextBoxDataGridFont.Name = "TextBoxDataGridFont"
        Me.TextBoxDataGridFont.PreventEnterBeep = True
        Me.TextBoxDataGridFont.Size = New System.Drawing.Size(408, 23)
        Me.TextBoxDataGridFont.TabIndex = 6
        '
        'SuperTabItemFont
        '
        Me.SuperTabItemFont.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItemFont.GlobalItem = False
        Me.SuperTabItemFont.Name = "SuperTabItemFont"
        Me.SuperTabItemFont.Text = "Data Font"
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.Controls.Add(Me.PanelEx2)
        Me.SuperTabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel6.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(496, 316)
        Me.SuperTabControlPanel6.TabIndex = 4
        Me.SuperTabControlPanel6.TabItem = Me.SuperTabItem1
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.Color.Empty
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.ButtonReplaceSamples)
        Me.PanelEx2.Controls.Add(Me.Label16)
        Me.PanelEx2.Controls.Add(Me.Label18)
        Me.PanelEx2.Controls.Add(Me.ButtonClipart)
        Me.PanelEx2.Controls.Add(Me.TextBoxClipart)
        Me.PanelEx2.Controls.Add(Me.ButtonDocuments)
        Me.PanelEx2.Controls.Add(Me.TextBoxDocuments)
        Me.PanelEx2.Controls.Add(Me.Label6)
        Me.PanelEx2.Controls.Add(Me.PictureBox6)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(496, 316)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 0
        '
        'ButtonReplaceSamples
        '
        Me.ButtonReplaceSamples.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonReplaceSamples.Image = My.Resources.Resources.Refresh16
        Me.ButtonReplaceSamples.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonReplaceSamples.Location = New System.Drawing.Point(442, 98)
        Me.ButtonReplaceSamples.Name = "ButtonReplaceSamples"
        Me.ButtonReplaceSamples.Size = New System.Drawing.Size(26, 26)
        Me.ButtonReplaceSamples.TabIndex = 4
        Me.ButtonReplaceSamples.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(21, 133)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 15)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Clipart:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(21, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 15)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Bingo games:"
        '
        'ButtonClipart
        '
        Me.ButtonClipart.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonClipart.Image = My.Resources.Resources.Folder_Open
        Me.ButtonClipart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonClipart.Location = New System.Drawing.Point(410, 152)
        Me.ButtonClipart.Name = "ButtonClipart"
        Me.ButtonClipart.Size = New System.Drawing.Size(26, 26)
        Me.ButtonClipart.TabIndex = 7
        Me.ButtonClipart.UseVisualStyleBackColor = False
        '
        'TextBoxClipart
        '
        Me.TextBoxClipart.Location = New System.Drawing.Point(24, 153)
        Me.TextBoxClipart.MaxLength = 300
        Me.TextBoxClipart.Name = "TextBoxClipart"
        Me.TextBoxClipart.Size = New System.Drawing.Size(378, 23)
        Me.TextBoxClipart.TabIndex = 6
        '
        'ButtonDocuments
        '
        Me.ButtonDocuments.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonDocuments.Image = My.Resources.Resources.Folder_Open
        Me.ButtonDocuments.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonDocuments.Location = New System.Drawing.Point(410, 98)
        Me.ButtonDocuments.Name = "ButtonDocuments"
        Me.ButtonDocuments.Size = New System.Drawing.Size(26, 26)
        Me.ButtonDocuments.TabIndex = 3
        Me.ButtonDocuments.UseVisualStyleBackColor = False
        '
        'TextBoxDocuments
        '
        Me.TextBoxDocuments.Location = New System.Drawing.Point(24, 100)
        Me.TextBoxDocuments.MaxLength = 300
        Me.TextBoxDocuments.Name = "TextBoxDocuments"
        Me.TextBoxDocuments.Size = New System.Drawing.Size(378, 23)
        Me.TextBoxDocuments.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(70, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(289, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Select the default folders for bingo games and clipart."
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.Folder_Edit32
        Me.PictureBox6.Location = New System.Drawing.Point(23, 17)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 10
        Me.PictureBox6.TabStop = False
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel6
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "Folders"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(496, 316)
        Me.SuperTabControlPanel5.TabIndex = 0
        '
        'FormOptions
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(612, 368)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOptions"
        Me.Padding = New System.Windows.Forms.Padding(6)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schoolhouse Bingo Options"
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel7.ResumeLayout(False)
        Me.PanelEx7.ResumeLayout(False)
        Me.PanelEx7.PerformLayout()
        Me.PanelThemePreview1.ResumeLayout(False)
        Me.PanelBackgroundPic.ResumeLayout(False)
        CType(Me.PictureBoxBackgroundPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.PanelEx3.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.PanelEx4.ResumeLayout(False)
        Me.PanelEx4.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.PanelEx5.ResumeLayout(False)
        Me.PanelEx5.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.PanelFont.ResumeLayout(False)
        Me.PanelFont.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents CheckBoxResetDataOptions As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxResetApplication As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAutoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents PanelEx5 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents SuperTabItemSpelling As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents PanelEx4 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents SuperTabItemReminder As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents SuperTabItemResets As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel5 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabControlPanel7 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents PanelEx7 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SuperTabItemDisplay As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ComboBoxBackground As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBoxBackupInterval As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBoxDictionaries As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents PictureBoxBackgroundPreview As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PanelBackgroundPic As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ComboBoxTheme As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PanelThemePreview1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelThemePreview2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelAutoSpellCheckNote As System.Windows.Forms.Label
    Friend WithEvents CheckBoxResetMessages As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxResetCardCallOptions As System.Windows.Forms.CheckBox
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents SuperTabItemFont As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ButtonFontDialog As System.Windows.Forms.Button
    Friend WithEvents TextBoxDataGridFont As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelFont As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SuperTabControlPanel6 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ButtonReplaceSamples As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ButtonClipart As System.Windows.Forms.Button
    Friend WithEvents TextBoxClipart As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDocuments As System.Windows.Forms.Button
    Friend WithEvents TextBoxDocuments As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
