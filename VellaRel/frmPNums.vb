' Shows free parking spaces: one total and one count per lot, each as a red-on-black label framed
' by a blue group box. Load reads SysInfo through GetSysInfo, builds the controls from intParkNums
' and sizes the form. Only after that does it enable timRef, whose ticks rewrite the label texts
' from SysInfo.intParkFreeNums. isOpen is set True in Load and False when the quit button is
' clicked or disposed.
Option Explicit On
Public Class frmPNums
    Public isOpen As Boolean = False         '标记窗体是否关闭
    ''' <summary>
    ''' Sized again in Load after its GetSysInfo. Index 0 holds the total and 1 to intParkNums
    ''' hold one lot each.
    ''' </summary>
    Private x(SysInfo.intParkNums) As Label  '标签用于显示剩余的车位数
    Private Sub frmPNums_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intFreeNums As Integer = 0
        Dim i As Integer = 0
        Left = 0
        Top = 0
        isOpen = True
        intFreeNums = 0
        GetSysInfo()          '调用系统信息
        ' Resizes to the lot count just read, so the loops below and the timer can index 0 to
        ' intParkNums.
        ReDim x(SysInfo.intParkNums)
        For i = 1 To SysInfo.intParkNums
            intFreeNums += SysInfo.intParkFreeNums(i) '计算剩余的总车位数
        Next i
        Dim fName As String = "黑体"
        Dim fStyle As System.Drawing.FontStyle = FontStyle.Bold
        Dim fColor As New System.Drawing.Color
        fColor = System.Drawing.Color.FromArgb(RGB(255, 0, 0))

        Dim fFamily As New FontFamily(fName)
        Dim oFont As System.Drawing.Font
        oFont = New Font(fFamily, 36, fStyle, GraphicsUnit.Point)  '设定显示总的剩余车位数的 标签框的字体
        x(0) = New Label
        x(0).BackColor = System.Drawing.Color.Black     '设定标签的背景色为黑色
        x(0).ForeColor = System.Drawing.Color.Red       '标签上显示红色字符
        x(0).Font = oFont                               '设定显示字体
        ' Four digits for the sum, so 37 shows as "0037"; each lot uses three.
        x(0).Text = Format(intFreeNums, "0000")         '显示总的剩余车位数
        x(0).Left = 91                                  '设定标签框在窗体中的位置
        x(0).Top = 27
        x(0).Width = 120                                '设定标签框的大小
        x(0).Height = 48
        Me.Controls.Add(x(0))                           '将标签框添加到窗体中 
        For i = 1 To SysInfo.intParkNums
            x(i) = New Label                                    '以下各项意思同上
            x(i).BackColor = System.Drawing.Color.Black
            x(i).ForeColor = System.Drawing.Color.Red
            x(i).Text = Format(SysInfo.intParkFreeNums(i), "000")
            x(i).Left = 114
            '调整各项显示，使得他们的比例匀称，也可根据您的情况调整
            x(i).Top = 50 + 50 + 22 + (i - 1) * 95
            x(i).Width = 96
            x(i).Height = 48
            oFont = New Font(fFamily, 36, fStyle, GraphicsUnit.Point)
            x(i).Font = oFont
            Me.Controls.Add(x(i))
        Next i

        ' Boxes are added after the labels, so the labels stay in front of them.
        Dim y(SysInfo.intParkNums) As GroupBox
        y(0) = New GroupBox
        y(0).Text = "总可用车位"                 '框的标题
        y(0).Width = 218                         '框大小及位置
        y(0).Height = 89
        y(0).Left = 4
        y(0).Top = 2
        y(0).ForeColor = System.Drawing.Color.Blue      '文字显示颜色为蓝色
        Me.Controls.Add(y(0))                         '将框加入停车位窗体
        For i = 1 To SysInfo.intParkNums
            y(i) = New GroupBox
            y(i).Text = SysInfo.ParkName(i) & "可用车位"
            y(i).Width = 218
            y(i).Height = 89
            y(i).Left = 4
            ' Box i starts at 2 + 95 * i, which gives 97 for lot 1 and 192 for lot 2.
            y(i).Top = 2 + 6 * i + 89 * i
            y(i).ForeColor = System.Drawing.Color.Blue
            Me.Controls.Add(y(i))
        Next i
        ' With two lots the button sits at 285, just under the last box, which ends at 281.
        cmdQuit.Top = 95 + SysInfo.intParkNums * 95     '根据停车场总数设定框的大小 
        ' Two lots give 285 + 95 = 380.
        Me.Height = 95 * 3 + (SysInfo.intParkNums - 1) * 95
        timRef.Enabled = True
    End Sub
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        isOpen = False        '标记关闭窗体
        ' Disposing the form also disposes cmdQuit, whose Disposed handler clears isOpen again.
        Me.Dispose()          '释放窗体资源
    End Sub

    Private Sub cmdQuit_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Disposed
        isOpen = False
    End Sub

    Private Sub timRef_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timRef.Tick
        ' An error during an update is skipped, leaving that label's previous text.
        On Error Resume Next
        Dim intFreeNums As Integer = 0
        Dim i As Integer = 0
        For i = 1 To SysInfo.intParkNums     '循环显示各停车场的剩余车位数  
            x(i).Text = Format(SysInfo.intParkFreeNums(i), "000")
            ' The total is recomputed on each tick from the same array rather than kept between
            ' ticks.
            intFreeNums += SysInfo.intParkFreeNums(i)
        Next i
        x(0).Text = Format(intFreeNums, "0000")
    End Sub

    Private Sub frmPNums_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Minimized Then
        Else
            ' Only the width is pinned; the height stays as Load set it.
            Width = 245     '限定窗体大小
        End If

    End Sub
End Class
