<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComData))
        Me.pb1 = New System.Windows.Forms.PictureBox
        Me.cmdSet = New System.Windows.Forms.Button
        Me.pbData = New System.Windows.Forms.ProgressBar
        Me.pb2 = New System.Windows.Forms.PictureBox
        Me.p1 = New System.Windows.Forms.Panel
        Me.p2 = New System.Windows.Forms.Panel
        Me.timStatus = New System.Windows.Forms.Timer(Me.components)
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pb1
        '
        Me.pb1.Image = CType(resources.GetObject("pb1.Image"), System.Drawing.Image)
        Me.pb1.Location = New System.Drawing.Point(0, 0)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(560, 124)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb1.TabIndex = 0
        Me.pb1.TabStop = False
        '
        'cmdSet
        '
        Me.cmdSet.BackColor = System.Drawing.Color.Aqua
        Me.cmdSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSet.Location = New System.Drawing.Point(203, 309)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(117, 41)
        Me.cmdSet.TabIndex = 2
        Me.cmdSet.Text = "下一步"
        Me.cmdSet.UseVisualStyleBackColor = False
        '
        'pbData
        '
        Me.pbData.Location = New System.Drawing.Point(52, 184)
        Me.pbData.Name = "pbData"
        Me.pbData.Size = New System.Drawing.Size(440, 33)
        Me.pbData.TabIndex = 3
        '
        'pb2
        '
        Me.pb2.Image = CType(resources.GetObject("pb2.Image"), System.Drawing.Image)
        Me.pb2.Location = New System.Drawing.Point(0, 0)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(560, 124)
        Me.pb2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb2.TabIndex = 4
        Me.pb2.TabStop = False
        Me.pb2.Visible = False
        '
        'p1
        '
        Me.p1.BackColor = System.Drawing.Color.Lime
        Me.p1.Location = New System.Drawing.Point(0, 124)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(280, 4)
        Me.p1.TabIndex = 5
        '
        'p2
        '
        Me.p2.BackColor = System.Drawing.Color.Lime
        Me.p2.Location = New System.Drawing.Point(280, 124)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(280, 4)
        Me.p2.TabIndex = 6
        Me.p2.Visible = False
        '
        'timStatus
        '
        Me.timStatus.Interval = 200
        '
        'frmComData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 362)
        Me.Controls.Add(Me.p2)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.pb2)
        Me.Controls.Add(Me.pbData)
        Me.Controls.Add(Me.cmdSet)
        Me.Controls.Add(Me.pb1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmComData"
        Me.Text = "手持机有线数据上传"
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSet As System.Windows.Forms.Button
    Friend WithEvents pbData As System.Windows.Forms.ProgressBar
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents p1 As System.Windows.Forms.Panel
    Friend WithEvents p2 As System.Windows.Forms.Panel
    Friend WithEvents timStatus As System.Windows.Forms.Timer
End Class
