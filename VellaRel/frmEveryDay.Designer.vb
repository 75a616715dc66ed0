<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEveryDay
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEveryDay))
        Dim ChartArea1 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend1 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend
        Dim Series1 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Series2 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Series3 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Title1 As Dundas.Charting.WinControl.Title = New Dundas.Charting.WinControl.Title
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdExport = New System.Windows.Forms.Button
        Me.cmdIti = New System.Windows.Forms.Button
        Me.dtpTime2 = New System.Windows.Forms.DateTimePicker
        Me.dtpTime1 = New System.Windows.Forms.DateTimePicker
        Me.lvPark = New System.Windows.Forms.ListView
        Me.chrPark = New Dundas.Charting.WinControl.Chart
        Me.cdSave = New System.Windows.Forms.SaveFileDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblNums = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox5.SuspendLayout()
        CType(Me.chrPark, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.cmdExport)
        Me.GroupBox5.Controls.Add(Me.cmdIti)
        Me.GroupBox5.Controls.Add(Me.dtpTime2)
        Me.GroupBox5.Controls.Add(Me.dtpTime1)
        Me.GroupBox5.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(443, 64)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "日期范围"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(120, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "-"
        '
        'cmdExport
        '
        Me.cmdExport.Enabled = False
        Me.cmdExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExport.Location = New System.Drawing.Point(350, 19)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(85, 37)
        Me.cmdExport.TabIndex = 23
        Me.cmdExport.Text = "导出"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdIti
        '
        Me.cmdIti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIti.Image = CType(resources.GetObject("cmdIti.Image"), System.Drawing.Image)
        Me.cmdIti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdIti.Location = New System.Drawing.Point(257, 19)
        Me.cmdIti.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdIti.Name = "cmdIti"
        Me.cmdIti.Size = New System.Drawing.Size(85, 37)
        Me.cmdIti.TabIndex = 6
        Me.cmdIti.Text = "查询"
        Me.cmdIti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdIti.UseVisualStyleBackColor = True
        '
        'dtpTime2
        '
        Me.dtpTime2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTime2.Location = New System.Drawing.Point(140, 27)
        Me.dtpTime2.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTime2.Name = "dtpTime2"
        Me.dtpTime2.Size = New System.Drawing.Size(105, 26)
        Me.dtpTime2.TabIndex = 3
        '
        'dtpTime1
        '
        Me.dtpTime1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTime1.Location = New System.Drawing.Point(11, 27)
        Me.dtpTime1.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTime1.Name = "dtpTime1"
        Me.dtpTime1.Size = New System.Drawing.Size(105, 26)
        Me.dtpTime1.TabIndex = 2
        Me.dtpTime1.Value = New Date(2015, 2, 1, 9, 41, 0, 0)
        '
        'lvPark
        '
        Me.lvPark.FullRowSelect = True
        Me.lvPark.GridLines = True
        Me.lvPark.Location = New System.Drawing.Point(2, 68)
        Me.lvPark.Margin = New System.Windows.Forms.Padding(5)
        Me.lvPark.MultiSelect = False
        Me.lvPark.Name = "lvPark"
        Me.lvPark.Size = New System.Drawing.Size(443, 397)
        Me.lvPark.TabIndex = 10
        Me.lvPark.UseCompatibleStateImageBehavior = False
        Me.lvPark.View = System.Windows.Forms.View.Details
        '
        'chrPark
        '
        Me.chrPark.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chrPark.BackGradientEndColor = System.Drawing.Color.White
        Me.chrPark.BackGradientType = Dundas.Charting.WinControl.GradientType.DiagonalLeft
        Me.chrPark.BorderLineColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.chrPark.BorderLineStyle = Dundas.Charting.WinControl.ChartDashStyle.Solid
        Me.chrPark.BorderSkin.FrameBackColor = System.Drawing.Color.CornflowerBlue
        Me.chrPark.BorderSkin.FrameBackGradientEndColor = System.Drawing.Color.CornflowerBlue
        Me.chrPark.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        Me.chrPark.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX2.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX2.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY2.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.BackColor = System.Drawing.Color.White
        ChartArea1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        ChartArea1.BorderStyle = Dundas.Charting.WinControl.ChartDashStyle.Solid
        ChartArea1.Name = "Default"
        ChartArea1.ShadowOffset = 2
        Me.chrPark.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.BackColor = System.Drawing.Color.White
        Legend1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Legend1.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
        Legend1.LegendStyle = Dundas.Charting.WinControl.LegendStyle.Row
        Legend1.Name = "Default"
        Legend1.ShadowOffset = 2
        Me.chrPark.Legends.Add(Legend1)
        Me.chrPark.Location = New System.Drawing.Point(453, 12)
        Me.chrPark.Name = "chrPark"
        Me.chrPark.Palette = Dundas.Charting.WinControl.ChartColorPalette.BrightPastel
        Series1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Series1.BorderWidth = 2
        Series1.ChartType = "Spline"
        Series1.MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.Circle
        Series1.Name = "车场1"
        Series1.PaletteCustomColors = New System.Drawing.Color(-1) {}
        Series1.ShadowOffset = 2
        Series1.ShowLabelAsValue = True
        Series1.SmartLabels.Enabled = True
        Series2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Series2.BorderWidth = 2
        Series2.ChartType = "Spline"
        Series2.MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.Triangle
        Series2.Name = "车场2"
        Series2.PaletteCustomColors = New System.Drawing.Color(-1) {}
        Series2.ShadowOffset = 2
        Series2.ShowLabelAsValue = True
        Series2.SmartLabels.Enabled = True
        Series3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Series3.BorderWidth = 2
        Series3.ChartType = "Spline"
        Series3.Name = "车场3"
        Series3.PaletteCustomColors = New System.Drawing.Color(-1) {}
        Series3.ShadowOffset = 2
        Me.chrPark.Series.Add(Series1)
        Me.chrPark.Series.Add(Series2)
        Me.chrPark.Series.Add(Series3)
        Me.chrPark.Size = New System.Drawing.Size(512, 453)
        Me.chrPark.TabIndex = 9
        Me.chrPark.Text = "Chart1"
        Title1.Name = "Title1"
        Me.chrPark.Titles.Add(Title1)
        Me.chrPark.UI.Toolbar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.chrPark.UI.Toolbar.BorderSkin.PageColor = System.Drawing.Color.Transparent
        Me.chrPark.UI.Toolbar.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblNums, Me.ToolStripStatusLabel2, Me.lblTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 470)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(977, 30)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(90, 25)
        Me.ToolStripStatusLabel1.Text = "数据条目："
        '
        'lblNums
        '
        Me.lblNums.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblNums.Name = "lblNums"
        Me.lblNums.Size = New System.Drawing.Size(44, 25)
        Me.lblNums.Text = "0 条"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(90, 25)
        Me.ToolStripStatusLabel2.Text = "查询耗时："
        '
        'lblTime
        '
        Me.lblTime.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(66, 25)
        Me.lblTime.Text = "0.00 秒"
        '
        'frmEveryDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(977, 500)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chrPark)
        Me.Controls.Add(Me.lvPark)
        Me.Controls.Add(Me.GroupBox5)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmEveryDay"
        Me.Text = "收费统计日表"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.chrPark, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdIti As System.Windows.Forms.Button
    Friend WithEvents dtpTime2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTime1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chrPark As Dundas.Charting.WinControl.Chart
    Friend WithEvents lvPark As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblNums As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
End Class
