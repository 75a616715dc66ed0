<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsg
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optMan = New System.Windows.Forms.RadioButton
        Me.optAuto = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbNum = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lvMsg = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optData = New System.Windows.Forms.RadioButton
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.optSys = New System.Windows.Forms.RadioButton
        Me.timRef = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optMan)
        Me.GroupBox1.Controls.Add(Me.optAuto)
        Me.GroupBox1.Location = New System.Drawing.Point(476, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(179, 53)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "更新模式"
        '
        'optMan
        '
        Me.optMan.AutoSize = True
        Me.optMan.Location = New System.Drawing.Point(109, 25)
        Me.optMan.Name = "optMan"
        Me.optMan.Size = New System.Drawing.Size(58, 20)
        Me.optMan.TabIndex = 1
        Me.optMan.Text = "手动"
        Me.optMan.UseVisualStyleBackColor = True
        '
        'optAuto
        '
        Me.optAuto.AutoSize = True
        Me.optAuto.Checked = True
        Me.optAuto.Location = New System.Drawing.Point(34, 25)
        Me.optAuto.Name = "optAuto"
        Me.optAuto.Size = New System.Drawing.Size(58, 20)
        Me.optAuto.TabIndex = 0
        Me.optAuto.TabStop = True
        Me.optAuto.Text = "实时"
        Me.optAuto.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmbNum)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(255, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(215, 53)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "数据显示"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(148, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "条信息"
        '
        'cmbNum
        '
        Me.cmbNum.FormattingEnabled = True
        Me.cmbNum.Items.AddRange(New Object() {"50", "100", "200"})
        Me.cmbNum.Location = New System.Drawing.Point(80, 20)
        Me.cmbNum.Name = "cmbNum"
        Me.cmbNum.Size = New System.Drawing.Size(53, 24)
        Me.cmbNum.TabIndex = 1
        Me.cmbNum.Text = "50"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "最近"
        '
        'lvMsg
        '
        Me.lvMsg.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5})
        Me.lvMsg.FullRowSelect = True
        Me.lvMsg.GridLines = True
        Me.lvMsg.Location = New System.Drawing.Point(4, 62)
        Me.lvMsg.Margin = New System.Windows.Forms.Padding(4)
        Me.lvMsg.MultiSelect = False
        Me.lvMsg.Name = "lvMsg"
        Me.lvMsg.Size = New System.Drawing.Size(651, 442)
        Me.lvMsg.TabIndex = 16
        Me.lvMsg.UseCompatibleStateImageBehavior = False
        Me.lvMsg.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ID"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "类型"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "时间"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 200
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "信息"
        Me.ColumnHeader5.Width = 300
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optSys)
        Me.GroupBox3.Controls.Add(Me.optData)
        Me.GroupBox3.Controls.Add(Me.optAll)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(245, 53)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "数据类型"
        '
        'optData
        '
        Me.optData.AutoSize = True
        Me.optData.Checked = True
        Me.optData.Location = New System.Drawing.Point(174, 23)
        Me.optData.Name = "optData"
        Me.optData.Size = New System.Drawing.Size(58, 20)
        Me.optData.TabIndex = 1
        Me.optData.TabStop = True
        Me.optData.Text = "数据"
        Me.optData.UseVisualStyleBackColor = True
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Location = New System.Drawing.Point(34, 25)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(58, 20)
        Me.optAll.TabIndex = 0
        Me.optAll.Text = "全部"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'optSys
        '
        Me.optSys.AutoSize = True
        Me.optSys.Location = New System.Drawing.Point(110, 23)
        Me.optSys.Name = "optSys"
        Me.optSys.Size = New System.Drawing.Size(58, 20)
        Me.optSys.TabIndex = 2
        Me.optSys.Text = "网络"
        Me.optSys.UseVisualStyleBackColor = True
        '
        'timRef
        '
        '
        'frmMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(662, 507)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lvMsg)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMsg"
        Me.Text = "系统消息"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optMan As System.Windows.Forms.RadioButton
    Friend WithEvents optAuto As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNum As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvMsg As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optData As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents optSys As System.Windows.Forms.RadioButton
    Friend WithEvents timRef As System.Windows.Forms.Timer
End Class
