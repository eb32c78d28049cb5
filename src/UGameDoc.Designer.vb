<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UGameDoc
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
        Me.TabControlViews = New DevComponents.DotNetBar.SuperTabControl()
        Me.TabControlPanelData = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.TabItemDataView = New DevComponents.DotNetBar.SuperTabItem()
        Me.TabControlPanelCall = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.TabItemCallView = New DevComponents.DotNetBar.SuperTabItem()
        Me.TabControlPanelCard = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.TabItemCardView = New DevComponents.DotNetBar.SuperTabItem()
        CType(Me.TabControlViews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlViews.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlViews
        '
        Me.TabControlViews.BackColor = System.Drawing.Color.White
        Me.TabControlViews.CloseButtonOnTabsAlwaysDisplayed = False
        '
        '
        '
        '
        '
        '
        Me.TabControlViews.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.TabControlViews.ControlBox.MenuBox.Name = ""
        Me.TabControlViews.ControlBox.Name = ""
        Me.TabControlViews.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabControlViews.ControlBox.MenuBox, Me.TabControlViews.ControlBox.CloseBox})
        Me.TabControlViews.ControlBox.Visible = False
        Me.TabControlViews.Controls.Add(Me.TabControlPanelData)
        Me.TabControlViews.Controls.Add(Me.TabControlPanelCall)
        Me.TabControlViews.Controls.Add(Me.TabControlPanelCard)
        Me.TabControlViews.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlViews.ForeColor = System.Drawing.Color.Black
        Me.TabControlViews.Location = New System.Drawing.Point(0, 0)
        Me.TabControlViews.Name = "TabControlViews"
        Me.TabControlViews.ReorderTabsEnabled = False
        Me.TabControlViews.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TabControlViews.SelectedTabIndex = 0
        Me.TabControlViews.Size = New System.Drawing.Size(1050, 1038)
        Me.TabControlViews.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlViews.TabIndex = 0
        Me.TabControlViews.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabItemDataView, Me.TabItemCardView, Me.TabItemCallView})
        Me.TabControlViews.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        '
        'TabControlPanelData
        '
        Me.TabControlPanelData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanelData.Location = New System.Drawing.Point(0, 23)
        Me.TabControlPanelData.Name = "TabControlPanelData"
        Me.TabControlPanelData.Size = New System.Drawing.Size(1050, 1015)
        Me.TabControlPanelData.TabIndex = 1
        Me.TabControlPanelData.TabItem = Me.TabItemDataView
        '
        'TabItemDataView
        '
        Me.TabItemDataView.AttachedControl = Me.TabControlPanelData
        Me.TabItemDataView.GlobalItem = False
        Me.TabItemDataView.Name = "TabItemDataView"
        Me.TabItemDataView.Text = "Data View"
        '
        'TabControlPanelCall
        '
        Me.TabControlPanelCall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanelCall.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanelCall.Name = "TabControlPanelCall"
        Me.TabControlPanelCall.Size = New System.Drawing.Size(1050, 1038)
        Me.TabControlPanelCall.TabIndex = 0
        Me.TabControlPanelCall.TabItem = Me.TabItemCallView
        '
        'TabItemCallView
        '
        Me.TabItemCallView.AttachedControl = Me.TabControlPanelCall
        Me.TabItemCallView.GlobalItem = False
        Me.TabItemCallView.Name = "TabItemCallView"
        Me.TabItemCallView.Text = "Call Sheet View"
        '
        'TabControlPanelCard
        '
        Me.TabControlPanelCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanelCard.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanelCard.Name = "TabControlPanelCard"
        Me.TabControlPanelCard.Size = New System.Drawing.Size(1050, 1038)
        Me.TabControlPanelCard.TabIndex = 0
        Me.TabControlPanelCard.TabItem = Me.TabItemCardView
        '
        'TabItemCardView
        '
        Me.TabItemCardView.AttachedControl = Me.TabControlPanelCard
        Me.TabItemCardView.GlobalItem = False
        Me.TabItemCardView.Name = "TabItemCardView"
        Me.TabItemCardView.Text = "Card Sheet View"
        '
        'UGameDoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.TabControlViews)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "UGameDoc"
        Me.Size = New System.Drawing.Size(1050, 1038)
        CType(Me.TabControlViews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlViews.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControlViews As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents TabControlPanelData As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItemDataView As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabControlPanelCard As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItemCardView As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabControlPanelCall As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItemCallView As DevComponents.DotNetBar.SuperTabItem

End Class
