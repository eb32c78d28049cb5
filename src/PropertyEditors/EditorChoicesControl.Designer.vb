Namespace PropertyEditors

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class EditorChoicesControl
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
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
            Me.checkList = New System.Windows.Forms.CheckedListBox()
            Me.ButtonOk = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'checkList
            '
            Me.checkList.CheckOnClick = True
            Me.checkList.Dock = System.Windows.Forms.DockStyle.Fill
            Me.checkList.FormattingEnabled = True
            Me.checkList.IntegralHeight = False
            Me.checkList.Location = New System.Drawing.Point(2, 2)
            Me.checkList.Name = "checkList"
            Me.checkList.Size = New System.Drawing.Size(146, 149)
            Me.checkList.TabIndex = 0
            '
            'ButtonOk
            '
            Me.ButtonOk.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ButtonOk.Location = New System.Drawing.Point(2, 151)
            Me.ButtonOk.Name = "ButtonOk"
            Me.ButtonOk.Size = New System.Drawing.Size(146, 27)
            Me.ButtonOk.TabIndex = 1
            Me.ButtonOk.Text = "OK"
            Me.ButtonOk.UseVisualStyleBackColor = True
            '
            'EditorChoicesControl
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.Controls.Add(Me.checkList)
            Me.Controls.Add(Me.ButtonOk)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Name = "EditorChoicesControl"
            Me.Padding = New System.Windows.Forms.Padding(2)
            Me.Size = New System.Drawing.Size(150, 180)
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents checkList As System.Windows.Forms.CheckedListBox
        Friend WithEvents ButtonOk As System.Windows.Forms.Button

    End Class

End Namespace
