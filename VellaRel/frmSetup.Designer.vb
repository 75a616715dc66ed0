<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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

    '注意: 下面的过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtE9 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtE8 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtE7 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtE6 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtE5 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtE4 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtE3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtE2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtE1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBD = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbCom = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtE0 = New System.Windows.Forms.TextBox
        Me.txtAC = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAA = New System.Windows.Forms.TextBox
        Me.txtXY = New System.Windows.Forms.TextBox
        Me.TabSys = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkCom = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkSound_Close = New System.Windows.Forms.CheckBox
        Me.chkSound_Data = New System.Windows.Forms.CheckBox
        Me.chkSound_Conn = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.chkChangeMonth = New System.Windows.Forms.CheckBox
        Me.chkChangeDay = New System.Windows.Forms.CheckBox
        Me.chkStop = New System.Windows.Forms.CheckBox
        Me.chkStart = New System.Windows.Forms.CheckBox
        Me.optNoBackUp = New System.Windows.Forms.RadioButton
        Me.optBackUp = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.optNoShow = New System.Windows.Forms.RadioButton
        Me.optShowInfo = New System.Windows.Forms.RadioButton
        Me.chkShow_Others = New System.Windows.Forms.CheckBox
        Me.chkShow_InOut = New System.Windows.Forms.CheckBox
        Me.chkShow_Net = New System.Windows.Forms.CheckBox
        Me.chkShow_Conn = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbMonths = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmdCls = New System.Windows.Forms.Button
        Me.cmdSet = New System.Windows.Forms.Button
        Me.TabSys.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(351, 150)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 16)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "E9"
        '
        'txtE9
        '
        Me.txtE9.Location = New System.Drawing.Point(381, 147)
        Me.txtE9.Name = "txtE9"
        Me.txtE9.Size = New System.Drawing.Size(100, 26)
        Me.txtE9.TabIndex = 24
        Me.txtE9.Text = "临时卡"
        Me.txtE9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(351, 118)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "E8"
        '
        'txtE8
        '
        Me.txtE8.Location = New System.Drawing.Point(381, 115)
        Me.txtE8.Name = "txtE8"
        Me.txtE8.Size = New System.Drawing.Size(100, 26)
        Me.txtE8.TabIndex = 22
        Me.txtE8.Text = "临时卡"
        Me.txtE8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(351, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 16)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "E7"
        '
        'txtE7
        '
        Me.txtE7.Location = New System.Drawing.Point(381, 83)
        Me.txtE7.Name = "txtE7"
        Me.txtE7.Size = New System.Drawing.Size(100, 26)
        Me.txtE7.TabIndex = 20
        Me.txtE7.Text = "临时卡"
        Me.txtE7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(351, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "E6"
        '
        'txtE6
        '
        Me.txtE6.Location = New System.Drawing.Point(381, 51)
        Me.txtE6.Name = "txtE6"
        Me.txtE6.Size = New System.Drawing.Size(100, 26)
        Me.txtE6.TabIndex = 18
        Me.txtE6.Text = "临时卡"
        Me.txtE6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(351, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "E5"
        '
        'txtE5
        '
        Me.txtE5.Location = New System.Drawing.Point(381, 19)
        Me.txtE5.Name = "txtE5"
        Me.txtE5.Size = New System.Drawing.Size(100, 26)
        Me.txtE5.TabIndex = 16
        Me.txtE5.Text = "临时卡"
        Me.txtE5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(198, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "E4"
        '
        'txtE4
        '
        Me.txtE4.Location = New System.Drawing.Point(228, 147)
        Me.txtE4.Name = "txtE4"
        Me.txtE4.Size = New System.Drawing.Size(100, 26)
        Me.txtE4.TabIndex = 14
        Me.txtE4.Text = "临时卡"
        Me.txtE4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(198, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "E3"
        '
        'txtE3
        '
        Me.txtE3.Location = New System.Drawing.Point(228, 115)
        Me.txtE3.Name = "txtE3"
        Me.txtE3.Size = New System.Drawing.Size(100, 26)
        Me.txtE3.TabIndex = 12
        Me.txtE3.Text = "临时卡"
        Me.txtE3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(198, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "E2"
        '
        'txtE2
        '
        Me.txtE2.Location = New System.Drawing.Point(228, 83)
        Me.txtE2.Name = "txtE2"
        Me.txtE2.Size = New System.Drawing.Size(100, 26)
        Me.txtE2.TabIndex = 10
        Me.txtE2.Text = "小客车"
        Me.txtE2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(198, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "E1"
        '
        'txtE1
        '
        Me.txtE1.Location = New System.Drawing.Point(228, 51)
        Me.txtE1.Name = "txtE1"
        Me.txtE1.Size = New System.Drawing.Size(100, 26)
        Me.txtE1.TabIndex = 8
        Me.txtE1.Text = "大卡车"
        Me.txtE1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "BD"
        '
        'txtBD
        '
        Me.txtBD.Location = New System.Drawing.Point(66, 83)
        Me.txtBD.Name = "txtBD"
        Me.txtBD.Size = New System.Drawing.Size(100, 26)
        Me.txtBD.TabIndex = 4
        Me.txtBD.Text = "会员卡"
        Me.txtBD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(36, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "AC"
        '
        'cmbCom
        '
        Me.cmbCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom.FormattingEnabled = True
        Me.cmbCom.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cmbCom.Location = New System.Drawing.Point(217, 84)
        Me.cmbCom.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbCom.Name = "cmbCom"
        Me.cmbCom.Size = New System.Drawing.Size(171, 24)
        Me.cmbCom.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(198, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "E0"
        '
        'txtE0
        '
        Me.txtE0.Location = New System.Drawing.Point(228, 19)
        Me.txtE0.Name = "txtE0"
        Me.txtE0.Size = New System.Drawing.Size(100, 26)
        Me.txtE0.TabIndex = 6
        Me.txtE0.Text = "超大车"
        Me.txtE0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAC
        '
        Me.txtAC.Location = New System.Drawing.Point(66, 51)
        Me.txtAC.Name = "txtAC"
        Me.txtAC.Size = New System.Drawing.Size(100, 26)
        Me.txtAC.TabIndex = 2
        Me.txtAC.Text = "考勤卡"
        Me.txtAC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "AA"
        '
        'txtAA
        '
        Me.txtAA.Location = New System.Drawing.Point(66, 19)
        Me.txtAA.Name = "txtAA"
        Me.txtAA.Size = New System.Drawing.Size(100, 26)
        Me.txtAA.TabIndex = 0
        Me.txtAA.Text = "充值卡"
        Me.txtAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXY
        '
        Me.txtXY.Location = New System.Drawing.Point(217, 145)
        Me.txtXY.Margin = New System.Windows.Forms.Padding(4)
        Me.txtXY.Name = "txtXY"
        Me.txtXY.ReadOnly = True
        Me.txtXY.Size = New System.Drawing.Size(171, 26)
        Me.txtXY.TabIndex = 3
        Me.txtXY.Text = "115200,N,8,1"
        Me.txtXY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabSys
        '
        Me.TabSys.Controls.Add(Me.TabPage1)
        Me.TabSys.Controls.Add(Me.TabPage2)
        Me.TabSys.Controls.Add(Me.TabPage3)
        Me.TabSys.Controls.Add(Me.TabPage4)
        Me.TabSys.Controls.Add(Me.TabPage5)
        Me.TabSys.Controls.Add(Me.TabPage6)
        Me.TabSys.Location = New System.Drawing.Point(2, 2)
        Me.TabSys.Name = "TabSys"
        Me.TabSys.SelectedIndex = 0
        Me.TabSys.Size = New System.Drawing.Size(533, 243)
        Me.TabSys.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkCom)
        Me.TabPage1.Controls.Add(Me.txtXY)
        Me.TabPage1.Controls.Add(Me.cmbCom)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(525, 213)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "通信串口"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkCom
        '
        Me.chkCom.AutoSize = True
        Me.chkCom.Location = New System.Drawing.Point(118, 24)
        Me.chkCom.Name = "chkCom"
        Me.chkCom.Size = New System.Drawing.Size(155, 20)
        Me.chkCom.TabIndex = 6
        Me.chkCom.Text = "启用串口接收数据"
        Me.chkCom.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 148)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "通信协议"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(115, 84)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "通信端口"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkSound_Close)
        Me.TabPage2.Controls.Add(Me.chkSound_Data)
        Me.TabPage2.Controls.Add(Me.chkSound_Conn)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(525, 213)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "语音提示"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkSound_Close
        '
        Me.chkSound_Close.AutoSize = True
        Me.chkSound_Close.Checked = True
        Me.chkSound_Close.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSound_Close.Location = New System.Drawing.Point(110, 122)
        Me.chkSound_Close.Name = "chkSound_Close"
        Me.chkSound_Close.Size = New System.Drawing.Size(251, 20)
        Me.chkSound_Close.TabIndex = 2
        Me.chkSound_Close.Text = "当手持机断开连接时语音提醒。"
        Me.chkSound_Close.UseVisualStyleBackColor = True
        '
        'chkSound_Data
        '
        Me.chkSound_Data.AutoSize = True
        Me.chkSound_Data.Checked = True
        Me.chkSound_Data.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSound_Data.Location = New System.Drawing.Point(110, 78)
        Me.chkSound_Data.Name = "chkSound_Data"
        Me.chkSound_Data.Size = New System.Drawing.Size(251, 20)
        Me.chkSound_Data.TabIndex = 1
        Me.chkSound_Data.Text = "当接收到无线数据时语音提醒。"
        Me.chkSound_Data.UseVisualStyleBackColor = True
        '
        'chkSound_Conn
        '
        Me.chkSound_Conn.AutoSize = True
        Me.chkSound_Conn.Checked = True
        Me.chkSound_Conn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSound_Conn.Location = New System.Drawing.Point(110, 37)
        Me.chkSound_Conn.Name = "chkSound_Conn"
        Me.chkSound_Conn.Size = New System.Drawing.Size(235, 20)
        Me.chkSound_Conn.TabIndex = 0
        Me.chkSound_Conn.Text = "当有手持机联网时语音提醒。"
        Me.chkSound_Conn.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.txtE9)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.txtE8)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.txtE7)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.txtE6)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.txtE5)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.txtE4)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.txtE3)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.txtE2)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.txtE1)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.txtE0)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.txtBD)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.txtAC)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.txtAA)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(525, 213)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "停车卡类型"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkChangeMonth)
        Me.TabPage4.Controls.Add(Me.chkChangeDay)
        Me.TabPage4.Controls.Add(Me.chkStop)
        Me.TabPage4.Controls.Add(Me.chkStart)
        Me.TabPage4.Controls.Add(Me.optNoBackUp)
        Me.TabPage4.Controls.Add(Me.optBackUp)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(525, 213)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "数据备份"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkChangeMonth
        '
        Me.chkChangeMonth.AutoSize = True
        Me.chkChangeMonth.Checked = True
        Me.chkChangeMonth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChangeMonth.Location = New System.Drawing.Point(88, 172)
        Me.chkChangeMonth.Name = "chkChangeMonth"
        Me.chkChangeMonth.Size = New System.Drawing.Size(139, 20)
        Me.chkChangeMonth.TabIndex = 5
        Me.chkChangeMonth.Text = "跨月时自动备份"
        Me.chkChangeMonth.UseVisualStyleBackColor = True
        '
        'chkChangeDay
        '
        Me.chkChangeDay.AutoSize = True
        Me.chkChangeDay.Location = New System.Drawing.Point(88, 134)
        Me.chkChangeDay.Name = "chkChangeDay"
        Me.chkChangeDay.Size = New System.Drawing.Size(139, 20)
        Me.chkChangeDay.TabIndex = 4
        Me.chkChangeDay.Text = "跨天时自动备份"
        Me.chkChangeDay.UseVisualStyleBackColor = True
        '
        'chkStop
        '
        Me.chkStop.AutoSize = True
        Me.chkStop.Location = New System.Drawing.Point(88, 93)
        Me.chkStop.Name = "chkStop"
        Me.chkStop.Size = New System.Drawing.Size(171, 20)
        Me.chkStop.TabIndex = 3
        Me.chkStop.Text = "系统退出时自动备份"
        Me.chkStop.UseVisualStyleBackColor = True
        '
        'chkStart
        '
        Me.chkStart.AutoSize = True
        Me.chkStart.Location = New System.Drawing.Point(88, 57)
        Me.chkStart.Name = "chkStart"
        Me.chkStart.Size = New System.Drawing.Size(171, 20)
        Me.chkStart.TabIndex = 2
        Me.chkStart.Text = "系统启动时自动备份"
        Me.chkStart.UseVisualStyleBackColor = True
        '
        'optNoBackUp
        '
        Me.optNoBackUp.AutoSize = True
        Me.optNoBackUp.Location = New System.Drawing.Point(311, 20)
        Me.optNoBackUp.Name = "optNoBackUp"
        Me.optNoBackUp.Size = New System.Drawing.Size(90, 20)
        Me.optNoBackUp.TabIndex = 1
        Me.optNoBackUp.Text = "关闭备份"
        Me.optNoBackUp.UseVisualStyleBackColor = True
        '
        'optBackUp
        '
        Me.optBackUp.AutoSize = True
        Me.optBackUp.Checked = True
        Me.optBackUp.Location = New System.Drawing.Point(50, 20)
        Me.optBackUp.Name = "optBackUp"
        Me.optBackUp.Size = New System.Drawing.Size(90, 20)
        Me.optBackUp.TabIndex = 0
        Me.optBackUp.TabStop = True
        Me.optBackUp.Text = "启动备份"
        Me.optBackUp.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.optNoShow)
        Me.TabPage5.Controls.Add(Me.optShowInfo)
        Me.TabPage5.Controls.Add(Me.chkShow_Others)
        Me.TabPage5.Controls.Add(Me.chkShow_InOut)
        Me.TabPage5.Controls.Add(Me.chkShow_Net)
        Me.TabPage5.Controls.Add(Me.chkShow_Conn)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(525, 213)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "实时信息显示"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'optNoShow
        '
        Me.optNoShow.AutoSize = True
        Me.optNoShow.Location = New System.Drawing.Point(311, 20)
        Me.optNoShow.Name = "optNoShow"
        Me.optNoShow.Size = New System.Drawing.Size(154, 20)
        Me.optNoShow.TabIndex = 6
        Me.optNoShow.Text = "关闭信息实时显示"
        Me.optNoShow.UseVisualStyleBackColor = True
        '
        'optShowInfo
        '
        Me.optShowInfo.AutoSize = True
        Me.optShowInfo.Checked = True
        Me.optShowInfo.Location = New System.Drawing.Point(50, 20)
        Me.optShowInfo.Name = "optShowInfo"
        Me.optShowInfo.Size = New System.Drawing.Size(154, 20)
        Me.optShowInfo.TabIndex = 5
        Me.optShowInfo.TabStop = True
        Me.optShowInfo.Text = "启动信息实时显示"
        Me.optShowInfo.UseVisualStyleBackColor = True
        '
        'chkShow_Others
        '
        Me.chkShow_Others.AutoSize = True
        Me.chkShow_Others.Checked = True
        Me.chkShow_Others.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShow_Others.Location = New System.Drawing.Point(88, 172)
        Me.chkShow_Others.Name = "chkShow_Others"
        Me.chkShow_Others.Size = New System.Drawing.Size(347, 20)
        Me.chkShow_Others.TabIndex = 4
        Me.chkShow_Others.Text = "实时显示系统其它信息（考勤、时间同步等）"
        Me.chkShow_Others.UseVisualStyleBackColor = True
        '
        'chkShow_InOut
        '
        Me.chkShow_InOut.AutoSize = True
        Me.chkShow_InOut.Checked = True
        Me.chkShow_InOut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShow_InOut.Location = New System.Drawing.Point(88, 136)
        Me.chkShow_InOut.Name = "chkShow_InOut"
        Me.chkShow_InOut.Size = New System.Drawing.Size(187, 20)
        Me.chkShow_InOut.TabIndex = 3
        Me.chkShow_InOut.Text = "实时显示进出车辆信息"
        Me.chkShow_InOut.UseVisualStyleBackColor = True
        '
        'chkShow_Net
        '
        Me.chkShow_Net.AutoSize = True
        Me.chkShow_Net.Checked = True
        Me.chkShow_Net.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShow_Net.Location = New System.Drawing.Point(88, 94)
        Me.chkShow_Net.Name = "chkShow_Net"
        Me.chkShow_Net.Size = New System.Drawing.Size(203, 20)
        Me.chkShow_Net.TabIndex = 2
        Me.chkShow_Net.Text = "实时显示手持机注册信息"
        Me.chkShow_Net.UseVisualStyleBackColor = True
        '
        'chkShow_Conn
        '
        Me.chkShow_Conn.AutoSize = True
        Me.chkShow_Conn.Checked = True
        Me.chkShow_Conn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShow_Conn.Location = New System.Drawing.Point(88, 57)
        Me.chkShow_Conn.Name = "chkShow_Conn"
        Me.chkShow_Conn.Size = New System.Drawing.Size(203, 20)
        Me.chkShow_Conn.TabIndex = 1
        Me.chkShow_Conn.Text = "实时显示手持机联网信息"
        Me.chkShow_Conn.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label17)
        Me.TabPage6.Controls.Add(Me.cmbMonths)
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(525, 213)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "数据维护"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(401, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 16)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "个月"
        '
        'cmbMonths
        '
        Me.cmbMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonths.FormattingEnabled = True
        Me.cmbMonths.Items.AddRange(New Object() {"永久", "3", "6", "9", "12", "18", "24", "36"})
        Me.cmbMonths.Location = New System.Drawing.Point(263, 80)
        Me.cmbMonths.Name = "cmbMonths"
        Me.cmbMonths.Size = New System.Drawing.Size(121, 24)
        Me.cmbMonths.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(89, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "系统历史数据默认保存"
        '
        'cmdCls
        '
        Me.cmdCls.BackColor = System.Drawing.Color.Aqua
        Me.cmdCls.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCls.Location = New System.Drawing.Point(317, 252)
        Me.cmdCls.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCls.Name = "cmdCls"
        Me.cmdCls.Size = New System.Drawing.Size(156, 55)
        Me.cmdCls.TabIndex = 5
        Me.cmdCls.Text = "取消"
        Me.cmdCls.UseVisualStyleBackColor = False
        '
        'cmdSet
        '
        Me.cmdSet.BackColor = System.Drawing.Color.Aqua
        Me.cmdSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSet.Location = New System.Drawing.Point(56, 252)
        Me.cmdSet.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(156, 55)
        Me.cmdSet.TabIndex = 4
        Me.cmdSet.Text = "设置"
        Me.cmdSet.UseVisualStyleBackColor = False
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(537, 313)
        Me.Controls.Add(Me.TabSys)
        Me.Controls.Add(Me.cmdCls)
        Me.Controls.Add(Me.cmdSet)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "系统参数设置"
        Me.TabSys.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtE9 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtE8 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtE7 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtE6 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtE5 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtE4 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtE3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtE2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtE1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBD As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCom As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtE0 As System.Windows.Forms.TextBox
    Friend WithEvents txtAC As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAA As System.Windows.Forms.TextBox
    Friend WithEvents txtXY As System.Windows.Forms.TextBox
    Friend WithEvents TabSys As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkSound_Conn As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents cmdCls As System.Windows.Forms.Button
    Friend WithEvents cmdSet As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkChangeDay As System.Windows.Forms.CheckBox
    Friend WithEvents chkStop As System.Windows.Forms.CheckBox
    Friend WithEvents chkStart As System.Windows.Forms.CheckBox
    Friend WithEvents optNoBackUp As System.Windows.Forms.RadioButton
    Friend WithEvents optBackUp As System.Windows.Forms.RadioButton
    Friend WithEvents chkChangeMonth As System.Windows.Forms.CheckBox
    Friend WithEvents chkSound_Close As System.Windows.Forms.CheckBox
    Friend WithEvents chkSound_Data As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents chkShow_Others As System.Windows.Forms.CheckBox
    Friend WithEvents chkShow_InOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkShow_Net As System.Windows.Forms.CheckBox
    Friend WithEvents chkShow_Conn As System.Windows.Forms.CheckBox
    Friend WithEvents optNoShow As System.Windows.Forms.RadioButton
    Friend WithEvents optShowInfo As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbMonths As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkCom As System.Windows.Forms.CheckBox
End Class
