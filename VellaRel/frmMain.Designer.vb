<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ssSys = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.msSys = New System.Windows.Forms.MenuStrip
        Me.系统ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.功能ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.tsHandIni = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsHand = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.数据DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsCarInOut = New System.Windows.Forms.ToolStripMenuItem
        Me.tsDataView = New System.Windows.Forms.ToolStripMenuItem
        Me.tsDataIti = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMoney = New System.Windows.Forms.ToolStripMenuItem
        Me.tsDay = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsData = New System.Windows.Forms.ToolStripMenuItem
        Me.tsTeSu = New System.Windows.Forms.ToolStripMenuItem
        Me.tsQueryCarTime = New System.Windows.Forms.ToolStripMenuItem
        Me.tsQueryMoney = New System.Windows.Forms.ToolStripMenuItem
        Me.tsNoRecord = New System.Windows.Forms.ToolStripMenuItem
        Me.tWindows = New System.Windows.Forms.ToolStripMenuItem
        Me.tsCD = New System.Windows.Forms.ToolStripMenuItem
        Me.tsVer = New System.Windows.Forms.ToolStripMenuItem
        Me.tsHor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsClose = New System.Windows.Forms.ToolStripMenuItem
        Me.关于ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.timConn = New System.Windows.Forms.Timer(Me.components)
        Me.timStatus = New System.Windows.Forms.Timer(Me.components)
        Me.mmc = New AxMCI.AxMMControl
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tUser = New System.Windows.Forms.ToolStripButton
        Me.tSetup = New System.Windows.Forms.ToolStripButton
        Me.tHandIni = New System.Windows.Forms.ToolStripButton
        Me.tHand = New System.Windows.Forms.ToolStripButton
        Me.tKaoQin = New System.Windows.Forms.ToolStripButton
        Me.tCaiWu = New System.Windows.Forms.ToolStripButton
        Me.tCarInOut = New System.Windows.Forms.ToolStripButton
        Me.tLeft = New System.Windows.Forms.ToolStripButton
        Me.tMoney = New System.Windows.Forms.ToolStripButton
        Me.tDay = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.tTeShu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.tQuery_Time = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.tQuery_Money = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.tNoRecord = New System.Windows.Forms.ToolStripMenuItem
        Me.tAbout = New System.Windows.Forms.ToolStripButton
        Me.tQuit = New System.Windows.Forms.ToolStripButton
        Me.gbLeftNums = New System.Windows.Forms.GroupBox
        Me.lblPNums = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTime = New System.Windows.Forms.Label
        Me.ssSys.SuspendLayout()
        Me.msSys.SuspendLayout()
        CType(Me.mmc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.gbLeftNums.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssSys
        '
        Me.ssSys.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.ssSys.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tsInfo})
        Me.ssSys.Location = New System.Drawing.Point(0, 716)
        Me.ssSys.Name = "ssSys"
        Me.ssSys.Size = New System.Drawing.Size(1028, 30)
        Me.ssSys.TabIndex = 1
        Me.ssSys.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(90, 25)
        Me.ToolStripStatusLabel1.Text = "系统状态："
        '
        'tsInfo
        '
        Me.tsInfo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsInfo.Name = "tsInfo"
        Me.tsInfo.Size = New System.Drawing.Size(46, 25)
        Me.tsInfo.Text = "就绪"
        '
        'msSys
        '
        Me.msSys.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系统ToolStripMenuItem, Me.功能ToolStripMenuItem, Me.数据DToolStripMenuItem, Me.tWindows, Me.关于ToolStripMenuItem})
        Me.msSys.Location = New System.Drawing.Point(0, 0)
        Me.msSys.Name = "msSys"
        Me.msSys.Size = New System.Drawing.Size(1028, 24)
        Me.msSys.TabIndex = 4
        Me.msSys.Text = "MenuStrip1"
        '
        '系统ToolStripMenuItem
        '
        Me.系统ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.tsQuit})
        Me.系统ToolStripMenuItem.Name = "系统ToolStripMenuItem"
        Me.系统ToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.系统ToolStripMenuItem.Text = "系统(&S)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(107, 6)
        '
        'tsQuit
        '
        Me.tsQuit.Image = CType(resources.GetObject("tsQuit.Image"), System.Drawing.Image)
        Me.tsQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsQuit.Name = "tsQuit"
        Me.tsQuit.Size = New System.Drawing.Size(110, 38)
        Me.tsQuit.Text = "退出"
        '
        '功能ToolStripMenuItem
        '
        Me.功能ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSetup, Me.tsHandIni, Me.ToolStripMenuItem2, Me.tsHand, Me.ToolStripSeparator2})
        Me.功能ToolStripMenuItem.Name = "功能ToolStripMenuItem"
        Me.功能ToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.功能ToolStripMenuItem.Text = "功能(&F)"
        '
        'tsSetup
        '
        Me.tsSetup.Image = CType(resources.GetObject("tsSetup.Image"), System.Drawing.Image)
        Me.tsSetup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsSetup.Name = "tsSetup"
        Me.tsSetup.Size = New System.Drawing.Size(218, 38)
        Me.tsSetup.Text = "系统设置"
        '
        'tsHandIni
        '
        Me.tsHandIni.Image = CType(resources.GetObject("tsHandIni.Image"), System.Drawing.Image)
        Me.tsHandIni.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsHandIni.Name = "tsHandIni"
        Me.tsHandIni.Size = New System.Drawing.Size(218, 38)
        Me.tsHandIni.Text = "企业名称和各分车场设置"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(215, 6)
        '
        'tsHand
        '
        Me.tsHand.Image = CType(resources.GetObject("tsHand.Image"), System.Drawing.Image)
        Me.tsHand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsHand.Name = "tsHand"
        Me.tsHand.Size = New System.Drawing.Size(218, 38)
        Me.tsHand.Text = "手持机设备状态"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(215, 6)
        '
        '数据DToolStripMenuItem
        '
        Me.数据DToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLeft, Me.ToolStripMenuItem1, Me.tsCarInOut, Me.tsDataView, Me.tsDataIti, Me.ToolStripMenuItem3, Me.tsMoney, Me.tsDay, Me.ToolStripMenuItem6, Me.tsData})
        Me.数据DToolStripMenuItem.Name = "数据DToolStripMenuItem"
        Me.数据DToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.数据DToolStripMenuItem.Text = "数据(&D)"
        '
        'tsLeft
        '
        Me.tsLeft.Image = CType(resources.GetObject("tsLeft.Image"), System.Drawing.Image)
        Me.tsLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsLeft.Name = "tsLeft"
        Me.tsLeft.Size = New System.Drawing.Size(158, 38)
        Me.tsLeft.Text = "当前可用车位"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(155, 6)
        '
        'tsCarInOut
        '
        Me.tsCarInOut.Image = CType(resources.GetObject("tsCarInOut.Image"), System.Drawing.Image)
        Me.tsCarInOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsCarInOut.Name = "tsCarInOut"
        Me.tsCarInOut.Size = New System.Drawing.Size(158, 38)
        Me.tsCarInOut.Text = "进出车辆总览"
        '
        'tsDataView
        '
        Me.tsDataView.Image = CType(resources.GetObject("tsDataView.Image"), System.Drawing.Image)
        Me.tsDataView.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDataView.Name = "tsDataView"
        Me.tsDataView.Size = New System.Drawing.Size(158, 38)
        Me.tsDataView.Text = "考勤记录总览"
        '
        'tsDataIti
        '
        Me.tsDataIti.Image = CType(resources.GetObject("tsDataIti.Image"), System.Drawing.Image)
        Me.tsDataIti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDataIti.Name = "tsDataIti"
        Me.tsDataIti.Size = New System.Drawing.Size(158, 38)
        Me.tsDataIti.Text = "财务数据总览"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(155, 6)
        '
        'tsMoney
        '
        Me.tsMoney.Image = CType(resources.GetObject("tsMoney.Image"), System.Drawing.Image)
        Me.tsMoney.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsMoney.Name = "tsMoney"
        Me.tsMoney.Size = New System.Drawing.Size(158, 38)
        Me.tsMoney.Text = "最近收费情况"
        '
        'tsDay
        '
        Me.tsDay.Image = CType(resources.GetObject("tsDay.Image"), System.Drawing.Image)
        Me.tsDay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDay.Name = "tsDay"
        Me.tsDay.Size = New System.Drawing.Size(158, 38)
        Me.tsDay.Text = "每日收费统计"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(155, 6)
        '
        'tsData
        '
        Me.tsData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTeSu, Me.tsQueryCarTime, Me.tsQueryMoney, Me.tsNoRecord})
        Me.tsData.Image = CType(resources.GetObject("tsData.Image"), System.Drawing.Image)
        Me.tsData.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsData.Name = "tsData"
        Me.tsData.Size = New System.Drawing.Size(158, 38)
        Me.tsData.Text = "各类特殊数据"
        '
        'tsTeSu
        '
        Me.tsTeSu.Image = CType(resources.GetObject("tsTeSu.Image"), System.Drawing.Image)
        Me.tsTeSu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsTeSu.Name = "tsTeSu"
        Me.tsTeSu.Size = New System.Drawing.Size(242, 38)
        Me.tsTeSu.Text = "手动指令清空数据"
        '
        'tsQueryCarTime
        '
        Me.tsQueryCarTime.Image = CType(resources.GetObject("tsQueryCarTime.Image"), System.Drawing.Image)
        Me.tsQueryCarTime.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsQueryCarTime.Name = "tsQueryCarTime"
        Me.tsQueryCarTime.Size = New System.Drawing.Size(242, 38)
        Me.tsQueryCarTime.Text = "手持机查询某车最近刷卡记录"
        '
        'tsQueryMoney
        '
        Me.tsQueryMoney.Image = CType(resources.GetObject("tsQueryMoney.Image"), System.Drawing.Image)
        Me.tsQueryMoney.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsQueryMoney.Name = "tsQueryMoney"
        Me.tsQueryMoney.Size = New System.Drawing.Size(242, 38)
        Me.tsQueryMoney.Text = "手持机查询某时间停车费情况"
        '
        'tsNoRecord
        '
        Me.tsNoRecord.Image = CType(resources.GetObject("tsNoRecord.Image"), System.Drawing.Image)
        Me.tsNoRecord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsNoRecord.Name = "tsNoRecord"
        Me.tsNoRecord.Size = New System.Drawing.Size(242, 38)
        Me.tsNoRecord.Text = "进出车未刷卡次数"
        '
        'tWindows
        '
        Me.tWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsCD, Me.tsVer, Me.tsHor, Me.tsClose})
        Me.tWindows.Name = "tWindows"
        Me.tWindows.Size = New System.Drawing.Size(59, 20)
        Me.tWindows.Text = "窗口(&W)"
        '
        'tsCD
        '
        Me.tsCD.Name = "tsCD"
        Me.tsCD.Size = New System.Drawing.Size(148, 22)
        Me.tsCD.Text = "层叠（&C）"
        '
        'tsVer
        '
        Me.tsVer.Name = "tsVer"
        Me.tsVer.Size = New System.Drawing.Size(148, 22)
        Me.tsVer.Text = "垂直平铺（&V）"
        '
        'tsHor
        '
        Me.tsHor.Name = "tsHor"
        Me.tsHor.Size = New System.Drawing.Size(148, 22)
        Me.tsHor.Text = "水平平铺（&H）"
        '
        'tsClose
        '
        Me.tsClose.Name = "tsClose"
        Me.tsClose.Size = New System.Drawing.Size(148, 22)
        Me.tsClose.Text = "全部关闭（&L）"
        '
        '关于ToolStripMenuItem
        '
        Me.关于ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsAbout})
        Me.关于ToolStripMenuItem.Name = "关于ToolStripMenuItem"
        Me.关于ToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.关于ToolStripMenuItem.Text = "关于(&A)"
        '
        'tsAbout
        '
        Me.tsAbout.Image = CType(resources.GetObject("tsAbout.Image"), System.Drawing.Image)
        Me.tsAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsAbout.Name = "tsAbout"
        Me.tsAbout.Size = New System.Drawing.Size(110, 38)
        Me.tsAbout.Text = "关于"
        '
        'timStatus
        '
        Me.timStatus.Interval = 500
        '
        'mmc
        '
        Me.mmc.Enabled = True
        Me.mmc.Location = New System.Drawing.Point(114, 518)
        Me.mmc.Name = "mmc"
        Me.mmc.OcxState = CType(resources.GetObject("mmc.OcxState"), System.Windows.Forms.AxHost.State)
        Me.mmc.Size = New System.Drawing.Size(190, 41)
        Me.mmc.TabIndex = 17
        Me.mmc.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tUser, Me.tSetup, Me.tHandIni, Me.tHand, Me.tKaoQin, Me.tCaiWu, Me.tCarInOut, Me.tLeft, Me.tMoney, Me.tDay, Me.ToolStripDropDownButton1, Me.tAbout, Me.tQuit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 67)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tUser
        '
        Me.tUser.Image = CType(resources.GetObject("tUser.Image"), System.Drawing.Image)
        Me.tUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tUser.Name = "tUser"
        Me.tUser.Size = New System.Drawing.Size(57, 64)
        Me.tUser.Text = "用户权限"
        Me.tUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tSetup
        '
        Me.tSetup.Image = CType(resources.GetObject("tSetup.Image"), System.Drawing.Image)
        Me.tSetup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tSetup.Name = "tSetup"
        Me.tSetup.Size = New System.Drawing.Size(57, 64)
        Me.tSetup.Text = "系统设置"
        Me.tSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tHandIni
        '
        Me.tHandIni.Image = CType(resources.GetObject("tHandIni.Image"), System.Drawing.Image)
        Me.tHandIni.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tHandIni.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tHandIni.Name = "tHandIni"
        Me.tHandIni.Size = New System.Drawing.Size(57, 64)
        Me.tHandIni.Text = "车场设置"
        Me.tHandIni.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tHand
        '
        Me.tHand.Image = CType(resources.GetObject("tHand.Image"), System.Drawing.Image)
        Me.tHand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tHand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tHand.Name = "tHand"
        Me.tHand.Size = New System.Drawing.Size(57, 64)
        Me.tHand.Text = "设备状态"
        Me.tHand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tHand.ToolTipText = "手持机"
        '
        'tKaoQin
        '
        Me.tKaoQin.Image = CType(resources.GetObject("tKaoQin.Image"), System.Drawing.Image)
        Me.tKaoQin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tKaoQin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tKaoQin.Name = "tKaoQin"
        Me.tKaoQin.Size = New System.Drawing.Size(57, 64)
        Me.tKaoQin.Text = "考勤记录"
        Me.tKaoQin.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tCaiWu
        '
        Me.tCaiWu.Image = CType(resources.GetObject("tCaiWu.Image"), System.Drawing.Image)
        Me.tCaiWu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tCaiWu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tCaiWu.Name = "tCaiWu"
        Me.tCaiWu.Size = New System.Drawing.Size(57, 64)
        Me.tCaiWu.Text = "财务管理"
        Me.tCaiWu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tCarInOut
        '
        Me.tCarInOut.Image = CType(resources.GetObject("tCarInOut.Image"), System.Drawing.Image)
        Me.tCarInOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tCarInOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tCarInOut.Name = "tCarInOut"
        Me.tCarInOut.Size = New System.Drawing.Size(57, 64)
        Me.tCarInOut.Text = "进出车辆"
        Me.tCarInOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tLeft
        '
        Me.tLeft.Image = CType(resources.GetObject("tLeft.Image"), System.Drawing.Image)
        Me.tLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tLeft.Name = "tLeft"
        Me.tLeft.Size = New System.Drawing.Size(57, 64)
        Me.tLeft.Text = "可用车位"
        Me.tLeft.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tMoney
        '
        Me.tMoney.Image = CType(resources.GetObject("tMoney.Image"), System.Drawing.Image)
        Me.tMoney.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tMoney.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tMoney.Name = "tMoney"
        Me.tMoney.Size = New System.Drawing.Size(57, 64)
        Me.tMoney.Text = "最近收费"
        Me.tMoney.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tDay
        '
        Me.tDay.Image = CType(resources.GetObject("tDay.Image"), System.Drawing.Image)
        Me.tDay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tDay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tDay.Name = "tDay"
        Me.tDay.Size = New System.Drawing.Size(57, 64)
        Me.tDay.Text = "收费统计"
        Me.tDay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.BackColor = System.Drawing.Color.White
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tTeShu, Me.ToolStripMenuItem4, Me.tQuery_Time, Me.ToolStripMenuItem5, Me.tQuery_Money, Me.ToolStripMenuItem7, Me.tNoRecord})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(66, 64)
        Me.ToolStripDropDownButton1.Text = "特殊数据"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tTeShu
        '
        Me.tTeShu.Image = CType(resources.GetObject("tTeShu.Image"), System.Drawing.Image)
        Me.tTeShu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tTeShu.Name = "tTeShu"
        Me.tTeShu.Size = New System.Drawing.Size(258, 54)
        Me.tTeShu.Text = "手动指令清空数据"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(255, 6)
        '
        'tQuery_Time
        '
        Me.tQuery_Time.Image = CType(resources.GetObject("tQuery_Time.Image"), System.Drawing.Image)
        Me.tQuery_Time.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tQuery_Time.Name = "tQuery_Time"
        Me.tQuery_Time.Size = New System.Drawing.Size(258, 54)
        Me.tQuery_Time.Text = "手持机查询某车最近刷卡记录"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(255, 6)
        '
        'tQuery_Money
        '
        Me.tQuery_Money.Image = CType(resources.GetObject("tQuery_Money.Image"), System.Drawing.Image)
        Me.tQuery_Money.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tQuery_Money.Name = "tQuery_Money"
        Me.tQuery_Money.Size = New System.Drawing.Size(258, 54)
        Me.tQuery_Money.Text = "手持机查询某时间停车费情况"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(255, 6)
        '
        'tNoRecord
        '
        Me.tNoRecord.Image = CType(resources.GetObject("tNoRecord.Image"), System.Drawing.Image)
        Me.tNoRecord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tNoRecord.Name = "tNoRecord"
        Me.tNoRecord.Size = New System.Drawing.Size(258, 54)
        Me.tNoRecord.Text = "进出车未刷卡次数"
        '
        'tAbout
        '
        Me.tAbout.Image = CType(resources.GetObject("tAbout.Image"), System.Drawing.Image)
        Me.tAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tAbout.Name = "tAbout"
        Me.tAbout.Size = New System.Drawing.Size(57, 64)
        Me.tAbout.Text = "关于系统"
        Me.tAbout.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tQuit
        '
        Me.tQuit.Image = CType(resources.GetObject("tQuit.Image"), System.Drawing.Image)
        Me.tQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tQuit.Name = "tQuit"
        Me.tQuit.Size = New System.Drawing.Size(57, 64)
        Me.tQuit.Text = "退出系统"
        Me.tQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'gbLeftNums
        '
        Me.gbLeftNums.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbLeftNums.Controls.Add(Me.lblPNums)
        Me.gbLeftNums.Location = New System.Drawing.Point(605, 28)
        Me.gbLeftNums.Name = "gbLeftNums"
        Me.gbLeftNums.Size = New System.Drawing.Size(128, 66)
        Me.gbLeftNums.TabIndex = 23
        Me.gbLeftNums.TabStop = False
        Me.gbLeftNums.Text = "总剩余车位"
        '
        'lblPNums
        '
        Me.lblPNums.AutoSize = True
        Me.lblPNums.BackColor = System.Drawing.Color.Black
        Me.lblPNums.Font = New System.Drawing.Font("宋体", 30.0!, System.Drawing.FontStyle.Bold)
        Me.lblPNums.ForeColor = System.Drawing.Color.Aqua
        Me.lblPNums.Location = New System.Drawing.Point(21, 21)
        Me.lblPNums.Name = "lblPNums"
        Me.lblPNums.Size = New System.Drawing.Size(101, 40)
        Me.lblPNums.TabIndex = 29
        Me.lblPNums.Text = "0000"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Lock01_48.png")
        Me.ImageList1.Images.SetKeyName(1, "lock02_48.png")
        '
        'lblTime
        '
        Me.lblTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTime.AutoSize = True
        Me.lblTime.BackColor = System.Drawing.Color.Black
        Me.lblTime.Font = New System.Drawing.Font("宋体", 48.0!)
        Me.lblTime.ForeColor = System.Drawing.Color.Red
        Me.lblTime.Location = New System.Drawing.Point(739, 28)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(284, 64)
        Me.lblTime.TabIndex = 28
        Me.lblTime.Text = "12:30:45"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.gbLeftNums)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mmc)
        Me.Controls.Add(Me.ssSys)
        Me.Controls.Add(Me.msSys)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.msSys
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "智能停车场控制管理"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ssSys.ResumeLayout(False)
        Me.ssSys.PerformLayout()
        Me.msSys.ResumeLayout(False)
        Me.msSys.PerformLayout()
        CType(Me.mmc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbLeftNums.ResumeLayout(False)
        Me.gbLeftNums.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssSys As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents msSys As System.Windows.Forms.MenuStrip
    Friend WithEvents 系统ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timConn As System.Windows.Forms.Timer
    Friend WithEvents timStatus As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmc As AxMCI.AxMMControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents tHandIni As System.Windows.Forms.ToolStripButton
    Friend WithEvents tHand As System.Windows.Forms.ToolStripButton
    Friend WithEvents tKaoQin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tCaiWu As System.Windows.Forms.ToolStripButton
    Friend WithEvents tCarInOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tDay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents tQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbLeftNums As System.Windows.Forms.GroupBox
    Friend WithEvents tLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents tUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tTeShu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tQuery_Time As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tQuery_Money As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents 数据DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsCarInOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsDataView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsDataIti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsDay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsTeSu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsQueryCarTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsQueryMoney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 功能ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsHandIni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsHand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tNoRecord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNoRecord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsVer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsHor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblPNums As System.Windows.Forms.Label
    Friend WithEvents tsMoney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tMoney As System.Windows.Forms.ToolStripButton

End Class
