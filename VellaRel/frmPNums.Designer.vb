<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPNums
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPNums))
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.timRef = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'cmdQuit
        '
        Me.cmdQuit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuit.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuit.Location = New System.Drawing.Point(61, 85)
        Me.cmdQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(100, 49)
        Me.cmdQuit.TabIndex = 24
        Me.cmdQuit.Text = "退 出"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'timRef
        '
        Me.timRef.Enabled = True
        Me.timRef.Interval = 450
        '
        'frmPNums
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(239, 147)
        Me.Controls.Add(Me.cmdQuit)
        Me.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmPNums"
        Me.Text = "各停车场当前可用车位"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdQuit As System.Windows.Forms.Button
    Friend WithEvents timRef As System.Windows.Forms.Timer
End Class
