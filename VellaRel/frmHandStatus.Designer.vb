<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHandStatus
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHandStatus))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lvHandList = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.cmdRef = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtConnID = New System.Windows.Forms.TextBox
        Me.txtHandID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.opt35H = New System.Windows.Forms.RadioButton
        Me.opt34H = New System.Windows.Forms.RadioButton
        Me.opt33H = New System.Windows.Forms.RadioButton
        Me.opt32H = New System.Windows.Forms.RadioButton
        Me.cmdSend = New System.Windows.Forms.Button
        Me.timGetBack = New System.Windows.Forms.Timer(Me.components)
        Me.timRef = New System.Windows.Forms.Timer(Me.components)
        Me.cmdDel = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsTime1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsTime2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsParkName = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel11 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsHandNo = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel17 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsMoney = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lvHandList)
        Me.GroupBox1.Controls.Add(Me.cmdRef)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(616, 281)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "手持机状态"
        '
        'lvHandList
        '
        Me.lvHandList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvHandList.FullRowSelect = True
        Me.lvHandList.GridLines = True
        Me.lvHandList.Location = New System.Drawing.Point(11, 28)
        Me.lvHandList.Margin = New System.Windows.Forms.Padding(5)
        Me.lvHandList.MultiSelect = False
        Me.lvHandList.Name = "lvHandList"
        Me.lvHandList.Size = New System.Drawing.Size(592, 239)
        Me.lvHandList.TabIndex = 1
        Me.lvHandList.UseCompatibleStateImageBehavior = False
        Me.lvHandList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ID"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "车场编号"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "手持机编号"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "车场名称"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 240
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "状态"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "SID"
        Me.ColumnHeader6.Width = 0
        '
        'cmdRef
        '
        Me.cmdRef.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRef.Image = CType(resources.GetObject("cmdRef.Image"), System.Drawing.Image)
        Me.cmdRef.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRef.Location = New System.Drawing.Point(319, 88)
        Me.cmdRef.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRef.Name = "cmdRef"
        Me.cmdRef.Size = New System.Drawing.Size(100, 67)
        Me.cmdRef.TabIndex = 6
        Me.cmdRef.Text = "刷新状态"
        Me.cmdRef.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRef.UseVisualStyleBackColor = True
        Me.cmdRef.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtConnID)
        Me.GroupBox2.Controls.Add(Me.txtHandID)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.opt35H)
        Me.GroupBox2.Controls.Add(Me.opt34H)
        Me.GroupBox2.Controls.Add(Me.opt33H)
        Me.GroupBox2.Controls.Add(Me.opt32H)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(7, 293)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(480, 219)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "手持机相关操作"
        '
        'txtConnID
        '
        Me.txtConnID.BackColor = System.Drawing.Color.White
        Me.txtConnID.Location = New System.Drawing.Point(382, 29)
        Me.txtConnID.Name = "txtConnID"
        Me.txtConnID.ReadOnly = True
        Me.txtConnID.Size = New System.Drawing.Size(67, 26)
        Me.txtConnID.TabIndex = 13
        Me.txtConnID.Visible = False
        '
        'txtHandID
        '
        Me.txtHandID.BackColor = System.Drawing.Color.White
        Me.txtHandID.Location = New System.Drawing.Point(131, 32)
        Me.txtHandID.Name = "txtHandID"
        Me.txtHandID.ReadOnly = True
        Me.txtHandID.Size = New System.Drawing.Size(183, 26)
        Me.txtHandID.TabIndex = 12
        Me.txtHandID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(35, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "手持机编号"
        '
        'opt35H
        '
        Me.opt35H.AutoSize = True
        Me.opt35H.ForeColor = System.Drawing.Color.Black
        Me.opt35H.Location = New System.Drawing.Point(55, 177)
        Me.opt35H.Name = "opt35H"
        Me.opt35H.Size = New System.Drawing.Size(418, 20)
        Me.opt35H.TabIndex = 10
        Me.opt35H.Text = "04-向手持机发送江手持机内所有信息连续上传给计算机"
        Me.opt35H.UseVisualStyleBackColor = True
        '
        'opt34H
        '
        Me.opt34H.AutoSize = True
        Me.opt34H.ForeColor = System.Drawing.Color.Black
        Me.opt34H.Location = New System.Drawing.Point(55, 143)
        Me.opt34H.Name = "opt34H"
        Me.opt34H.Size = New System.Drawing.Size(290, 20)
        Me.opt34H.TabIndex = 9
        Me.opt34H.Text = "03-向手持机发送校准手持机时钟命令"
        Me.opt34H.UseVisualStyleBackColor = True
        '
        'opt33H
        '
        Me.opt33H.AutoSize = True
        Me.opt33H.ForeColor = System.Drawing.Color.Black
        Me.opt33H.Location = New System.Drawing.Point(55, 111)
        Me.opt33H.Name = "opt33H"
        Me.opt33H.Size = New System.Drawing.Size(330, 20)
        Me.opt33H.TabIndex = 8
        Me.opt33H.Text = "02- 向手持机发送清空该手持机内数据信息"
        Me.opt33H.UseVisualStyleBackColor = True
        '
        'opt32H
        '
        Me.opt32H.AutoSize = True
        Me.opt32H.Checked = True
        Me.opt32H.ForeColor = System.Drawing.Color.Black
        Me.opt32H.Location = New System.Drawing.Point(55, 76)
        Me.opt32H.Name = "opt32H"
        Me.opt32H.Size = New System.Drawing.Size(370, 20)
        Me.opt32H.TabIndex = 7
        Me.opt32H.TabStop = True
        Me.opt32H.Text = "01-向手持机索要该手持机内数据信息和金额资料"
        Me.opt32H.UseVisualStyleBackColor = True
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.Color.Aqua
        Me.cmdSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSend.ForeColor = System.Drawing.Color.Black
        Me.cmdSend.Location = New System.Drawing.Point(510, 322)
        Me.cmdSend.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(100, 60)
        Me.cmdSend.TabIndex = 6
        Me.cmdSend.Text = "发送指令"
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'timGetBack
        '
        Me.timGetBack.Interval = 2000
        '
        'timRef
        '
        Me.timRef.Interval = 1000
        '
        'cmdDel
        '
        Me.cmdDel.BackColor = System.Drawing.Color.Yellow
        Me.cmdDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDel.ForeColor = System.Drawing.Color.Black
        Me.cmdDel.Location = New System.Drawing.Point(510, 424)
        Me.cmdDel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(100, 60)
        Me.cmdDel.TabIndex = 8
        Me.cmdDel.Text = "清除离线  设备信息"
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.tsTime1, Me.ToolStripStatusLabel6, Me.tsTime2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 549)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(627, 30)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 25)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(106, 25)
        Me.ToolStripStatusLabel3.Text = "首笔数据时间"
        '
        'tsTime1
        '
        Me.tsTime1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsTime1.Name = "tsTime1"
        Me.tsTime1.Size = New System.Drawing.Size(45, 25)
        Me.tsTime1.Text = "N/A"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(106, 25)
        Me.ToolStripStatusLabel6.Text = "末笔数据时间"
        '
        'tsTime2
        '
        Me.tsTime2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsTime2.Name = "tsTime2"
        Me.tsTime2.Size = New System.Drawing.Size(45, 25)
        Me.tsTime2.Text = "N/A"
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel8, Me.tsParkName, Me.ToolStripStatusLabel11, Me.tsHandNo, Me.ToolStripStatusLabel17, Me.tsMoney})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 519)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(627, 30)
        Me.StatusStrip2.TabIndex = 23
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(74, 25)
        Me.ToolStripStatusLabel8.Text = "车场名称"
        '
        'tsParkName
        '
        Me.tsParkName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsParkName.Name = "tsParkName"
        Me.tsParkName.Size = New System.Drawing.Size(45, 25)
        Me.tsParkName.Text = "N/A"
        '
        'ToolStripStatusLabel11
        '
        Me.ToolStripStatusLabel11.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11"
        Me.ToolStripStatusLabel11.Size = New System.Drawing.Size(90, 25)
        Me.ToolStripStatusLabel11.Text = "手持机编号"
        '
        'tsHandNo
        '
        Me.tsHandNo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsHandNo.Name = "tsHandNo"
        Me.tsHandNo.Size = New System.Drawing.Size(45, 25)
        Me.tsHandNo.Text = "N/A"
        '
        'ToolStripStatusLabel17
        '
        Me.ToolStripStatusLabel17.BackColor = System.Drawing.Color.Aqua
        Me.ToolStripStatusLabel17.Name = "ToolStripStatusLabel17"
        Me.ToolStripStatusLabel17.Size = New System.Drawing.Size(58, 25)
        Me.ToolStripStatusLabel17.Text = "总金额"
        '
        'tsMoney
        '
        Me.tsMoney.Name = "tsMoney"
        Me.tsMoney.Size = New System.Drawing.Size(41, 25)
        Me.tsMoney.Text = "N/A"
        '
        'frmHandStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(627, 579)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdDel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSend)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmHandStatus"
        Me.Text = "手持机状态"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lvHandList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdRef As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents opt35H As System.Windows.Forms.RadioButton
    Friend WithEvents opt34H As System.Windows.Forms.RadioButton
    Friend WithEvents opt33H As System.Windows.Forms.RadioButton
    Friend WithEvents opt32H As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents txtHandID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtConnID As System.Windows.Forms.TextBox
    Friend WithEvents timGetBack As System.Windows.Forms.Timer
    Friend WithEvents timRef As System.Windows.Forms.Timer
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsTime1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsTime2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsParkName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel11 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsHandNo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel17 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsMoney As System.Windows.Forms.ToolStripStatusLabel
End Class
