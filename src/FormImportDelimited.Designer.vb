<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImportDelimited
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxFile = New System.Windows.Forms.TextBox
        Me.ButtonFile = New System.Windows.Forms.Button
        Me.GroupBoxDelimiter = New System.Windows.Forms.GroupBox
        Me.RadioButtonTab = New System.Windows.Forms.RadioButton
        Me.RadioButtonComma = New System.Windows.Forms.RadioButton
        Me.RadioButtonSemicolon = New System.Windows.Forms.RadioButton
        Me.RadioButtonOther = New System.Windows.Forms.RadioButton
        Me.TextBoxOther = New System.Windows.Forms.TextBox
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.GroupBoxDelimiter.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Text file with one answer and clue on each line:"
        '
        'TextBoxFile
        '
        Me.TextBoxFile.Location = New System.Drawing.Point(12, 34)
        Me.TextBoxFile.MaxLength = 300
        Me.TextBoxFile.Name = "TextBoxFile"
        Me.TextBoxFile.Size = New System.Drawing.Size(370, 23)
        Me.TextBoxFile.TabIndex = 1
        '
        'ButtonFile
        '
        Me.ButtonFile.Image = Global.ZallaLor.SchoolhouseBingo3.My.Resources.Resources.Folder_Open
        Me.ButtonFile.Location = New System.Drawing.Point(388, 30)
        Me.ButtonFile.Name = "ButtonFile"
        Me.ButtonFile.Size = New System.Drawing.Size(34, 31)
        Me.ButtonFile.TabIndex = 2
        Me.ButtonFile.UseVisualStyleBackColor = True
        '
        'GroupBoxDelimiter
        '
        Me.GroupBoxDelimiter.Controls.Add(Me.RadioButtonTab)
        Me.GroupBoxDelimiter.Controls.Add(Me.RadioButtonComma)
        Me.GroupBoxDelimiter.Controls.Add(Me.RadioButtonSemicolon)
        Me.GroupBoxDelimiter.Controls.Add(Me.RadioButtonOther)
        Me.GroupBoxDelimiter.Controls.Add(Me.TextBoxOther)
        Me.GroupBoxDelimiter.Location = New System.Drawing.Point(12, 72)
        Me.GroupBoxDelimiter.Name = "GroupBoxDelimiter"
        Me.GroupBoxDelimiter.Size = New System.Drawing.Size(410, 80)
        Me.GroupBoxDelimiter.TabIndex = 3
        Me.GroupBoxDelimiter.TabStop = False
        Me.GroupBoxDelimiter.Text = "Separator between answer and clue"
        '
        'RadioButtonTab
        '
        Me.RadioButtonTab.AutoSize = True
        Me.RadioButtonTab.Checked = True
        Me.RadioButtonTab.Location = New System.Drawing.Point(14, 24)
        Me.RadioButtonTab.Name = "RadioButtonTab"
        Me.RadioButtonTab.Size = New System.Drawing.Size(44, 19)
        Me.RadioButtonTab.TabIndex = 0
        Me.RadioButtonTab.TabStop = True
        Me.RadioButtonTab.Text = "Tab"
        Me.RadioButtonTab.UseVisualStyleBackColor = True
        '
        'RadioButtonComma
        '
        Me.RadioButtonComma.AutoSize = True
        Me.RadioButtonComma.Location = New System.Drawing.Point(100, 24)
        Me.RadioButtonComma.Name = "RadioButtonComma"
        Me.RadioButtonComma.Size = New System.Drawing.Size(67, 19)
        Me.RadioButtonComma.TabIndex = 1
        Me.RadioButtonComma.Text = "Comma"
        Me.RadioButtonComma.UseVisualStyleBackColor = True
        '
        'RadioButtonSemicolon
        '
        Me.RadioButtonSemicolon.AutoSize = True
        Me.RadioButtonSemicolon.Location = New System.Drawing.Point(200, 24)
        Me.RadioButtonSemicolon.Name = "RadioButtonSemicolon"
        Me.RadioButtonSemicolon.Size = New System.Drawing.Size(80, 19)
        Me.RadioButtonSemicolon.TabIndex = 2
        Me.RadioButtonSemicolon.Text = "Semicolon"
        Me.RadioButtonSemicolon.UseVisualStyleBackColor = True
        '
        'RadioButtonOther
        '
        Me.RadioButtonOther.AutoSize = True
        Me.RadioButtonOther.Location = New System.Drawing.Point(14, 50)
        Me.RadioButtonOther.Name = "RadioButtonOther"
        Me.RadioButtonOther.Size = New System.Drawing.Size(58, 19)
        Me.RadioButtonOther.TabIndex = 3
        Me.RadioButtonOther.Text = "Other:"
        Me.RadioButtonOther.UseVisualStyleBackColor = True
        '
        'TextBoxOther
        '
        Me.TextBoxOther.Location = New System.Drawing.Point(100, 48)
        Me.TextBoxOther.MaxLength = 5
        Me.TextBoxOther.Name = "TextBoxOther"
        Me.TextBoxOther.Size = New System.Drawing.Size(60, 23)
        Me.TextBoxOther.TabIndex = 4
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(241, 166)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(87, 27)
        Me.ButtonOk.TabIndex = 4
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(335, 166)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(87, 27)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormImportDelimited
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(434, 205)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxFile)
        Me.Controls.Add(Me.ButtonFile)
        Me.Controls.Add(Me.GroupBoxDelimiter)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImportDelimited"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Text"
        Me.GroupBoxDelimiter.ResumeLayout(False)
        Me.GroupBoxDelimiter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFile As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDelimiter As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonTab As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonComma As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSemicolon As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOther As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxOther As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
