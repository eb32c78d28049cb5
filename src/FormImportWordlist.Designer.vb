<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImportWordlist
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImportWordlist))
    Me.ButtonOk = New System.Windows.Forms.Button()
    Me.ButtonCancel = New System.Windows.Forms.Button()
    Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
    Me.ComboBoxClues = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboItem1 = New DevComponents.Editors.ComboItem()
    Me.ComboItem2 = New DevComponents.Editors.ComboItem()
    Me.ComboItem3 = New DevComponents.Editors.ComboItem()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.ButtonFile = New System.Windows.Forms.Button()
    Me.TextBoxFile = New System.Windows.Forms.TextBox()
    Me.PanelIntro = New DevComponents.DotNetBar.PanelEx()
    Me.LabelIntroText = New DevComponents.DotNetBar.LabelX()
    Me.LabelIntroTitle = New DevComponents.DotNetBar.LabelX()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.PanelEx1.SuspendLayout()
    Me.PanelIntro.SuspendLayout()
    Me.SuspendLayout()
    '
    'ButtonOk
    '
    Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.ButtonOk.Location = New System.Drawing.Point(420, 278)
    Me.ButtonOk.Name = "ButtonOk"
    Me.ButtonOk.Size = New System.Drawing.Size(87, 27)
    Me.ButtonOk.TabIndex = 2
    Me.ButtonOk.Tag = ""
    Me.ButtonOk.Text = "OK"
    Me.ButtonOk.UseVisualStyleBackColor = True
    '
    'ButtonCancel
    '
    Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonCancel.Location = New System.Drawing.Point(513, 278)
    Me.ButtonCancel.Name = "ButtonCancel"
    Me.ButtonCancel.Size = New System.Drawing.Size(87, 27)
    Me.ButtonCancel.TabIndex = 3
    Me.ButtonCancel.Text = "Cancel"
    Me.ButtonCancel.UseVisualStyleBackColor = True
    '
    'PanelEx1
    '
    Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
    Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.PanelEx1.Controls.Add(Me.ComboBoxClues)
    Me.PanelEx1.Controls.Add(Me.Label13)
    Me.PanelEx1.Controls.Add(Me.Label18)
    Me.PanelEx1.Controls.Add(Me.ButtonFile)
    Me.PanelEx1.Controls.Add(Me.TextBoxFile)
    Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
    Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
    Me.PanelEx1.Location = New System.Drawing.Point(8, 114)
    Me.PanelEx1.Name = "PanelEx1"
    Me.PanelEx1.Size = New System.Drawing.Size(592, 150)
    Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
    Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.White
    Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelTitleBorder
    Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.PanelEx1.Style.GradientAngle = 90
    Me.PanelEx1.TabIndex = 1
    '
    'ComboBoxClues
    '
    Me.ComboBoxClues.DisplayMember = "Text"
    Me.ComboBoxClues.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxClues.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboBoxClues.FormattingEnabled = True
    Me.ComboBoxClues.ItemHeight = 17
    Me.ComboBoxClues.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2, Me.ComboItem3})
    Me.ComboBoxClues.Location = New System.Drawing.Point(22, 96)
    Me.ComboBoxClues.Name = "ComboBoxClues"
    Me.ComboBoxClues.Size = New System.Drawing.Size(115, 23)
    Me.ComboBoxClues.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBoxClues.TabIndex = 4
    '
    'ComboItem1
    '
    Me.ComboItem1.Text = "Clues 1"
    '
    'ComboItem2
    '
    Me.ComboItem2.Text = "Clues 2"
    '
    'ComboItem3
    '
    Me.ComboItem3.Text = "Clues 3"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Location = New System.Drawing.Point(19, 78)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(84, 15)
    Me.Label13.TabIndex = 3
    Me.Label13.Text = "Select clue set:"
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.Label18.Location = New System.Drawing.Point(19, 19)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(117, 15)
    Me.Label18.TabIndex = 0
    Me.Label18.Text = "Select file for import:"
    '
    'ButtonFile
    '
    Me.ButtonFile.BackColor = System.Drawing.SystemColors.Control
    Me.ButtonFile.Image = Global.ZallaLor.SchoolhouseBingo3.My.Resources.Resources.Folder_Open
    Me.ButtonFile.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.ButtonFile.Location = New System.Drawing.Point(543, 33)
    Me.ButtonFile.Name = "ButtonFile"
    Me.ButtonFile.Size = New System.Drawing.Size(30, 31)
    Me.ButtonFile.TabIndex = 2
    Me.ButtonFile.UseVisualStyleBackColor = False
    '
    'TextBoxFile
    '
    Me.TextBoxFile.Location = New System.Drawing.Point(22, 37)
    Me.TextBoxFile.MaxLength = 300
    Me.TextBoxFile.Name = "TextBoxFile"
    Me.TextBoxFile.Size = New System.Drawing.Size(515, 23)
    Me.TextBoxFile.TabIndex = 1
    '
    'PanelIntro
    '
    Me.PanelIntro.CanvasColor = System.Drawing.SystemColors.Control
    Me.PanelIntro.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.PanelIntro.Controls.Add(Me.LabelIntroText)
    Me.PanelIntro.Controls.Add(Me.LabelIntroTitle)
    Me.PanelIntro.DisabledBackColor = System.Drawing.Color.Empty
    Me.PanelIntro.Dock = System.Windows.Forms.DockStyle.Top
    Me.PanelIntro.Location = New System.Drawing.Point(8, 8)
    Me.PanelIntro.Name = "PanelIntro"
    Me.PanelIntro.Padding = New System.Windows.Forms.Padding(8, 0, 8, 8)
    Me.PanelIntro.Size = New System.Drawing.Size(592, 106)
    Me.PanelIntro.Style.BackColor1.Color = System.Drawing.Color.WhiteSmoke
    Me.PanelIntro.Style.BackColor2.Color = System.Drawing.Color.WhiteSmoke
    Me.PanelIntro.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.PanelIntro.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelTitleBorder
    Me.PanelIntro.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
    Me.PanelIntro.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.PanelIntro.Style.GradientAngle = 90
    Me.PanelIntro.TabIndex = 0
    '
    'LabelIntroText
    '
    Me.LabelIntroText.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelIntroText.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LabelIntroText.Location = New System.Drawing.Point(8, 32)
    Me.LabelIntroText.Name = "LabelIntroText"
    Me.LabelIntroText.Size = New System.Drawing.Size(576, 66)
    Me.LabelIntroText.TabIndex = 1
    Me.LabelIntroText.Text = resources.GetString("LabelIntroText.Text")
    Me.LabelIntroText.TextLineAlignment = System.Drawing.StringAlignment.Near
    Me.LabelIntroText.WordWrap = True
    '
    'LabelIntroTitle
    '
    Me.LabelIntroTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelIntroTitle.Dock = System.Windows.Forms.DockStyle.Top
    Me.LabelIntroTitle.Location = New System.Drawing.Point(8, 0)
    Me.LabelIntroTitle.Name = "LabelIntroTitle"
    Me.LabelIntroTitle.Size = New System.Drawing.Size(576, 32)
    Me.LabelIntroTitle.TabIndex = 0
    Me.LabelIntroTitle.Text = "Import Vocabulary Worksheet Factory Word List"
    '
    'FormImportWordlist
    '
    Me.AcceptButton = Me.ButtonOk
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.CancelButton = Me.ButtonCancel
    Me.ClientSize = New System.Drawing.Size(608, 316)
    Me.Controls.Add(Me.PanelEx1)
    Me.Controls.Add(Me.ButtonOk)
    Me.Controls.Add(Me.ButtonCancel)
    Me.Controls.Add(Me.PanelIntro)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FormImportWordlist"
    Me.Padding = New System.Windows.Forms.Padding(8)
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Import"
    Me.PanelEx1.ResumeLayout(False)
    Me.PanelEx1.PerformLayout()
    Me.PanelIntro.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ButtonOk As System.Windows.Forms.Button
  Friend WithEvents ButtonCancel As System.Windows.Forms.Button
  Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
  Friend WithEvents ComboBoxClues As DevComponents.DotNetBar.Controls.ComboBoxEx
  Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
  Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
  Friend WithEvents ComboItem3 As DevComponents.Editors.ComboItem
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents ButtonFile As System.Windows.Forms.Button
  Friend WithEvents TextBoxFile As System.Windows.Forms.TextBox
  Friend WithEvents PanelIntro As DevComponents.DotNetBar.PanelEx
  Friend WithEvents LabelIntroTitle As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelIntroText As DevComponents.DotNetBar.LabelX
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
