<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPictureEditor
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
        Me.PanelImage = New System.Windows.Forms.Panel
        Me.PictureBoxImage = New System.Windows.Forms.PictureBox
        Me.FlowLayoutPanelTools = New System.Windows.Forms.FlowLayoutPanel
        Me.ButtonOpen = New System.Windows.Forms.Button
        Me.ButtonPaste = New System.Windows.Forms.Button
        Me.ButtonClear = New System.Windows.Forms.Button
        Me.ButtonResize = New System.Windows.Forms.Button
        Me.ButtonOptions = New System.Windows.Forms.Button
        Me.ButtonHelp = New System.Windows.Forms.Button
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.LabelSize = New System.Windows.Forms.Label
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.PanelImage.SuspendLayout()
        CType(Me.PictureBoxImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanelTools.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelImage
        '
        Me.PanelImage.AutoScroll = True
        Me.PanelImage.BackColor = System.Drawing.Color.White
        Me.PanelImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelImage.Controls.Add(Me.PictureBoxImage)
        Me.PanelImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelImage.Location = New System.Drawing.Point(5, 40)
        Me.PanelImage.Name = "PanelImage"
        Me.PanelImage.Size = New System.Drawing.Size(574, 271)
        Me.PanelImage.TabIndex = 1
        '
        'PictureBoxImage
        '
        Me.PictureBoxImage.Location = New System.Drawing.Point(10, 10)
        Me.PictureBoxImage.Name = "PictureBoxImage"
        Me.PictureBoxImage.Size = New System.Drawing.Size(10, 10)
        Me.PictureBoxImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxImage.TabIndex = 0
        Me.PictureBoxImage.TabStop = False
        '
        'FlowLayoutPanelTools
        '
        Me.FlowLayoutPanelTools.AutoSize = True
        Me.FlowLayoutPanelTools.Controls.Add(Me.ButtonOpen)
        Me.FlowLayoutPanelTools.Controls.Add(Me.ButtonPaste)
        Me.FlowLayoutPanelTools.Controls.Add(Me.ButtonClear)
        Me.FlowLayoutPanelTools.Controls.Add(Me.ButtonResize)
        Me.FlowLayoutPanelTools.Controls.Add(Me.ButtonOptions)
        Me.FlowLayoutPanelTools.Controls.Add(Me.ButtonHelp)
        Me.FlowLayoutPanelTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanelTools.Location = New System.Drawing.Point(5, 5)
        Me.FlowLayoutPanelTools.Name = "FlowLayoutPanelTools"
        Me.FlowLayoutPanelTools.Size = New System.Drawing.Size(574, 35)
        Me.FlowLayoutPanelTools.TabIndex = 0
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(87, 27)
        Me.ButtonOpen.TabIndex = 0
        Me.ButtonOpen.Text = "Open..."
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonPaste
        '
        Me.ButtonPaste.Name = "ButtonPaste"
        Me.ButtonPaste.Size = New System.Drawing.Size(87, 27)
        Me.ButtonPaste.TabIndex = 1
        Me.ButtonPaste.Text = "Paste"
        Me.ButtonPaste.UseVisualStyleBackColor = True
        '
        'ButtonClear
        '
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(87, 27)
        Me.ButtonClear.TabIndex = 2
        Me.ButtonClear.Text = "Clear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'ButtonResize
        '
        Me.ButtonResize.Name = "ButtonResize"
        Me.ButtonResize.Size = New System.Drawing.Size(87, 27)
        Me.ButtonResize.TabIndex = 3
        Me.ButtonResize.Text = "Resize..."
        Me.ButtonResize.UseVisualStyleBackColor = True
        '
        'ButtonOptions
        '
        Me.ButtonOptions.Name = "ButtonOptions"
        Me.ButtonOptions.Size = New System.Drawing.Size(87, 27)
        Me.ButtonOptions.TabIndex = 4
        Me.ButtonOptions.Text = "Options..."
        Me.ButtonOptions.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(87, 27)
        Me.ButtonHelp.TabIndex = 5
        Me.ButtonHelp.Text = "Help"
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.LabelSize)
        Me.PanelBottom.Controls.Add(Me.ButtonOk)
        Me.PanelBottom.Controls.Add(Me.ButtonCancel)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(5, 311)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(574, 40)
        Me.PanelBottom.TabIndex = 2
        '
        'LabelSize
        '
        Me.LabelSize.AutoSize = True
        Me.LabelSize.Location = New System.Drawing.Point(3, 15)
        Me.LabelSize.Name = "LabelSize"
        Me.LabelSize.Size = New System.Drawing.Size(70, 15)
        Me.LabelSize.TabIndex = 0
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(393, 9)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(87, 27)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(487, 9)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(87, 27)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormPictureEditor
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(584, 356)
        Me.Controls.Add(Me.PanelImage)
        Me.Controls.Add(Me.FlowLayoutPanelTools)
        Me.Controls.Add(Me.PanelBottom)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 300)
        Me.Name = "FormPictureEditor"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Picture Editor"
        Me.PanelImage.ResumeLayout(False)
        Me.PanelImage.PerformLayout()
        CType(Me.PictureBoxImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanelTools.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelImage As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxImage As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanelTools As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents ButtonPaste As System.Windows.Forms.Button
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ButtonResize As System.Windows.Forms.Button
    Friend WithEvents ButtonOptions As System.Windows.Forms.Button
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents LabelSize As System.Windows.Forms.Label
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
