<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormApplicationTesting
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
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.CheckBoxGenerateError = New System.Windows.Forms.CheckBox
        Me.CheckBoxPositionApp = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(178, 279)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(87, 27)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(271, 279)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(87, 27)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'CheckBoxGenerateError
        '
        Me.CheckBoxGenerateError.AutoSize = True
        Me.CheckBoxGenerateError.Location = New System.Drawing.Point(29, 29)
        Me.CheckBoxGenerateError.Name = "CheckBoxGenerateError"
        Me.CheckBoxGenerateError.Size = New System.Drawing.Size(117, 19)
        Me.CheckBoxGenerateError.TabIndex = 2
        Me.CheckBoxGenerateError.Text = "Generate an error"
        Me.CheckBoxGenerateError.UseVisualStyleBackColor = True
        '
        'CheckBoxPositionApp
        '
        Me.CheckBoxPositionApp.AutoSize = True
        Me.CheckBoxPositionApp.Location = New System.Drawing.Point(29, 65)
        Me.CheckBoxPositionApp.Name = "CheckBoxPositionApp"
        Me.CheckBoxPositionApp.Size = New System.Drawing.Size(210, 19)
        Me.CheckBoxPositionApp.TabIndex = 3
        Me.CheckBoxPositionApp.Text = "Position application for screen cast"
        Me.CheckBoxPositionApp.UseVisualStyleBackColor = True
        '
        'FormApplicationTesting
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(370, 318)
        Me.Controls.Add(Me.CheckBoxPositionApp)
        Me.Controls.Add(Me.CheckBoxGenerateError)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormApplicationTesting"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Testing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents CheckBoxGenerateError As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxPositionApp As System.Windows.Forms.CheckBox
End Class
