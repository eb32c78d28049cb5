<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSpellCheck
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ButtonIgnore As System.Windows.Forms.Button
    Friend WithEvents ButtonIgnoreAll As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonChange As System.Windows.Forms.Button
    Friend WithEvents ButtonChangeAll As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ListBoxSuggestions As System.Windows.Forms.ListBox
    Friend WithEvents LabelSuggestions As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents LabelCheck As System.Windows.Forms.Label

    'Required by the Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListBoxSuggestions = New System.Windows.Forms.ListBox()
        Me.ButtonIgnore = New System.Windows.Forms.Button()
        Me.ButtonIgnoreAll = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonChange = New System.Windows.Forms.Button()
        Me.ButtonChangeAll = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelSuggestions = New System.Windows.Forms.Label()
        Me.LabelCheck = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBoxCheck = New System.Windows.Forms.RichTextBox()
        Me.ButtonResume = New System.Windows.Forms.Button()
        Me.ButtonOptions = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxSuggestions
        '
        Me.ListBoxSuggestions.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ListBoxSuggestions.IntegralHeight = False
        Me.ListBoxSuggestions.ItemHeight = 15
        Me.ListBoxSuggestions.Location = New System.Drawing.Point(14, 142)
        Me.ListBoxSuggestions.Name = "ListBoxSuggestions"
        Me.ListBoxSuggestions.ScrollAlwaysVisible = True
        Me.ListBoxSuggestions.Size = New System.Drawing.Size(313, 91)
        Me.ListBoxSuggestions.TabIndex = 9
        '
        'ButtonIgnore
        '
        Me.ButtonIgnore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonIgnore.Location = New System.Drawing.Point(345, 25)
        Me.ButtonIgnore.Name = "ButtonIgnore"
        Me.ButtonIgnore.Size = New System.Drawing.Size(113, 27)
        Me.ButtonIgnore.TabIndex = 0
        Me.ButtonIgnore.Text = "Ignore &Once"
        '
        'ButtonIgnoreAll
        '
        Me.ButtonIgnoreAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonIgnoreAll.Location = New System.Drawing.Point(345, 58)
        Me.ButtonIgnoreAll.Name = "ButtonIgnoreAll"
        Me.ButtonIgnoreAll.Size = New System.Drawing.Size(113, 27)
        Me.ButtonIgnoreAll.TabIndex = 1
        Me.ButtonIgnoreAll.Text = "Ignore &All"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAdd.Location = New System.Drawing.Point(345, 90)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(113, 27)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.Text = "Add to &Dictionary"
        '
        'ButtonChange
        '
        Me.ButtonChange.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonChange.Location = New System.Drawing.Point(345, 142)
        Me.ButtonChange.Name = "ButtonChange"
        Me.ButtonChange.Size = New System.Drawing.Size(113, 27)
        Me.ButtonChange.TabIndex = 3
        Me.ButtonChange.Text = "Cha&nge"
        '
        'ButtonChangeAll
        '
        Me.ButtonChangeAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonChangeAll.Location = New System.Drawing.Point(345, 174)
        Me.ButtonChangeAll.Name = "ButtonChangeAll"
        Me.ButtonChangeAll.Size = New System.Drawing.Size(113, 27)
        Me.ButtonChangeAll.TabIndex = 4
        Me.ButtonChangeAll.Text = "Chan&ge All"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonCancel.Location = New System.Drawing.Point(345, 264)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(113, 27)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "&Cancel"
        '
        'LabelSuggestions
        '
        Me.LabelSuggestions.AutoSize = True
        Me.LabelSuggestions.Location = New System.Drawing.Point(10, 123)
        Me.LabelSuggestions.Name = "LabelSuggestions"
        Me.LabelSuggestions.Size = New System.Drawing.Size(74, 15)
        Me.LabelSuggestions.TabIndex = 8
        Me.LabelSuggestions.Text = "Suggestions:"
        '
        'LabelCheck
        '
        Me.LabelCheck.AutoSize = True
        Me.LabelCheck.BackColor = System.Drawing.Color.Transparent
        Me.LabelCheck.Location = New System.Drawing.Point(10, 7)
        Me.LabelCheck.Name = "LabelCheck"
        Me.LabelCheck.Size = New System.Drawing.Size(32, 15)
        Me.LabelCheck.TabIndex = 7
        Me.LabelCheck.Text = "Text:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Controls.Add(Me.TextBoxCheck)
        Me.Panel1.Location = New System.Drawing.Point(14, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel1.Size = New System.Drawing.Size(315, 90)
        Me.Panel1.TabIndex = 7
        '
        'TextBoxCheck
        '
        Me.TextBoxCheck.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBoxCheck.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCheck.Location = New System.Drawing.Point(1, 1)
        Me.TextBoxCheck.Name = "TextBoxCheck"
        Me.TextBoxCheck.Size = New System.Drawing.Size(313, 88)
        Me.TextBoxCheck.TabIndex = 0
        Me.TextBoxCheck.Text = ""
        '
        'ButtonResume
        '
        Me.ButtonResume.Enabled = False
        Me.ButtonResume.Location = New System.Drawing.Point(345, 207)
        Me.ButtonResume.Name = "ButtonResume"
        Me.ButtonResume.Size = New System.Drawing.Size(113, 27)
        Me.ButtonResume.TabIndex = 5
        Me.ButtonResume.Text = "&Resume"
        Me.ButtonResume.UseVisualStyleBackColor = True
        '
        'ButtonOptions
        '
        Me.ButtonOptions.Location = New System.Drawing.Point(14, 264)
        Me.ButtonOptions.Name = "ButtonOptions"
        Me.ButtonOptions.Size = New System.Drawing.Size(87, 27)
        Me.ButtonOptions.TabIndex = 10
        Me.ButtonOptions.Text = "Options..."
        Me.ButtonOptions.UseVisualStyleBackColor = True
        '
        'FormSpellCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(471, 305)
        Me.Controls.Add(Me.ButtonOptions)
        Me.Controls.Add(Me.ButtonResume)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabelCheck)
        Me.Controls.Add(Me.LabelSuggestions)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonChangeAll)
        Me.Controls.Add(Me.ButtonChange)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonIgnoreAll)
        Me.Controls.Add(Me.ButtonIgnore)
        Me.Controls.Add(Me.ListBoxSuggestions)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSpellCheck"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Spelling"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxCheck As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonResume As System.Windows.Forms.Button
    Friend WithEvents ButtonOptions As System.Windows.Forms.Button
End Class
