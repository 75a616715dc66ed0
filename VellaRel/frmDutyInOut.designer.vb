<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDutyInOut
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDutyInOut))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtDutyCardNo = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtHandNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtParkNo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDutyOutTime = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDutyInTime = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdQuery = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtp2 = New System.Windows.Forms.DateTimePicker
        Me.dtp1 = New System.Windows.Forms.DateTimePicker
        Me.optOneTime = New System.Windows.Forms.RadioButton
        Me.optAllTime = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbCardList = New System.Windows.Forms.ComboBox
        Me.optOneCard = New System.Windows.Forms.RadioButton
        Me.optAllCard = New System.Windows.Forms.RadioButton
        Me.dgvDuty = New System.Windows.Forms.DataGridView
        Me.cmdExport = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblNums = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.cdSave = New System.Windows.Forms.SaveFileDialog
        Me.Cmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsDelOne = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsDelAll = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvDuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.Cmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDutyCardNo)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtHandNo)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtParkNo)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtDutyOutTime)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtDutyInTime)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(674, 70)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(340, 392)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'txtDutyCardNo
        '
        Me.txtDutyCardNo.BackColor = System.Drawing.Color.White
        Me.txtDutyCardNo.Location = New System.Drawing.Point(26, 55)
        Me.txtDutyCardNo.Name = "txtDutyCardNo"
        Me.txtDutyCardNo.ReadOnly = True
        Me.txtDutyCardNo.Size = New System.Drawing.Size(293, 26)
        Me.txtDutyCardNo.TabIndex = 9
        Me.txtDutyCardNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "考勤卡编号"
        '
        'txtHandNo
        '
        Me.txtHandNo.BackColor = System.Drawing.Color.White
        Me.txtHandNo.Location = New System.Drawing.Point(26, 347)
        Me.txtHandNo.Name = "txtHandNo"
        Me.txtHandNo.ReadOnly = True
        Me.txtHandNo.Size = New System.Drawing.Size(293, 26)
        Me.txtHandNo.TabIndex = 7
        Me.txtHandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 314)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "手持机编号"
        '
        'txtParkNo
        '
        Me.txtParkNo.BackColor = System.Drawing.Color.White
        Me.txtParkNo.Location = New System.Drawing.Point(25, 272)
        Me.txtParkNo.Name = "txtParkNo"
        Me.txtParkNo.ReadOnly = True
        Me.txtParkNo.Size = New System.Drawing.Size(293, 26)
        Me.txtParkNo.TabIndex = 5
        Me.txtParkNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "车场编号"
        '
        'txtDutyOutTime
        '
        Me.txtDutyOutTime.BackColor = System.Drawing.Color.White
        Me.txtDutyOutTime.Location = New System.Drawing.Point(25, 201)
        Me.txtDutyOutTime.Name = "txtDutyOutTime"
        Me.txtDutyOutTime.ReadOnly = True
        Me.txtDutyOutTime.Size = New System.Drawing.Size(293, 26)
        Me.txtDutyOutTime.TabIndex = 3
        Me.txtDutyOutTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "下班时间"
        '
        'txtDutyInTime
        '
        Me.txtDutyInTime.BackColor = System.Drawing.Color.White
        Me.txtDutyInTime.Location = New System.Drawing.Point(25, 126)
        Me.txtDutyInTime.Name = "txtDutyInTime"
        Me.txtDutyInTime.ReadOnly = True
        Me.txtDutyInTime.Size = New System.Drawing.Size(293, 26)
        Me.txtDutyInTime.TabIndex = 1
        Me.txtDutyInTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "上班时间"
        '
        'cmdQuery
        '
        Me.cmdQuery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuery.Image = CType(resources.GetObject("cmdQuery.Image"), System.Drawing.Image)
        Me.cmdQuery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuery.Location = New System.Drawing.Point(795, 16)
        Me.cmdQuery.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(100, 49)
        Me.cmdQuery.TabIndex = 3
        Me.cmdQuery.Text = "查 询"
        Me.cmdQuery.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdQuery.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.dtp2)
        Me.GroupBox2.Controls.Add(Me.dtp1)
        Me.GroupBox2.Controls.Add(Me.optOneTime)
        Me.GroupBox2.Controls.Add(Me.optAllTime)
        Me.GroupBox2.Location = New System.Drawing.Point(290, 2)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(495, 68)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "时间范围"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(332, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "-"
        '
        'dtp2
        '
        Me.dtp2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp2.Location = New System.Drawing.Point(355, 22)
        Me.dtp2.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp2.Name = "dtp2"
        Me.dtp2.Size = New System.Drawing.Size(120, 26)
        Me.dtp2.TabIndex = 3
        '
        'dtp1
        '
        Me.dtp1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp1.Location = New System.Drawing.Point(205, 22)
        Me.dtp1.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp1.Name = "dtp1"
        Me.dtp1.Size = New System.Drawing.Size(120, 26)
        Me.dtp1.TabIndex = 2
        '
        'optOneTime
        '
        Me.optOneTime.AutoSize = True
        Me.optOneTime.Location = New System.Drawing.Point(107, 27)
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
        Me.optAllTime.Size = New System.Drawing.Size(58, 20)
        Me.optAllTime.TabIndex = 0
        Me.optAllTime.TabStop = True
        Me.optAllTime.Text = "全部"
        Me.optAllTime.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbCardList)
        Me.GroupBox1.Controls.Add(Me.optOneCard)
        Me.GroupBox1.Controls.Add(Me.optAllCard)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(278, 68)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "考勤卡编号"
        '
        'cmbCardList
        '
        Me.cmbCardList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCardList.FormattingEnabled = True
        Me.cmbCardList.Location = New System.Drawing.Point(160, 24)
        Me.cmbCardList.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbCardList.Name = "cmbCardList"
        Me.cmbCardList.Size = New System.Drawing.Size(101, 24)
        Me.cmbCardList.TabIndex = 2
        '
        'optOneCard
        '
        Me.optOneCard.AutoSize = True
        Me.optOneCard.Location = New System.Drawing.Point(94, 27)
        Me.optOneCard.Margin = New System.Windows.Forms.Padding(4)
        Me.optOneCard.Name = "optOneCard"
        Me.optOneCard.Size = New System.Drawing.Size(58, 20)
        Me.optOneCard.TabIndex = 1
        Me.optOneCard.Text = "指定"
        Me.optOneCard.UseVisualStyleBackColor = True
        '
        'optAllCard
        '
        Me.optAllCard.AutoSize = True
        Me.optAllCard.Checked = True
        Me.optAllCard.Location = New System.Drawing.Point(28, 27)
        Me.optAllCard.Margin = New System.Windows.Forms.Padding(4)
        Me.optAllCard.Name = "optAllCard"
        Me.optAllCard.Size = New System.Drawing.Size(58, 20)
        Me.optAllCard.TabIndex = 0
        Me.optAllCard.TabStop = True
        Me.optAllCard.Text = "全部"
        Me.optAllCard.UseVisualStyleBackColor = True
        '
        'dgvDuty
        '
        Me.dgvDuty.AllowUserToAddRows = False
        Me.dgvDuty.AllowUserToDeleteRows = False
        Me.dgvDuty.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDuty.BackgroundColor = System.Drawing.Color.Aquamarine
        Me.dgvDuty.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDuty.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDuty.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDuty.Location = New System.Drawing.Point(4, 78)
        Me.dgvDuty.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDuty.MultiSelect = False
        Me.dgvDuty.Name = "dgvDuty"
        Me.dgvDuty.ReadOnly = True
        Me.dgvDuty.RowTemplate.Height = 23
        Me.dgvDuty.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDuty.Size = New System.Drawing.Size(663, 384)
        Me.dgvDuty.TabIndex = 0
        '
        'cmdExport
        '
        Me.cmdExport.Enabled = False
        Me.cmdExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExport.Location = New System.Drawing.Point(914, 16)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(100, 50)
        Me.cmdExport.TabIndex = 22
        Me.cmdExport.Text = "导 出"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblNums, Me.ToolStripStatusLabel2, Me.lblTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 466)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1020, 30)
        Me.StatusStrip1.TabIndex = 23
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
        'Cmenu
        '
        Me.Cmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsDelOne, Me.ToolStripMenuItem1, Me.tsDelAll})
        Me.Cmenu.Name = "Cmenu"
        Me.Cmenu.Size = New System.Drawing.Size(165, 86)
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.DarkBlue
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(161, 6)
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
        'frmDutyInOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1020, 496)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.dgvDuty)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdQuery)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmDutyInOut"
        Me.Text = "考勤记录"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvDuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Cmenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvDuty As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optAllCard As System.Windows.Forms.RadioButton
    Friend WithEvents cmdQuery As System.Windows.Forms.Button
    Friend WithEvents cmbCardList As System.Windows.Forms.ComboBox
    Friend WithEvents optOneCard As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optOneTime As System.Windows.Forms.RadioButton
    Friend WithEvents optAllTime As System.Windows.Forms.RadioButton
    Friend WithEvents dtp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDutyInTime As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHandNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtParkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDutyOutTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblNums As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsDelOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsDelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtDutyCardNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
