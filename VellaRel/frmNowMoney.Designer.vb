<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNowMoney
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNowMoney))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtMoney = New System.Windows.Forms.TextBox
        Me.txtLongT = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCarNo = New System.Windows.Forms.TextBox
        Me.txtParkNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtCardType = New System.Windows.Forms.TextBox
        Me.txtOutTime = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtInTime = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.timRef = New System.Windows.Forms.Timer(Me.components)
        Me.txtSID = New System.Windows.Forms.TextBox
        Me.lvRef = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.txtNums = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMoney)
        Me.GroupBox1.Controls.Add(Me.txtLongT)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtCarNo)
        Me.GroupBox1.Controls.Add(Me.txtParkNo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtCardType)
        Me.GroupBox1.Controls.Add(Me.txtOutTime)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtInTime)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(837, 125)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "最近一条出车收费记录"
        '
        'txtMoney
        '
        Me.txtMoney.BackColor = System.Drawing.Color.Aqua
        Me.txtMoney.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtMoney.ForeColor = System.Drawing.Color.Red
        Me.txtMoney.Location = New System.Drawing.Point(596, 48)
        Me.txtMoney.Name = "txtMoney"
        Me.txtMoney.ReadOnly = True
        Me.txtMoney.Size = New System.Drawing.Size(225, 71)
        Me.txtMoney.TabIndex = 33
        Me.txtMoney.Text = "0.00"
        Me.txtMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLongT
        '
        Me.txtLongT.BackColor = System.Drawing.Color.White
        Me.txtLongT.Location = New System.Drawing.Point(487, 21)
        Me.txtLongT.Name = "txtLongT"
        Me.txtLongT.ReadOnly = True
        Me.txtLongT.Size = New System.Drawing.Size(87, 26)
        Me.txtLongT.TabIndex = 35
        Me.txtLongT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(593, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "停车费（元）"
        '
        'txtCarNo
        '
        Me.txtCarNo.BackColor = System.Drawing.Color.White
        Me.txtCarNo.Location = New System.Drawing.Point(90, 25)
        Me.txtCarNo.Name = "txtCarNo"
        Me.txtCarNo.ReadOnly = True
        Me.txtCarNo.Size = New System.Drawing.Size(96, 26)
        Me.txtCarNo.TabIndex = 23
        Me.txtCarNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtParkNo
        '
        Me.txtParkNo.BackColor = System.Drawing.Color.White
        Me.txtParkNo.Location = New System.Drawing.Point(90, 92)
        Me.txtParkNo.Name = "txtParkNo"
        Me.txtParkNo.ReadOnly = True
        Me.txtParkNo.Size = New System.Drawing.Size(484, 26)
        Me.txtParkNo.TabIndex = 27
        Me.txtParkNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(409, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "停车时长"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(44, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "车牌"
        '
        'txtCardType
        '
        Me.txtCardType.BackColor = System.Drawing.Color.White
        Me.txtCardType.Location = New System.Drawing.Point(295, 21)
        Me.txtCardType.Name = "txtCardType"
        Me.txtCardType.ReadOnly = True
        Me.txtCardType.Size = New System.Drawing.Size(96, 26)
        Me.txtCardType.TabIndex = 25
        Me.txtCardType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutTime
        '
        Me.txtOutTime.BackColor = System.Drawing.Color.White
        Me.txtOutTime.Location = New System.Drawing.Point(375, 57)
        Me.txtOutTime.Name = "txtOutTime"
        Me.txtOutTime.ReadOnly = True
        Me.txtOutTime.Size = New System.Drawing.Size(199, 26)
        Me.txtOutTime.TabIndex = 31
        Me.txtOutTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(209, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "车/卡类型"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "进车时间"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "车场名称"
        '
        'txtInTime
        '
        Me.txtInTime.BackColor = System.Drawing.Color.White
        Me.txtInTime.Location = New System.Drawing.Point(90, 57)
        Me.txtInTime.Name = "txtInTime"
        Me.txtInTime.ReadOnly = True
        Me.txtInTime.Size = New System.Drawing.Size(199, 26)
        Me.txtInTime.TabIndex = 29
        Me.txtInTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(297, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "出车时间"
        '
        'timRef
        '
        Me.timRef.Enabled = True
        Me.timRef.Interval = 50
        '
        'txtSID
        '
        Me.txtSID.BackColor = System.Drawing.Color.White
        Me.txtSID.Location = New System.Drawing.Point(774, 417)
        Me.txtSID.Name = "txtSID"
        Me.txtSID.ReadOnly = True
        Me.txtSID.Size = New System.Drawing.Size(28, 26)
        Me.txtSID.TabIndex = 36
        Me.txtSID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSID.Visible = False
        '
        'lvRef
        '
        Me.lvRef.BackColor = System.Drawing.Color.Aqua
        Me.lvRef.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lvRef.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.lvRef.FullRowSelect = True
        Me.lvRef.GridLines = True
        Me.lvRef.Location = New System.Drawing.Point(7, 128)
        Me.lvRef.Margin = New System.Windows.Forms.Padding(5)
        Me.lvRef.MultiSelect = False
        Me.lvRef.Name = "lvRef"
        Me.lvRef.Size = New System.Drawing.Size(837, 354)
        Me.lvRef.TabIndex = 37
        Me.lvRef.UseCompatibleStateImageBehavior = False
        Me.lvRef.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "序号"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "车牌号"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "类型"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "进车时间"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 140
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "出车时间"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 140
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "停车时长"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "停车费"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "车场名称"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 150
        '
        'txtNums
        '
        Me.txtNums.BackColor = System.Drawing.Color.White
        Me.txtNums.Location = New System.Drawing.Point(671, 417)
        Me.txtNums.Name = "txtNums"
        Me.txtNums.ReadOnly = True
        Me.txtNums.Size = New System.Drawing.Size(28, 26)
        Me.txtNums.TabIndex = 38
        Me.txtNums.Text = "-1"
        Me.txtNums.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNums.Visible = False
        '
        'frmNowMoney
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(847, 485)
        Me.Controls.Add(Me.txtNums)
        Me.Controls.Add(Me.txtSID)
        Me.Controls.Add(Me.lvRef)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmNowMoney"
        Me.Text = "最新出车收费情况"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLongT As System.Windows.Forms.TextBox
    Friend WithEvents txtParkNo As System.Windows.Forms.TextBox
    Friend WithEvents txtMoney As System.Windows.Forms.TextBox
    Friend WithEvents txtCarNo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtOutTime As System.Windows.Forms.TextBox
    Friend WithEvents txtCardType As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtInTime As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents timRef As System.Windows.Forms.Timer
    Friend WithEvents txtSID As System.Windows.Forms.TextBox
    Friend WithEvents lvRef As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtNums As System.Windows.Forms.TextBox
End Class
