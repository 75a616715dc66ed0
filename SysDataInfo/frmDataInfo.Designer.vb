<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataInfo))
        Me.timClose = New System.Windows.Forms.Timer(Me.components)
        Me.timRef = New System.Windows.Forms.Timer(Me.components)
        Me.lblMore = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.timOut = New System.Windows.Forms.Timer(Me.components)
        Me.lbltimes = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'timClose
        '
        Me.timClose.Interval = 1000
        '
        'timRef
        '
        Me.timRef.Interval = 20
        '
        'lblMore
        '
        Me.lblMore.AutoSize = True
        Me.lblMore.ForeColor = System.Drawing.Color.Red
        Me.lblMore.Location = New System.Drawing.Point(5, 34)
        Me.lblMore.Name = "lblMore"
        Me.lblMore.Size = New System.Drawing.Size(107, 12)
        Me.lblMore.TabIndex = 2
        Me.lblMore.Text = "12345（车场名称）"
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.ForeColor = System.Drawing.Color.Blue
        Me.lblTime.Location = New System.Drawing.Point(7, 15)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(131, 12)
        Me.lblTime.TabIndex = 4
        Me.lblTime.Text = "2015-03-015 17:17:00 "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblTime)
        Me.GroupBox1.Controls.Add(Me.lblMore)
        Me.GroupBox1.Location = New System.Drawing.Point(2, -5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 53)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'timOut
        '
        Me.timOut.Enabled = True
        '
        'lbltimes
        '
        Me.lbltimes.AutoSize = True
        Me.lbltimes.Location = New System.Drawing.Point(140, 55)
        Me.lbltimes.Name = "lbltimes"
        Me.lbltimes.Size = New System.Drawing.Size(143, 12)
        Me.lbltimes.TabIndex = 5
        Me.lbltimes.Text = "窗口将在6秒后自动关闭。"
        '
        'frmDataInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Cyan
        Me.ClientSize = New System.Drawing.Size(284, 72)
        Me.Controls.Add(Me.lbltimes)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataInfo"
        Me.Opacity = 0
        Me.Padding = New System.Windows.Forms.Padding(9, 8, 9, 8)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "恒远智能停车场控制管理（系统消息）"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents timClose As System.Windows.Forms.Timer
    Friend WithEvents timRef As System.Windows.Forms.Timer
    Friend WithEvents lblMore As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents timOut As System.Windows.Forms.Timer
    Friend WithEvents lbltimes As System.Windows.Forms.Label

End Class
