<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryCarTime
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQueryCarTime))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tsDelOne = New System.Windows.Forms.ToolStripMenuItem
        Me.dgvData = New System.Windows.Forms.DataGridView
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.Cmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsDelAll = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cmbHand = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmbPark = New System.Windows.Forms.ComboBox
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.cdSave = New System.Windows.Forms.SaveFileDialog
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblNums = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.cmdExport = New System.Windows.Forms.Button
        Me.cmdQuery = New System.Windows.Forms.Button
        Me.txtPark = New System.Windows.Forms.TextBox
        Me.txtHand = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtp2 = New System.Windows.Forms.DateTimePicker
        Me.dtp1 = New System.Windows.Forms.DateTimePicker
        Me.optOneTime = New System.Windows.Forms.RadioButton
        Me.optAllTime = New System.Windows.Forms.RadioButton
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Cmenu.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsDelOne
        '
        Me.tsDelOne.BackColor = System.Drawing.Color.White
        Me.tsDelOne.ForeColor = System.Drawing.Color.Fuchsia
        Me.tsDelOne.Image = CType(resources.GetObject("tsDelOne.Image"), System.Drawing.Image)
        Me.tsDelOne.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDelOne.Name = "tsDelOne"
        Me.tsDelOne.Size = New System.Drawing.Size(164, 38)
        Me.tsDelOne.Text = "删除本条记录"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvData.BackgroundColor = System.Drawing.Color.Aquamarine
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvData.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvData.Location = New System.Drawing.Point(5, 149)
        Me.dgvData.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvData.MultiSelect = False
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowTemplate.Height = 23
        Me.dgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvData.Size = New System.Drawing.Size(767, 324)
        Me.dgvData.TabIndex = 35
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.DarkBlue
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(161, 6)
        '
        'Cmenu
        '
        Me.Cmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsDelOne, Me.ToolStripMenuItem1, Me.tsDelAll})
        Me.Cmenu.Name = "Cmenu"
        Me.Cmenu.Size = New System.Drawing.Size(165, 86)
        '
        'tsDelAll
        '
        Me.tsDelAll.BackColor = System.Drawing.Color.White
        Me.tsDelAll.ForeColor = System.Drawing.Color.Red
        Me.tsDelAll.Image = CType(resources.GetObject("tsDelAll.Image"), System.Drawing.Image)
        Me.tsDelAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDelAll.Name = "tsDelAll"
        Me.tsDelAll.Size = New System.Drawing.Size(164, 38)
        Me.tsDelAll.Text = "删除所有记录"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmbHand)
        Me.GroupBox6.Location = New System.Drawing.Point(344, 83)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(206, 59)
        Me.GroupBox6.TabIndex = 37
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "手持机"
        '
        'cmbHand
        '
        Me.cmbHand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHand.FormattingEnabled = True
        Me.cmbHand.Location = New System.Drawing.Point(70, 21)
        Me.cmbHand.Name = "cmbHand"
        Me.cmbHand.Size = New System.Drawing.Size(120, 24)
        Me.cmbHand.TabIndex = 10
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbPark)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 83)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(333, 59)
        Me.GroupBox5.TabIndex = 36
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "车场名称"
        '
        'cmbPark
        '
        Me.cmbPark.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPark.FormattingEnabled = True
        Me.cmbPark.Location = New System.Drawing.Point(80, 21)
        Me.cmbPark.Name = "cmbPark"
        Me.cmbPark.Size = New System.Drawing.Size(233, 24)
        Me.cmbPark.TabIndex = 10
        '
        'txtTime
        '
        Me.txtTime.BackColor = System.Drawing.Color.White
        Me.txtTime.Location = New System.Drawing.Point(293, 312)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.ReadOnly = True
        Me.txtTime.Size = New System.Drawing.Size(72, 26)
        Me.txtTime.TabIndex = 34
        Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTime.Visible = False
        '
        'lblTime
        '
        Me.lblTime.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(66, 25)
        Me.lblTime.Text = "0.00 秒"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblNums, Me.ToolStripStatusLabel2, Me.lblTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 478)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(776, 30)
        Me.StatusStrip1.TabIndex = 33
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
        'cmdQuit
        '
        Me.cmdQuit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuit.Location = New System.Drawing.Point(672, 78)
        Me.cmdQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(100, 50)
        Me.cmdQuit.TabIndex = 32
        Me.cmdQuit.Text = "退 出"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'cmdExport
        '
        Me.cmdExport.Enabled = False
        Me.cmdExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExport.Location = New System.Drawing.Point(562, 78)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(100, 50)
        Me.cmdExport.TabIndex = 31
        Me.cmdExport.Text = "导 出"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdQuery
        '
        Me.cmdQuery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuery.Image = CType(resources.GetObject("cmdQuery.Image"), System.Drawing.Image)
        Me.cmdQuery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuery.Location = New System.Drawing.Point(562, 21)
        Me.cmdQuery.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(103, 49)
        Me.cmdQuery.TabIndex = 30
        Me.cmdQuery.Text = "查 询"
        Me.cmdQuery.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdQuery.UseVisualStyleBackColor = True
        '
        'txtPark
        '
        Me.txtPark.BackColor = System.Drawing.Color.White
        Me.txtPark.Location = New System.Drawing.Point(371, 312)
        Me.txtPark.Name = "txtPark"
        Me.txtPark.ReadOnly = True
        Me.txtPark.Size = New System.Drawing.Size(72, 26)
        Me.txtPark.TabIndex = 38
        Me.txtPark.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPark.Visible = False
        '
        'txtHand
        '
        Me.txtHand.BackColor = System.Drawing.Color.White
        Me.txtHand.Location = New System.Drawing.Point(467, 312)
        Me.txtHand.Name = "txtHand"
        Me.txtHand.ReadOnly = True
        Me.txtHand.Size = New System.Drawing.Size(72, 26)
        Me.txtHand.TabIndex = 39
        Me.txtHand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHand.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.dtp2)
        Me.GroupBox2.Controls.Add(Me.dtp1)
        Me.GroupBox2.Controls.Add(Me.optOneTime)
        Me.GroupBox2.Controls.Add(Me.optAllTime)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 8)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(545, 68)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "时间范围"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(377, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "-"
        '
        'dtp2
        '
        Me.dtp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp2.Location = New System.Drawing.Point(409, 22)
        Me.dtp2.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp2.Name = "dtp2"
        Me.dtp2.Size = New System.Drawing.Size(120, 26)
        Me.dtp2.TabIndex = 3
        '
        'dtp1
        '
        Me.dtp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp1.Location = New System.Drawing.Point(250, 22)
        Me.dtp1.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp1.Name = "dtp1"
        Me.dtp1.Size = New System.Drawing.Size(120, 26)
        Me.dtp1.TabIndex = 2
        '
        'optOneTime
        '
        Me.optOneTime.AutoSize = True
        Me.optOneTime.Location = New System.Drawing.Point(152, 28)
        Me.optOneTime.Margin = New System.Windows.Forms.Padding(4)
        Me.optOneTime.Name = "optOneTime"
        Me.optOneTime.Size = New System.Drawing.Size(90, 20)
        Me.optOneTime.TabIndex = 1
        Me.optOneTime.Text = "指定时间"
        Me.optOneTime.UseVisualStyleBackColor = True
        '
        'optAllTime
        '
        Me.optAllTime.AutoSize = True
        Me.optAllTime.Checked = True
        Me.optAllTime.Location = New System.Drawing.Point(28, 27)
        Me.optAllTime.Margin = New System.Windows.Forms.Padding(4)
        Me.optAllTime.Name = "optAllTime"
        Me.optAllTime.Size = New System.Drawing.Size(90, 20)
        Me.optAllTime.TabIndex = 0
        Me.optAllTime.TabStop = True
        Me.optAllTime.Text = "全部时间"
        Me.optAllTime.UseVisualStyleBackColor = True
        '
        'frmQueryCarTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(776, 508)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtHand)
        Me.Controls.Add(Me.txtPark)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.cmdQuery)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.dgvData)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmQueryCarTime"
        Me.Text = "手持机查询某车最近一次刷卡记录"
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Cmenu.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsDelOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsDelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbHand As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPark As System.Windows.Forms.ComboBox
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents cdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblNums As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdQuit As System.Windows.Forms.Button
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdQuery As System.Windows.Forms.Button
    Friend WithEvents txtPark As System.Windows.Forms.TextBox
    Friend WithEvents txtHand As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents optOneTime As System.Windows.Forms.RadioButton
    Friend WithEvents optAllTime As System.Windows.Forms.RadioButton
End Class
