<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINI))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtQYName = New System.Windows.Forms.TextBox
        Me.cmdSet = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFreeNums = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtParkNums = New System.Windows.Forms.TextBox
        Me.cmdDel = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtParkID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtParkName = New System.Windows.Forms.TextBox
        Me.lvCC = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.cmdCls = New System.Windows.Forms.Button
        Me.cmdRef = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtQYName)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(556, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "企业名称"
        '
        'txtQYName
        '
        Me.txtQYName.Location = New System.Drawing.Point(15, 28)
        Me.txtQYName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtQYName.Name = "txtQYName"
        Me.txtQYName.Size = New System.Drawing.Size(531, 26)
        Me.txtQYName.TabIndex = 0
        Me.txtQYName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdSet
        '
        Me.cmdSet.BackColor = System.Drawing.Color.Aqua
        Me.cmdSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSet.Location = New System.Drawing.Point(100, 451)
        Me.cmdSet.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(85, 49)
        Me.cmdSet.TabIndex = 2
        Me.cmdSet.Text = "设置"
        Me.cmdSet.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdRef)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtFreeNums)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtParkNums)
        Me.GroupBox3.Controls.Add(Me.cmdDel)
        Me.GroupBox3.Controls.Add(Me.cmdAdd)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtParkID)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtParkName)
        Me.GroupBox3.Controls.Add(Me.lvCC)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 91)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(556, 331)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "停车场设置"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "可用车位"
        '
        'txtFreeNums
        '
        Me.txtFreeNums.Location = New System.Drawing.Point(88, 129)
        Me.txtFreeNums.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFreeNums.Name = "txtFreeNums"
        Me.txtFreeNums.Size = New System.Drawing.Size(231, 26)
        Me.txtFreeNums.TabIndex = 10
        Me.txtFreeNums.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "总车位"
        '
        'txtParkNums
        '
        Me.txtParkNums.Location = New System.Drawing.Point(88, 95)
        Me.txtParkNums.Margin = New System.Windows.Forms.Padding(4)
        Me.txtParkNums.Name = "txtParkNums"
        Me.txtParkNums.Size = New System.Drawing.Size(231, 26)
        Me.txtParkNums.TabIndex = 8
        Me.txtParkNums.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdDel
        '
        Me.cmdDel.BackColor = System.Drawing.Color.Aqua
        Me.cmdDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDel.Location = New System.Drawing.Point(400, 95)
        Me.cmdDel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(123, 29)
        Me.cmdDel.TabIndex = 4
        Me.cmdDel.Text = "删除"
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.Color.Aqua
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Location = New System.Drawing.Point(400, 61)
        Me.cmdAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(123, 29)
        Me.cmdAdd.TabIndex = 3
        Me.cmdAdd.Text = "增加"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "编号"
        '
        'txtParkID
        '
        Me.txtParkID.Location = New System.Drawing.Point(88, 61)
        Me.txtParkID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtParkID.Name = "txtParkID"
        Me.txtParkID.Size = New System.Drawing.Size(231, 26)
        Me.txtParkID.TabIndex = 6
        Me.txtParkID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "车场名称"
        '
        'txtParkName
        '
        Me.txtParkName.Location = New System.Drawing.Point(88, 27)
        Me.txtParkName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtParkName.Name = "txtParkName"
        Me.txtParkName.Size = New System.Drawing.Size(458, 26)
        Me.txtParkName.TabIndex = 2
        Me.txtParkName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lvCC
        '
        Me.lvCC.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvCC.FullRowSelect = True
        Me.lvCC.GridLines = True
        Me.lvCC.Location = New System.Drawing.Point(8, 166)
        Me.lvCC.Margin = New System.Windows.Forms.Padding(4)
        Me.lvCC.MultiSelect = False
        Me.lvCC.Name = "lvCC"
        Me.lvCC.Size = New System.Drawing.Size(538, 154)
        Me.lvCC.TabIndex = 0
        Me.lvCC.UseCompatibleStateImageBehavior = False
        Me.lvCC.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ID"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "停车场名称"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 220
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "车场编号"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 90
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "总车位数"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "可用车位"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 80
        '
        'cmdCls
        '
        Me.cmdCls.BackColor = System.Drawing.Color.Aqua
        Me.cmdCls.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCls.Location = New System.Drawing.Point(361, 451)
        Me.cmdCls.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCls.Name = "cmdCls"
        Me.cmdCls.Size = New System.Drawing.Size(85, 49)
        Me.cmdCls.TabIndex = 3
        Me.cmdCls.Text = "取消"
        Me.cmdCls.UseVisualStyleBackColor = False
        '
        'cmdRef
        '
        Me.cmdRef.BackColor = System.Drawing.Color.Aqua
        Me.cmdRef.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRef.Location = New System.Drawing.Point(400, 129)
        Me.cmdRef.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRef.Name = "cmdRef"
        Me.cmdRef.Size = New System.Drawing.Size(123, 29)
        Me.cmdRef.TabIndex = 12
        Me.cmdRef.Text = "更新可用车位"
        Me.cmdRef.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(0, 426)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(536, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "备注：现有车场只能更新可用车位数，其他信息改变请删除车场重新设置。"
        '
        'frmINI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(565, 504)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdCls)
        Me.Controls.Add(Me.cmdSet)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmINI"
        Me.Text = "停车场信息初始化"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtQYName As System.Windows.Forms.TextBox
    Friend WithEvents cmdSet As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtParkName As System.Windows.Forms.TextBox
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents lvCC As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdCls As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtParkNums As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtParkID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFreeNums As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdRef As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
