<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExceptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExceptions))
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxEmail = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.LinkLabelSupport = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxAdditional = New System.Windows.Forms.TextBox
        Me.ButtonCopy = New System.Windows.Forms.Button
        Me.ButtonSend = New System.Windows.Forms.Button
        Me.ButtonDoNotSend = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ButtonViewReport = New System.Windows.Forms.Button
        Me.LabelSubTitle = New System.Windows.Forms.Label
        Me.LabelTitle = New System.Windows.Forms.Label
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(8, 350)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Email address (optional):"
        '
        'TextBoxEmail
        '
        Me.TextBoxEmail.Location = New System.Drawing.Point(197, 350)
        Me.TextBoxEmail.MaxLength = 200
        Me.TextBoxEmail.Name = "TextBoxEmail"
        Me.TextBoxEmail.Size = New System.Drawing.Size(357, 23)
        Me.TextBoxEmail.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(169, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(386, 96)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'LinkLabelSupport
        '
        Me.LinkLabelSupport.AutoSize = True
        Me.LinkLabelSupport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LinkLabelSupport.LinkColor = System.Drawing.Color.RoyalBlue
        Me.LinkLabelSupport.Location = New System.Drawing.Point(194, 376)
        Me.LinkLabelSupport.Name = "LinkLabelSupport"
        Me.LinkLabelSupport.Size = New System.Drawing.Size(216, 15)
        Me.LinkLabelSupport.TabIndex = 10
        Me.LinkLabelSupport.TabStop = True
        Me.LinkLabelSupport.Text = "E-mail: support@helpdesk.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Additional information (optional):"
        '
        'TextBoxAdditional
        '
        Me.TextBoxAdditional.Location = New System.Drawing.Point(197, 270)
        Me.TextBoxAdditional.MaxLength = 1000
        Me.TextBoxAdditional.Multiline = True
        Me.TextBoxAdditional.Name = "TextBoxAdditional"
        Me.TextBoxAdditional.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxAdditional.Size = New System.Drawing.Size(357, 72)
        Me.TextBoxAdditional.TabIndex = 7
        '
        'ButtonCopy
        '
        Me.ButtonCopy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonCopy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonCopy.Location = New System.Drawing.Point(280, 410)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(87, 27)
        Me.ButtonCopy.TabIndex = 11
        Me.ButtonCopy.Text = "C&opy"
        Me.ButtonCopy.UseVisualStyleBackColor = True
        '
        'ButtonSend
        '
        Me.ButtonSend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonSend.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonSend.Location = New System.Drawing.Point(374, 410)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(87, 27)
        Me.ButtonSend.TabIndex = 13
        Me.ButtonSend.Text = "&Send"
        Me.ButtonSend.UseVisualStyleBackColor = True
        '
        'ButtonDoNotSend
        '
        Me.ButtonDoNotSend.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDoNotSend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDoNotSend.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonDoNotSend.Location = New System.Drawing.Point(469, 410)
        Me.ButtonDoNotSend.Name = "ButtonDoNotSend"
        Me.ButtonDoNotSend.Size = New System.Drawing.Size(87, 27)
        Me.ButtonDoNotSend.TabIndex = 12
        Me.ButtonDoNotSend.Text = "&Cancel"
        Me.ButtonDoNotSend.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(547, 82)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.kitten
        Me.PictureBox2.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(154, 134)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        '
        'ButtonViewReport
        '
        Me.ButtonViewReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonViewReport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonViewReport.Location = New System.Drawing.Point(185, 410)
        Me.ButtonViewReport.Name = "ButtonViewReport"
        Me.ButtonViewReport.Size = New System.Drawing.Size(87, 27)
        Me.ButtonViewReport.TabIndex = 19
        Me.ButtonViewReport.Text = "&View"
        Me.ButtonViewReport.UseVisualStyleBackColor = True
        '
        'LabelSubTitle
        '
        Me.LabelSubTitle.AutoSize = True
        Me.LabelSubTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelSubTitle.Location = New System.Drawing.Point(6, 149)
        Me.LabelSubTitle.Name = "LabelSubTitle"
        Me.LabelSubTitle.Size = New System.Drawing.Size(181, 15)
        Me.LabelSubTitle.TabIndex = 19
        Me.LabelSubTitle.Text = "Please tell us about this problem."
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTitle.Location = New System.Drawing.Point(167, 8)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(184, 15)
        Me.LabelTitle.TabIndex = 18
        Me.LabelTitle.Text = "Oops, sorry, there's been an error!"
        '
        'FormExceptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonDoNotSend
        Me.ClientSize = New System.Drawing.Size(565, 444)
        Me.Controls.Add(Me.ButtonViewReport)
        Me.Controls.Add(Me.ButtonCopy)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelSubTitle)
        Me.Controls.Add(Me.TextBoxEmail)
        Me.Controls.Add(Me.ButtonSend)
        Me.Controls.Add(Me.LinkLabelSupport)
        Me.Controls.Add(Me.LabelTitle)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ButtonDoNotSend)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.TextBoxAdditional)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormExceptions"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schoolhouse Bingo"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAdditional As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCopy As System.Windows.Forms.Button
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents ButtonDoNotSend As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSubTitle As System.Windows.Forms.Label
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ButtonViewReport As System.Windows.Forms.Button
End Class
