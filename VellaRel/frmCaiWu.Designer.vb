<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaiWu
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaiWu))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim ChartArea1 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend1 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend
        Dim Series1 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Series2 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Title1 As Dundas.Charting.WinControl.Title = New Dundas.Charting.WinControl.Title
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optEmpty = New System.Windows.Forms.RadioButton
        Me.optGet = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.dtp2 = New System.Windows.Forms.DateTimePicker
        Me.dtp1 = New System.Windows.Forms.DateTimePicker
        Me.optOneTime = New System.Windows.Forms.RadioButton
        Me.optAllTime = New System.Windows.Forms.RadioButton
        Me.cmdQuery = New System.Windows.Forms.Button
        Me.dgvDuty = New System.Windows.Forms.DataGridView
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbCardList = New System.Windows.Forms.ComboBox
        Me.optOneCard = New System.Windows.Forms.RadioButton
        Me.optAllCard = New System.Windows.Forms.RadioButton
        Me.gbGet = New System.Windows.Forms.GroupBox
        Me.txtGHandNo = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtGAllMoney = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtGParkNo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtGGetMoney = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtGGetTime = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtGCardNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbEmpty = New System.Windows.Forms.GroupBox
        Me.txtEHandNo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtEMoneyNow = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtEParkNo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtEMoneyOld = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtEETime = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtECardNo = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdExport = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chrIti = New Dundas.Charting.WinControl.Chart
        Me.lvList = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmdExportCWIti = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmdIti = New System.Windows.Forms.Button
        Me.dtpTime2 = New System.Windows.Forms.DateTimePicker
        Me.dtpTime1 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.optAll = New System.Windows.Forms.RadioButton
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
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvDuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.gbGet.SuspendLayout()
        Me.gbEmpty.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.chrIti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Cmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optEmpty)
        Me.GroupBox1.Controls.Add(Me.optGet)
        Me.GroupBox1.Location = New System.Drawing.Point(254, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(535, 48)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "查询类型"
        '
        'optEmpty
        '
        Me.optEmpty.AutoSize = True
        Me.optEmpty.Location = New System.Drawing.Point(288, 20)
        Me.optEmpty.Margin = New System.Windows.Forms.Padding(4)
        Me.optEmpty.Name = "optEmpty"
        Me.optEmpty.Size = New System.Drawing.Size(186, 20)
        Me.optEmpty.TabIndex = 1
        Me.optEmpty.Text = "财务卡清空卡内总金额"
        Me.optEmpty.UseVisualStyleBackColor = True
        '
        'optGet
        '
        Me.optGet.AutoSize = True
        Me.optGet.Checked = True
        Me.optGet.Location = New System.Drawing.Point(28, 20)
        Me.optGet.Margin = New System.Windows.Forms.Padding(4)
        Me.optGet.Name = "optGet"
        Me.optGet.Size = New System.Drawing.Size(186, 20)
        Me.optGet.TabIndex = 0
        Me.optGet.TabStop = True
        Me.optGet.Text = "财务卡取手持机内金额"
        Me.optGet.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.dtp2)
        Me.GroupBox2.Controls.Add(Me.dtp1)
        Me.GroupBox2.Controls.Add(Me.optOneTime)
        Me.GroupBox2.Controls.Add(Me.optAllTime)
        Me.GroupBox2.Location = New System.Drawing.Point(254, 63)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(535, 54)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "时间范围"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(379, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 16)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "-"
        '
        'dtp2
        '
        Me.dtp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp2.Location = New System.Drawing.Point(402, 21)
        Me.dtp2.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp2.Name = "dtp2"
        Me.dtp2.Size = New System.Drawing.Size(125, 26)
        Me.dtp2.TabIndex = 3
        '
        'dtp1
        '
        Me.dtp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp1.Location = New System.Drawing.Point(241, 22)
        Me.dtp1.Margin = New System.Windows.Forms.Padding(4)
        Me.dtp1.Name = "dtp1"
        Me.dtp1.Size = New System.Drawing.Size(125, 26)
        Me.dtp1.TabIndex = 2
        '
        'optOneTime
        '
        Me.optOneTime.AutoSize = True
        Me.optOneTime.Location = New System.Drawing.Point(138, 27)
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
        Me.optAllTime.Text = "全部记录"
        Me.optAllTime.UseVisualStyleBackColor = True
        '
        'cmdQuery
        '
        Me.cmdQuery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuery.Image = CType(resources.GetObject("cmdQuery.Image"), System.Drawing.Image)
        Me.cmdQuery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuery.Location = New System.Drawing.Point(808, 13)
        Me.cmdQuery.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(100, 48)
        Me.cmdQuery.TabIndex = 5
        Me.cmdQuery.Text = "查 询"
        Me.cmdQuery.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdQuery.UseVisualStyleBackColor = True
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
        Me.dgvDuty.Location = New System.Drawing.Point(4, 121)
        Me.dgvDuty.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDuty.MultiSelect = False
        Me.dgvDuty.Name = "dgvDuty"
        Me.dgvDuty.ReadOnly = True
        Me.dgvDuty.RowTemplate.Height = 23
        Me.dgvDuty.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDuty.Size = New System.Drawing.Size(905, 296)
        Me.dgvDuty.TabIndex = 6
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbCardList)
        Me.GroupBox3.Controls.Add(Me.optOneCard)
        Me.GroupBox3.Controls.Add(Me.optAllCard)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 7)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(242, 110)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "财务卡编号"
        '
        'cmbCardList
        '
        Me.cmbCardList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCardList.FormattingEnabled = True
        Me.cmbCardList.Location = New System.Drawing.Point(126, 70)
        Me.cmbCardList.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbCardList.Name = "cmbCardList"
        Me.cmbCardList.Size = New System.Drawing.Size(101, 24)
        Me.cmbCardList.TabIndex = 2
        '
        'optOneCard
        '
        Me.optOneCard.AutoSize = True
        Me.optOneCard.Location = New System.Drawing.Point(28, 74)
        Me.optOneCard.Margin = New System.Windows.Forms.Padding(4)
        Me.optOneCard.Name = "optOneCard"
        Me.optOneCard.Size = New System.Drawing.Size(90, 20)
        Me.optOneCard.TabIndex = 1
        Me.optOneCard.Text = "指定卡号"
        Me.optOneCard.UseVisualStyleBackColor = True
        '
        'optAllCard
        '
        Me.optAllCard.AutoSize = True
        Me.optAllCard.Checked = True
        Me.optAllCard.Location = New System.Drawing.Point(28, 28)
        Me.optAllCard.Margin = New System.Windows.Forms.Padding(4)
        Me.optAllCard.Name = "optAllCard"
        Me.optAllCard.Size = New System.Drawing.Size(90, 20)
        Me.optAllCard.TabIndex = 0
        Me.optAllCard.TabStop = True
        Me.optAllCard.Text = "全部记录"
        Me.optAllCard.UseVisualStyleBackColor = True
        '
        'gbGet
        '
        Me.gbGet.Controls.Add(Me.txtGHandNo)
        Me.gbGet.Controls.Add(Me.Label6)
        Me.gbGet.Controls.Add(Me.txtGAllMoney)
        Me.gbGet.Controls.Add(Me.Label5)
        Me.gbGet.Controls.Add(Me.txtGParkNo)
        Me.gbGet.Controls.Add(Me.Label3)
        Me.gbGet.Controls.Add(Me.txtGGetMoney)
        Me.gbGet.Controls.Add(Me.Label4)
        Me.gbGet.Controls.Add(Me.txtGGetTime)
        Me.gbGet.Controls.Add(Me.Label2)
        Me.gbGet.Controls.Add(Me.txtGCardNo)
        Me.gbGet.Controls.Add(Me.Label1)
        Me.gbGet.Location = New System.Drawing.Point(4, 415)
        Me.gbGet.Name = "gbGet"
        Me.gbGet.Size = New System.Drawing.Size(904, 100)
        Me.gbGet.TabIndex = 8
        Me.gbGet.TabStop = False
        '
        'txtGHandNo
        '
        Me.txtGHandNo.BackColor = System.Drawing.Color.White
        Me.txtGHandNo.Location = New System.Drawing.Point(721, 57)
        Me.txtGHandNo.Name = "txtGHandNo"
        Me.txtGHandNo.ReadOnly = True
        Me.txtGHandNo.Size = New System.Drawing.Size(166, 26)
        Me.txtGHandNo.TabIndex = 13
        Me.txtGHandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(614, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "手持机编号"
        '
        'txtGAllMoney
        '
        Me.txtGAllMoney.BackColor = System.Drawing.Color.White
        Me.txtGAllMoney.Location = New System.Drawing.Point(388, 57)
        Me.txtGAllMoney.Name = "txtGAllMoney"
        Me.txtGAllMoney.ReadOnly = True
        Me.txtGAllMoney.Size = New System.Drawing.Size(166, 26)
        Me.txtGAllMoney.TabIndex = 11
        Me.txtGAllMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(630, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "车场编号"
        '
        'txtGParkNo
        '
        Me.txtGParkNo.BackColor = System.Drawing.Color.White
        Me.txtGParkNo.Location = New System.Drawing.Point(721, 22)
        Me.txtGParkNo.Name = "txtGParkNo"
        Me.txtGParkNo.ReadOnly = True
        Me.txtGParkNo.Size = New System.Drawing.Size(166, 26)
        Me.txtGParkNo.TabIndex = 7
        Me.txtGParkNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(309, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "提取金额"
        '
        'txtGGetMoney
        '
        Me.txtGGetMoney.BackColor = System.Drawing.Color.White
        Me.txtGGetMoney.Location = New System.Drawing.Point(388, 22)
        Me.txtGGetMoney.Name = "txtGGetMoney"
        Me.txtGGetMoney.ReadOnly = True
        Me.txtGGetMoney.Size = New System.Drawing.Size(166, 26)
        Me.txtGGetMoney.TabIndex = 9
        Me.txtGGetMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(293, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "卡累计金额"
        '
        'txtGGetTime
        '
        Me.txtGGetTime.BackColor = System.Drawing.Color.White
        Me.txtGGetTime.Location = New System.Drawing.Point(98, 57)
        Me.txtGGetTime.Name = "txtGGetTime"
        Me.txtGGetTime.ReadOnly = True
        Me.txtGGetTime.Size = New System.Drawing.Size(166, 26)
        Me.txtGGetTime.TabIndex = 5
        Me.txtGGetTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "提款时间"
        '
        'txtGCardNo
        '
        Me.txtGCardNo.BackColor = System.Drawing.Color.White
        Me.txtGCardNo.Location = New System.Drawing.Point(98, 22)
        Me.txtGCardNo.Name = "txtGCardNo"
        Me.txtGCardNo.ReadOnly = True
        Me.txtGCardNo.Size = New System.Drawing.Size(166, 26)
        Me.txtGCardNo.TabIndex = 3
        Me.txtGCardNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "财务卡号"
        '
        'gbEmpty
        '
        Me.gbEmpty.Controls.Add(Me.txtEHandNo)
        Me.gbEmpty.Controls.Add(Me.Label7)
        Me.gbEmpty.Controls.Add(Me.txtEMoneyNow)
        Me.gbEmpty.Controls.Add(Me.Label8)
        Me.gbEmpty.Controls.Add(Me.txtEParkNo)
        Me.gbEmpty.Controls.Add(Me.Label9)
        Me.gbEmpty.Controls.Add(Me.txtEMoneyOld)
        Me.gbEmpty.Controls.Add(Me.Label10)
        Me.gbEmpty.Controls.Add(Me.txtEETime)
        Me.gbEmpty.Controls.Add(Me.Label11)
        Me.gbEmpty.Controls.Add(Me.txtECardNo)
        Me.gbEmpty.Controls.Add(Me.Label12)
        Me.gbEmpty.Location = New System.Drawing.Point(4, 415)
        Me.gbEmpty.Name = "gbEmpty"
        Me.gbEmpty.Size = New System.Drawing.Size(904, 100)
        Me.gbEmpty.TabIndex = 9
        Me.gbEmpty.TabStop = False
        '
        'txtEHandNo
        '
        Me.txtEHandNo.BackColor = System.Drawing.Color.White
        Me.txtEHandNo.Location = New System.Drawing.Point(721, 57)
        Me.txtEHandNo.Name = "txtEHandNo"
        Me.txtEHandNo.ReadOnly = True
        Me.txtEHandNo.Size = New System.Drawing.Size(166, 26)
        Me.txtEHandNo.TabIndex = 13
        Me.txtEHandNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(614, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "手持机编号"
        '
        'txtEMoneyNow
        '
        Me.txtEMoneyNow.BackColor = System.Drawing.Color.White
        Me.txtEMoneyNow.Location = New System.Drawing.Point(388, 57)
        Me.txtEMoneyNow.Name = "txtEMoneyNow"
        Me.txtEMoneyNow.ReadOnly = True
        Me.txtEMoneyNow.Size = New System.Drawing.Size(166, 26)
        Me.txtEMoneyNow.TabIndex = 11
        Me.txtEMoneyNow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(630, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "车场编号"
        '
        'txtEParkNo
        '
        Me.txtEParkNo.BackColor = System.Drawing.Color.White
        Me.txtEParkNo.Location = New System.Drawing.Point(721, 22)
        Me.txtEParkNo.Name = "txtEParkNo"
        Me.txtEParkNo.ReadOnly = True
        Me.txtEParkNo.Size = New System.Drawing.Size(166, 26)
        Me.txtEParkNo.TabIndex = 7
        Me.txtEParkNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(309, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "曾有金额"
        '
        'txtEMoneyOld
        '
        Me.txtEMoneyOld.BackColor = System.Drawing.Color.White
        Me.txtEMoneyOld.Location = New System.Drawing.Point(388, 22)
        Me.txtEMoneyOld.Name = "txtEMoneyOld"
        Me.txtEMoneyOld.ReadOnly = True
        Me.txtEMoneyOld.Size = New System.Drawing.Size(166, 26)
        Me.txtEMoneyOld.TabIndex = 9
        Me.txtEMoneyOld.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(309, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "现有金额"
        '
        'txtEETime
        '
        Me.txtEETime.BackColor = System.Drawing.Color.White
        Me.txtEETime.Location = New System.Drawing.Point(98, 57)
        Me.txtEETime.Name = "txtEETime"
        Me.txtEETime.ReadOnly = True
        Me.txtEETime.Size = New System.Drawing.Size(166, 26)
        Me.txtEETime.TabIndex = 5
        Me.txtEETime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "清空时间"
        '
        'txtECardNo
        '
        Me.txtECardNo.BackColor = System.Drawing.Color.White
        Me.txtECardNo.Location = New System.Drawing.Point(98, 22)
        Me.txtECardNo.Name = "txtECardNo"
        Me.txtECardNo.ReadOnly = True
        Me.txtECardNo.Size = New System.Drawing.Size(166, 26)
        Me.txtECardNo.TabIndex = 3
        Me.txtECardNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "财务卡号"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(2, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(925, 552)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmdExport)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.dgvDuty)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.cmdQuery)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.gbEmpty)
        Me.TabPage1.Controls.Add(Me.gbGet)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(917, 522)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "财务卡查询"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmdExport
        '
        Me.cmdExport.Enabled = False
        Me.cmdExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExport.Location = New System.Drawing.Point(808, 67)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(100, 48)
        Me.cmdExport.TabIndex = 10
        Me.cmdExport.Text = "导 出"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chrIti)
        Me.TabPage2.Controls.Add(Me.lvList)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(917, 522)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "财务卡统计"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chrIti
        '
        Me.chrIti.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chrIti.BackGradientEndColor = System.Drawing.Color.White
        Me.chrIti.BackGradientType = Dundas.Charting.WinControl.GradientType.TopBottom
        Me.chrIti.BorderLineColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.chrIti.BorderLineStyle = Dundas.Charting.WinControl.ChartDashStyle.Solid
        Me.chrIti.BorderSkin.FrameBackColor = System.Drawing.Color.CornflowerBlue
        Me.chrIti.BorderSkin.FrameBackGradientEndColor = System.Drawing.Color.CornflowerBlue
        Me.chrIti.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        Me.chrIti.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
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
        Me.chrIti.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.BackColor = System.Drawing.Color.White
        Legend1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Legend1.Docking = Dundas.Charting.WinControl.LegendDocking.Right
        Legend1.LegendStyle = Dundas.Charting.WinControl.LegendStyle.Table
        Legend1.Name = "Default"
        Legend1.ShadowOffset = 2
        Me.chrIti.Legends.Add(Legend1)
        Me.chrIti.Location = New System.Drawing.Point(489, 7)
        Me.chrIti.Name = "chrIti"
        Me.chrIti.Palette = Dundas.Charting.WinControl.ChartColorPalette.BrightPastel
        Series1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Series1.Name = "提取金额"
        Series1.PaletteCustomColors = New System.Drawing.Color(-1) {}
        Series1.ShadowOffset = 2
        Series1.ShowLabelAsValue = True
        Series1.SmartLabels.Enabled = True
        Series2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Series2.Name = "清空金额"
        Series2.PaletteCustomColors = New System.Drawing.Color(-1) {}
        Series2.ShadowOffset = 2
        Series2.ShowLabelAsValue = True
        Series2.SmartLabels.Enabled = True
        Me.chrIti.Series.Add(Series1)
        Me.chrIti.Series.Add(Series2)
        Me.chrIti.Size = New System.Drawing.Size(425, 512)
        Me.chrIti.TabIndex = 8
        Me.chrIti.Text = "Chart1"
        Title1.Name = "Title1"
        Me.chrIti.Titles.Add(Title1)
        Me.chrIti.UI.Toolbar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.chrIti.UI.Toolbar.BorderSkin.PageColor = System.Drawing.Color.Transparent
        Me.chrIti.UI.Toolbar.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
        '
        'lvList
        '
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.Location = New System.Drawing.Point(4, 143)
        Me.lvList.Margin = New System.Windows.Forms.Padding(5)
        Me.lvList.MultiSelect = False
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(475, 371)
        Me.lvList.TabIndex = 7
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ID"
        Me.ColumnHeader1.Width = 30
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "财务卡"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "提取总金额"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 160
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "清空总金额"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 160
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdExportCWIti)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.cmdIti)
        Me.GroupBox5.Controls.Add(Me.dtpTime2)
        Me.GroupBox5.Controls.Add(Me.dtpTime1)
        Me.GroupBox5.Controls.Add(Me.RadioButton3)
        Me.GroupBox5.Controls.Add(Me.optAll)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 7)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(475, 127)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "时间范围"
        '
        'cmdExportCWIti
        '
        Me.cmdExportCWIti.Enabled = False
        Me.cmdExportCWIti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExportCWIti.Image = CType(resources.GetObject("cmdExportCWIti.Image"), System.Drawing.Image)
        Me.cmdExportCWIti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportCWIti.Location = New System.Drawing.Point(367, 69)
        Me.cmdExportCWIti.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExportCWIti.Name = "cmdExportCWIti"
        Me.cmdExportCWIti.Size = New System.Drawing.Size(100, 48)
        Me.cmdExportCWIti.TabIndex = 11
        Me.cmdExportCWIti.Text = "导 出"
        Me.cmdExportCWIti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExportCWIti.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(173, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 16)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "-"
        '
        'cmdIti
        '
        Me.cmdIti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIti.Image = CType(resources.GetObject("cmdIti.Image"), System.Drawing.Image)
        Me.cmdIti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdIti.Location = New System.Drawing.Point(367, 13)
        Me.cmdIti.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdIti.Name = "cmdIti"
        Me.cmdIti.Size = New System.Drawing.Size(100, 48)
        Me.cmdIti.TabIndex = 6
        Me.cmdIti.Text = "查 询"
        Me.cmdIti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdIti.UseVisualStyleBackColor = True
        '
        'dtpTime2
        '
        Me.dtpTime2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTime2.Location = New System.Drawing.Point(196, 83)
        Me.dtpTime2.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTime2.Name = "dtpTime2"
        Me.dtpTime2.Size = New System.Drawing.Size(118, 26)
        Me.dtpTime2.TabIndex = 3
        '
        'dtpTime1
        '
        Me.dtpTime1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTime1.Location = New System.Drawing.Point(48, 83)
        Me.dtpTime1.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTime1.Name = "dtpTime1"
        Me.dtpTime1.Size = New System.Drawing.Size(118, 26)
        Me.dtpTime1.TabIndex = 2
        Me.dtpTime1.Value = New Date(2015, 2, 1, 9, 41, 0, 0)
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(28, 55)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(90, 20)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.Text = "指定时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Checked = True
        Me.optAll.Location = New System.Drawing.Point(28, 27)
        Me.optAll.Margin = New System.Windows.Forms.Padding(4)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(90, 20)
        Me.optAll.TabIndex = 0
        Me.optAll.TabStop = True
        Me.optAll.Text = "全部记录"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblNums, Me.ToolStripStatusLabel2, Me.lblTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 554)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(929, 30)
        Me.StatusStrip1.TabIndex = 21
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
        'frmCaiWu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(929, 584)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmCaiWu"
        Me.Text = "财务卡取手持机内金额、清空手持机卡内总金额清空"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvDuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbGet.ResumeLayout(False)
        Me.gbGet.PerformLayout()
        Me.gbEmpty.ResumeLayout(False)
        Me.gbEmpty.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.chrIti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Cmenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents optGet As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents optOneTime As System.Windows.Forms.RadioButton
    Friend WithEvents optAllTime As System.Windows.Forms.RadioButton
    Friend WithEvents cmdQuery As System.Windows.Forms.Button
    Friend WithEvents dgvDuty As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCardList As System.Windows.Forms.ComboBox
    Friend WithEvents optOneCard As System.Windows.Forms.RadioButton
    Friend WithEvents optAllCard As System.Windows.Forms.RadioButton
    Friend WithEvents gbGet As System.Windows.Forms.GroupBox
    Friend WithEvents txtGHandNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtGAllMoney As System.Windows.Forms.TextBox
    Friend WithEvents txtGParkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGGetMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGGetTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGCardNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbEmpty As System.Windows.Forms.GroupBox
    Friend WithEvents txtEHandNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEMoneyNow As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEParkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtEMoneyOld As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEETime As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtECardNo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpTime2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTime1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents chrIti As Dundas.Charting.WinControl.Chart
    Friend WithEvents lvList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdIti As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblNums As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdExportCWIti As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsDelOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsDelAll As System.Windows.Forms.ToolStripMenuItem
End Class
