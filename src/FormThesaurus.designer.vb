<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormThesaurus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormThesaurus))
        Me.ButtonDone = New System.Windows.Forms.Button()
        Me.ListBoxMeanings = New System.Windows.Forms.ListBox()
        Me.ListBoxSynonyms = New System.Windows.Forms.ListBox()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.TextBoxSelection = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonSearch = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonCopy = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'ButtonDone
        '
        Me.ButtonDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDone.Location = New System.Drawing.Point(422, 216)
        Me.ButtonDone.Name = "ButtonDone"
        Me.ButtonDone.Size = New System.Drawing.Size(87, 27)
        Me.ButtonDone.TabIndex = 10
        Me.ButtonDone.Text = "&Done"
        Me.ButtonDone.UseVisualStyleBackColor = True
        '
        'ListBoxMeanings
        '
        Me.ListBoxMeanings.FormattingEnabled = True
        Me.ListBoxMeanings.IntegralHeight = False
        Me.ListBoxMeanings.ItemHeight = 15
        Me.ListBoxMeanings.Location = New System.Drawing.Point(14, 87)
        Me.ListBoxMeanings.Name = "ListBoxMeanings"
        Me.ListBoxMeanings.Size = New System.Drawing.Size(237, 109)
        Me.ListBoxMeanings.TabIndex = 7
        '
        'ListBoxSynonyms
        '
        Me.ListBoxSynonyms.FormattingEnabled = True
        Me.ListBoxSynonyms.IntegralHeight = False
        Me.ListBoxSynonyms.ItemHeight = 15
        Me.ListBoxSynonyms.Location = New System.Drawing.Point(272, 87)
        Me.ListBoxSynonyms.Name = "ListBoxSynonyms"
        Me.ListBoxSynonyms.Size = New System.Drawing.Size(237, 109)
        Me.ListBoxSynonyms.TabIndex = 9
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.Location = New System.Drawing.Point(14, 29)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(196, 23)
        Me.TextBoxSearch.TabIndex = 1
        '
        'TextBoxSelection
        '
        Me.TextBoxSelection.BackColor = System.Drawing.Color.White
        Me.TextBoxSelection.Location = New System.Drawing.Point(272, 29)
        Me.TextBoxSelection.Name = "TextBoxSelection"
        Me.TextBoxSelection.ReadOnly = True
        Me.TextBoxSelection.Size = New System.Drawing.Size(196, 23)
        Me.TextBoxSelection.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Search for:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(269, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Selection:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Meanings:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(269, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Synonyms:"
        '
        'ButtonSearch
        '
        Me.ButtonSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonSearch.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonSearch.Image = CType(resources.GetObject("ButtonSearch.Image"), System.Drawing.Image)
        Me.ButtonSearch.Location = New System.Drawing.Point(218, 23)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(31, 29)
        Me.ButtonSearch.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonSearch.TabIndex = 11
        '
        'ButtonCopy
        '
        Me.ButtonCopy.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonCopy.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonCopy.Image = My.Resources.Resources.Copy16
        Me.ButtonCopy.Location = New System.Drawing.Point(476, 23)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(31, 29)
        Me.ButtonCopy.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonCopy.TabIndex = 12
        '
        'FormThesaurus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonDone
        Me.ClientSize = New System.Drawing.Size(525, 256)
        Me.Controls.Add(Me.ButtonCopy)
        Me.Controls.Add(Me.ButtonSearch)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxSelection)
        Me.Controls.Add(Me.TextBoxSearch)
        Me.Controls.Add(Me.ListBoxSynonyms)
        Me.Controls.Add(Me.ListBoxMeanings)
        Me.Controls.Add(Me.ButtonDone)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormThesaurus"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Thesaurus"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonDone As System.Windows.Forms.Button
    Friend WithEvents ListBoxMeanings As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxSynonyms As System.Windows.Forms.ListBox
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSelection As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonCopy As DevComponents.DotNetBar.ButtonX

End Class
