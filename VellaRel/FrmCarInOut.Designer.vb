<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCarInOut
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarInOut))
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.cmbCardType = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtp22 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtp11 = New System.Windows.Forms.DateTimePicker()
        Me.dtp2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp1 = New System.Windows.Forms.DateTimePicker()
        Me.optOneTime = New System.Windows.Forms.RadioButton()
        Me.optAllTime = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvDuty = New System.Windows.Forms.DataGridView()
        Me.Cmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsDelOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsDelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdQuery = New System.Windows.Forms.Button()
        Me.gbEmpty = New System.Windows.Forms.GroupBox()
        Me.txtLeftMoney = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHandNo = New System.Windows.Forms.TextBox()
        Me.txtLongT = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtParkNo = New System.Windows.Forms.TextBox()
        Me.txtMoney = New System.Windows.Forms.TextBox()
        Me.txtCarNo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCardNo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtOutTime = New System.Windows.Forms.TextBox()
        Me.txtCardType = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtInTime = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbFrom = New System.Windows.Forms.ComboBox()
        Me.chkOneCar = New System.Windows.Forms.CheckBox()
        Me.txtCarNoS = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblNums = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMoney = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cdSave = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmbPark = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmbHand = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkOnlyIn = New System.Windows.Forms.RadioButton()
        Me.optOnlyOut = New System.Windows.Forms.RadioButton()
        Me.optOnlyIn = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbCarType = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkOneCard = New System.Windows.Forms.CheckBox()
        Me.txtDisDate = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvDuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Cmenu.SuspendLayout()
        Me.gbEmpty.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCard
        '
        Me.txtCard.Location = New System.Drawing.Point(134, 26)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(99, 26)
        Me.txtCard.TabIndex = 2
        Me.txtCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbCardType
        '
        Me.cmbCardType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCardType.FormattingEnabled = True
        Me.cmbCardType.Location = New System.Drawing.Point(17, 28)
        Me.cmbCardType.Name = "cmbCardType"
        Me.cmbCardType.Size = New System.Drawing.Size(82, 24)
        Me.cmbCardType.TabIndex = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtp22)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.dtp11)
        Me.GroupBox2.Controls.Add(Me.dtp2)
        Me.GroupBox2.Controls.Add(Me.dtp1)
        Me.GroupBox2.Controls.Add(Me.optOneTime)
        Me.GroupBox2.Controls.Add(Me.optAllTime)
        Me.GroupBox2.Location = New System.Drawing.Point(500, 7)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(602, 63)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "指定时间范围"
        '
        'dtp22
        '
        Me.dtp22.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtp22.Location = New System.Drawing.Point(526, 22)
        Me.dtp22.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp22.Name = "dtp22"
        Me.dtp22.ShowUpDown = True
        Me.dtp22.Size = New System.Drawing.Size(63, 26)
        Me.dtp22.TabIndex = 10
        Me.dtp22.Value = New Date(2015, 3, 6, 13, 38, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(384, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "-"
        '
        'dtp11
        '
        Me.dtp11.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtp11.Location = New System.Drawing.Point(307, 24)
        Me.dtp11.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp11.Name = "dtp11"
        Me.dtp11.ShowUpDown = True
        Me.dtp11.Size = New System.Drawing.Size(64, 26)
        Me.dtp11.TabIndex = 4
        Me.dtp11.Value = New Date(2015, 3, 6, 13, 38, 0, 0)
        '
        'dtp2
        '
        Me.dtp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp2.Location = New System.Drawing.Point(419, 23)
        Me.dtp2.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp2.Name = "dtp2"
        Me.dtp2.Size = New System.Drawing.Size(99, 26)
        Me.dtp2.TabIndex = 3
        '
        'dtp1
        '
        Me.dtp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp1.Location = New System.Drawing.Point(197, 25)
        Me.dtp1.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp1.Name = "dtp1"
        Me.dtp1.Size = New System.Drawing.Size(99, 26)
        Me.dtp1.TabIndex = 2
        '
        'optOneTime
        '
        Me.optOneTime.AutoSize = True
        Me.optOneTime.Location = New System.Drawing.Point(124, 28)
        Me.optOneTime.Margin = New System.Windows.Forms.Padding(4)
        Me.optOneTime.Name = "optOneTime"
        Me.optOneTime.Size = New System.Drawing.Size(58, 20)
        Me.optOneTime.TabIndex = 1
        Me.optOneTime.Text = "指定"
        Me.optOneTime.UseVisualStyleBackColor = True
        '
        'optAllTime
        '
        Me.optAllTime.AutoSize = True
        Me.optAllTime.Checked = True
        Me.optAllTime.Location = New System.Drawing.Point(26, 28)
        Me.optAllTime.Margin = New System.Windows.Forms.Padding(4)
        Me.optAllTime.Name = "optAllTime"
        Me.optAllTime.Size = New System.Drawing.Size(90, 20)
        Me.optAllTime.TabIndex = 0
        Me.optAllTime.TabStop = True
        Me.optAllTime.Text = "全部时段"
        Me.optAllTime.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbCardType)
        Me.GroupBox4.Location = New System.Drawing.Point(378, 77)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(113, 68)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "卡类型"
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
        Me.dgvDuty.Location = New System.Drawing.Point(4, 149)
        Me.dgvDuty.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDuty.MultiSelect = False
        Me.dgvDuty.Name = "dgvDuty"
        Me.dgvDuty.ReadOnly = True
        Me.dgvDuty.RowTemplate.Height = 23
        Me.dgvDuty.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDuty.Size = New System.Drawing.Size(1098, 361)
        Me.dgvDuty.TabIndex = 13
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
        'cmdQuery
        '
        Me.cmdQuery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuery.Image = CType(resources.GetObject("cmdQuery.Image"), System.Drawing.Image)
        Me.cmdQuery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuery.Location = New System.Drawing.Point(885, 88)
        Me.cmdQuery.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(100, 50)
        Me.cmdQuery.TabIndex = 14
        Me.cmdQuery.Text = "查 询"
        Me.cmdQuery.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdQuery.UseVisualStyleBackColor = True
        '
        'gbEmpty
        '
        Me.gbEmpty.Controls.Add(Me.txtDisDate)
        Me.gbEmpty.Controls.Add(Me.Label6)
        Me.gbEmpty.Controls.Add(Me.txtLeftMoney)
        Me.gbEmpty.Controls.Add(Me.Label5)
        Me.gbEmpty.Controls.Add(Me.txtHandNo)
        Me.gbEmpty.Controls.Add(Me.txtLongT)
        Me.gbEmpty.Controls.Add(Me.Label7)
        Me.gbEmpty.Controls.Add(Me.txtParkNo)
        Me.gbEmpty.Controls.Add(Me.txtMoney)
        Me.gbEmpty.Controls.Add(Me.txtCarNo)
        Me.gbEmpty.Controls.Add(Me.Label12)
        Me.gbEmpty.Controls.Add(Me.Label4)
        Me.gbEmpty.Controls.Add(Me.Label2)
        Me.gbEmpty.Controls.Add(Me.Label1)
        Me.gbEmpty.Controls.Add(Me.txtCardNo)
        Me.gbEmpty.Controls.Add(Me.Label8)
        Me.gbEmpty.Controls.Add(Me.Label11)
        Me.gbEmpty.Controls.Add(Me.txtOutTime)
        Me.gbEmpty.Controls.Add(Me.txtCardType)
        Me.gbEmpty.Controls.Add(Me.Label9)
        Me.gbEmpty.Controls.Add(Me.txtInTime)
        Me.gbEmpty.Controls.Add(Me.Label10)
        Me.gbEmpty.Location = New System.Drawing.Point(4, 509)
        Me.gbEmpty.Name = "gbEmpty"
        Me.gbEmpty.Size = New System.Drawing.Size(1098, 100)
        Me.gbEmpty.TabIndex = 15
        Me.gbEmpty.TabStop = False
        '
        'txtLeftMoney
        '
        Me.txtLeftMoney.BackColor = System.Drawing.Color.White
        Me.txtLeftMoney.Location = New System.Drawing.Point(998, 55)
        Me.txtLeftMoney.Name = "txtLeftMoney"
        Me.txtLeftMoney.ReadOnly = True
        Me.txtLeftMoney.Size = New System.Drawing.Size(87, 26)
        Me.txtLeftMoney.TabIndex = 23
        Me.txtLeftMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(936, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "卡余额"
        '
        'txtHandNo
        '
        Me.txtHandNo.BackColor = System.Drawing.Color.White
        Me.txtHandNo.Location = New System.Drawing.Point(998, 19)
        Me.txtHandNo.Name = "txtHandNo"
        Me.txtHandNo.ReadOnly = True
        Me.txtHandNo.Size = New System.Drawing.Size(87, 26)
        Me.txtHandNo.TabIndex = 13
        Me.txtHandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLongT
        '
        Me.txtLongT.BackColor = System.Drawing.Color.White
        Me.txtLongT.Location = New System.Drawing.Point(763, 55)
        Me.txtLongT.Name = "txtLongT"
        Me.txtLongT.ReadOnly = True
        Me.txtLongT.Size = New System.Drawing.Size(151, 26)
        Me.txtLongT.TabIndex = 21
        Me.txtLongT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(936, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "手持机"
        '
        'txtParkNo
        '
        Me.txtParkNo.BackColor = System.Drawing.Color.White
        Me.txtParkNo.Location = New System.Drawing.Point(763, 19)
        Me.txtParkNo.Name = "txtParkNo"
        Me.txtParkNo.ReadOnly = True
        Me.txtParkNo.Size = New System.Drawing.Size(151, 26)
        Me.txtParkNo.TabIndex = 7
        Me.txtParkNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMoney
        '
        Me.txtMoney.BackColor = System.Drawing.Color.White
        Me.txtMoney.Location = New System.Drawing.Point(588, 55)
        Me.txtMoney.Name = "txtMoney"
        Me.txtMoney.ReadOnly = True
        Me.txtMoney.Size = New System.Drawing.Size(87, 26)
        Me.txtMoney.TabIndex = 19
        Me.txtMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCarNo
        '
        Me.txtCarNo.BackColor = System.Drawing.Color.White
        Me.txtCarNo.Location = New System.Drawing.Point(82, 19)
        Me.txtCarNo.Name = "txtCarNo"
        Me.txtCarNo.ReadOnly = True
        Me.txtCarNo.Size = New System.Drawing.Size(80, 26)
        Me.txtCarNo.TabIndex = 3
        Me.txtCarNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(35, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "车牌"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(685, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "停车时长"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(519, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "停车费"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(352, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "停车卡"
        '
        'txtCardNo
        '
        Me.txtCardNo.BackColor = System.Drawing.Color.White
        Me.txtCardNo.Location = New System.Drawing.Point(414, 22)
        Me.txtCardNo.Name = "txtCardNo"
        Me.txtCardNo.ReadOnly = True
        Me.txtCardNo.Size = New System.Drawing.Size(80, 26)
        Me.txtCardNo.TabIndex = 17
        Me.txtCardNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(685, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "车场名称"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(171, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "车/卡类型"
        '
        'txtOutTime
        '
        Me.txtOutTime.BackColor = System.Drawing.Color.White
        Me.txtOutTime.Location = New System.Drawing.Point(336, 55)
        Me.txtOutTime.Name = "txtOutTime"
        Me.txtOutTime.ReadOnly = True
        Me.txtOutTime.Size = New System.Drawing.Size(158, 26)
        Me.txtOutTime.TabIndex = 11
        Me.txtOutTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCardType
        '
        Me.txtCardType.BackColor = System.Drawing.Color.White
        Me.txtCardType.Location = New System.Drawing.Point(259, 19)
        Me.txtCardType.Name = "txtCardType"
        Me.txtCardType.ReadOnly = True
        Me.txtCardType.Size = New System.Drawing.Size(80, 26)
        Me.txtCardType.TabIndex = 5
        Me.txtCardType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "进车时间"
        '
        'txtInTime
        '
        Me.txtInTime.BackColor = System.Drawing.Color.White
        Me.txtInTime.Location = New System.Drawing.Point(82, 55)
        Me.txtInTime.Name = "txtInTime"
        Me.txtInTime.ReadOnly = True
        Me.txtInTime.Size = New System.Drawing.Size(158, 26)
        Me.txtInTime.TabIndex = 9
        Me.txtInTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(258, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "出车时间"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbFrom)
        Me.GroupBox3.Controls.Add(Me.chkOneCar)
        Me.GroupBox3.Controls.Add(Me.txtCarNoS)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 1)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox3.Size = New System.Drawing.Size(230, 68)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "车牌号"
        '
        'cmbFrom
        '
        Me.cmbFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrom.FormattingEnabled = True
        Me.cmbFrom.Items.AddRange(New Object() {"京", "津", "冀", "晋", "蒙", "辽", "吉", "黑", "沪", "苏", "浙", "皖", "闽", "赣", "鲁", "豫", "鄂", "湘", "粤", "桂", "琼", "蜀", "渝", "黔", "滇", "藏", "陕", "甘", "青", "宁", "新", "台", "港", "澳", "甲", "乙", "丙", "丁", "戊", "使", "消", "林", "金", "陆", "军", "海", "空", "云", "贵", "川", "午", "未", "申"})
        Me.cmbFrom.Location = New System.Drawing.Point(86, 28)
        Me.cmbFrom.Name = "cmbFrom"
        Me.cmbFrom.Size = New System.Drawing.Size(50, 24)
        Me.cmbFrom.TabIndex = 11
        '
        'chkOneCar
        '
        Me.chkOneCar.AutoSize = True
        Me.chkOneCar.Location = New System.Drawing.Point(21, 29)
        Me.chkOneCar.Name = "chkOneCar"
        Me.chkOneCar.Size = New System.Drawing.Size(59, 20)
        Me.chkOneCar.TabIndex = 3
        Me.chkOneCar.Text = "指定"
        Me.chkOneCar.UseVisualStyleBackColor = True
        '
        'txtCarNoS
        '
        Me.txtCarNoS.Location = New System.Drawing.Point(142, 26)
        Me.txtCarNoS.Name = "txtCarNoS"
        Me.txtCarNoS.Size = New System.Drawing.Size(76, 26)
        Me.txtCarNoS.TabIndex = 2
        Me.txtCarNoS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblNums, Me.ToolStripStatusLabel3, Me.lblMoney, Me.ToolStripStatusLabel2, Me.lblTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 612)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1107, 30)
        Me.StatusStrip1.TabIndex = 20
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
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(106, 25)
        Me.ToolStripStatusLabel3.Text = "总收费金额："
        '
        'lblMoney
        '
        Me.lblMoney.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblMoney.Name = "lblMoney"
        Me.lblMoney.Size = New System.Drawing.Size(66, 25)
        Me.lblMoney.Text = "0.00 元"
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
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(62, 25)
        Me.lblTime.Text = "0.00 秒"
        '
        'cmdExport
        '
        Me.cmdExport.Enabled = False
        Me.cmdExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExport.Location = New System.Drawing.Point(1002, 88)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(100, 50)
        Me.cmdExport.TabIndex = 21
        Me.cmdExport.Text = "导 出"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbPark)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 74)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(251, 68)
        Me.GroupBox5.TabIndex = 22
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "车场"
        '
        'cmbPark
        '
        Me.cmbPark.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPark.FormattingEnabled = True
        Me.cmbPark.Location = New System.Drawing.Point(21, 28)
        Me.cmbPark.Name = "cmbPark"
        Me.cmbPark.Size = New System.Drawing.Size(209, 24)
        Me.cmbPark.TabIndex = 10
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmbHand)
        Me.GroupBox6.Location = New System.Drawing.Point(261, 77)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(111, 68)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "手持机"
        '
        'cmbHand
        '
        Me.cmbHand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHand.FormattingEnabled = True
        Me.cmbHand.Location = New System.Drawing.Point(17, 27)
        Me.cmbHand.Name = "cmbHand"
        Me.cmbHand.Size = New System.Drawing.Size(70, 24)
        Me.cmbHand.TabIndex = 10
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkOnlyIn)
        Me.GroupBox7.Controls.Add(Me.optOnlyOut)
        Me.GroupBox7.Controls.Add(Me.optOnlyIn)
        Me.GroupBox7.Location = New System.Drawing.Point(624, 77)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(247, 68)
        Me.GroupBox7.TabIndex = 24
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "特殊查询"
        '
        'chkOnlyIn
        '
        Me.chkOnlyIn.AutoSize = True
        Me.chkOnlyIn.Location = New System.Drawing.Point(150, 32)
        Me.chkOnlyIn.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOnlyIn.Name = "chkOnlyIn"
        Me.chkOnlyIn.Size = New System.Drawing.Size(90, 20)
        Me.chkOnlyIn.TabIndex = 3
        Me.chkOnlyIn.Text = "只进未出"
        Me.chkOnlyIn.UseVisualStyleBackColor = True
        '
        'optOnlyOut
        '
        Me.optOnlyOut.AutoSize = True
        Me.optOnlyOut.Location = New System.Drawing.Point(89, 32)
        Me.optOnlyOut.Margin = New System.Windows.Forms.Padding(4)
        Me.optOnlyOut.Name = "optOnlyOut"
        Me.optOnlyOut.Size = New System.Drawing.Size(58, 20)
        Me.optOnlyOut.TabIndex = 2
        Me.optOnlyOut.Text = "出车"
        Me.optOnlyOut.UseVisualStyleBackColor = True
        '
        'optOnlyIn
        '
        Me.optOnlyIn.AutoSize = True
        Me.optOnlyIn.Checked = True
        Me.optOnlyIn.Location = New System.Drawing.Point(25, 32)
        Me.optOnlyIn.Margin = New System.Windows.Forms.Padding(4)
        Me.optOnlyIn.Name = "optOnlyIn"
        Me.optOnlyIn.Size = New System.Drawing.Size(58, 20)
        Me.optOnlyIn.TabIndex = 1
        Me.optOnlyIn.TabStop = True
        Me.optOnlyIn.Text = "进车"
        Me.optOnlyIn.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbCarType)
        Me.GroupBox8.Location = New System.Drawing.Point(500, 77)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(116, 68)
        Me.GroupBox8.TabIndex = 25
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "车辆类型"
        '
        'cmbCarType
        '
        Me.cmbCarType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCarType.FormattingEnabled = True
        Me.cmbCarType.Location = New System.Drawing.Point(17, 28)
        Me.cmbCarType.Name = "cmbCarType"
        Me.cmbCarType.Size = New System.Drawing.Size(86, 24)
        Me.cmbCarType.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkOneCard)
        Me.GroupBox1.Controls.Add(Me.txtCard)
        Me.GroupBox1.Location = New System.Drawing.Point(244, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.Size = New System.Drawing.Size(247, 68)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "停车卡"
        '
        'chkOneCard
        '
        Me.chkOneCard.AutoSize = True
        Me.chkOneCard.Location = New System.Drawing.Point(21, 29)
        Me.chkOneCard.Name = "chkOneCard"
        Me.chkOneCard.Size = New System.Drawing.Size(107, 20)
        Me.chkOneCard.TabIndex = 3
        Me.chkOneCard.Text = "指定停车卡"
        Me.chkOneCard.UseVisualStyleBackColor = True
        '
        'txtDisDate
        '
        Me.txtDisDate.BackColor = System.Drawing.Color.White
        Me.txtDisDate.Location = New System.Drawing.Point(588, 22)
        Me.txtDisDate.Name = "txtDisDate"
        Me.txtDisDate.ReadOnly = True
        Me.txtDisDate.Size = New System.Drawing.Size(87, 26)
        Me.txtDisDate.TabIndex = 25
        Me.txtDisDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(510, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "卡有效期"
        '
        'frmCarInOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1107, 642)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.dgvDuty)
        Me.Controls.Add(Me.gbEmpty)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdQuery)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmCarInOut"
        Me.Text = "各类车场进出车场数据"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvDuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Cmenu.ResumeLayout(False)
        Me.gbEmpty.ResumeLayout(False)
        Me.gbEmpty.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents cmbCardType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents optOneTime As System.Windows.Forms.RadioButton
    Friend WithEvents optAllTime As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvDuty As System.Windows.Forms.DataGridView
    Friend WithEvents cmdQuery As System.Windows.Forms.Button
    Friend WithEvents gbEmpty As System.Windows.Forms.GroupBox
    Friend WithEvents txtHandNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtParkNo As System.Windows.Forms.TextBox
    Friend WithEvents txtMoney As System.Windows.Forms.TextBox
    Friend WithEvents txtOutTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCardNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtInTime As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCardType As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCarNo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCarNoS As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblNums As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dtp11 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp22 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblMoney As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsDelOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsDelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtLongT As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPark As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbHand As System.Windows.Forms.ComboBox
    Friend WithEvents chkOneCar As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCarType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOneCard As System.Windows.Forms.CheckBox
    Friend WithEvents txtLeftMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkOnlyIn As System.Windows.Forms.RadioButton
    Friend WithEvents optOnlyOut As System.Windows.Forms.RadioButton
    Friend WithEvents optOnlyIn As System.Windows.Forms.RadioButton
    Friend WithEvents txtDisDate As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
