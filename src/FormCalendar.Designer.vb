<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCalendar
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
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.MonthCalendarAdv2 = New DevComponents.Editors.DateTimeAdv.MonthCalendarAdv
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.PanelEx1.Controls.Add(Me.MonthCalendarAdv2)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(435, 432)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.SystemColors.InactiveCaption
        Me.PanelEx1.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        '
        'MonthCalendarAdv2
        '
        Me.MonthCalendarAdv2.AnnuallyMarkedDates = New Date(-1) {}
        Me.MonthCalendarAdv2.BackColor = System.Drawing.Color.Transparent
        Me.MonthCalendarAdv2.BackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.MonthCalendarAdv2.CommandsBackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.MonthCalendarAdv2.ContainerControlProcessDialogKey = True
        Me.MonthCalendarAdv2.DaySize = New System.Drawing.Size(30, 24)
        Me.MonthCalendarAdv2.DisplayMonth = New Date(2010, 4, 3, 0, 0, 0, 0)
        Me.MonthCalendarAdv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonthCalendarAdv2.Location = New System.Drawing.Point(0, 0)
        Me.MonthCalendarAdv2.Margin = New System.Windows.Forms.Padding(2)
        Me.MonthCalendarAdv2.MarkedDates = New Date(-1) {}
        Me.MonthCalendarAdv2.MonthlyMarkedDates = New Date(-1) {}
        Me.MonthCalendarAdv2.Name = "MonthCalendarAdv2"
        Me.MonthCalendarAdv2.NavigationBackgroundStyle.CornerType = CType(1, DevComponents.DotNetBar.eCornerType)
        Me.MonthCalendarAdv2.Size = New System.Drawing.Size(435, 432)
        Me.MonthCalendarAdv2.TabIndex = 4
        Me.MonthCalendarAdv2.Text = "MonthCalendarAdv2"
        Me.MonthCalendarAdv2.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        '
        'StatusStrip1
        '
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 410)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(435, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'FormCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(435, 432)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PanelEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FormCalendar"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Private WithEvents MonthCalendarAdv2 As DevComponents.Editors.DateTimeAdv.MonthCalendarAdv
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip

End Class
