' Main MDI window of a parking program. On load it checks registration and reads system settings.
' It may copy asdpark.mdb into the backup folder, then starts the socket listener, an optional
' serial-input thread and a status connection to the same database. Two timers drive everything
' else: timConn gives each pending socket connection a worker thread in a free DataThread slot,
' and timStatus runs clock, sound, backup, device-timeout and data-purge work. Worker code and the
' UI share module-level flags such as IsNeedSound, IntSoundType, strDataInfo and intNowConnID, and
' menu handlers open each child window once through its isOpen flag.
Imports System.Net.Sockets
Imports System.Threading
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.OleDb

Public Class frmMain
    ''' <summary>
    ''' Set by Load when AboutRef fails; timStatus then disposes the form on its first tick, so the
    ''' window shows only briefly.
    ''' </summary>
    Dim isRegF As Boolean = False

    'Socket 监听连接
    Dim xStream(100) As NetworkStream
    'Socket 数据侦听及处理线程
    Dim DataThread(100) As System.Threading.Thread
    ''' <summary>
    ''' Hold the start delegate and thread last created by timConn_Tick before it is stored in its
    ''' DataThread slot.
    ''' </summary>
    Dim CurThreadStart As System.Threading.ThreadStart
    Dim CurThread As System.Threading.Thread
    'Com数据上传处理线程
    Dim ComThread As System.Threading.Thread
    ''' <summary>
    ''' Same pattern for the single serial-input thread started in Load; ComThread keeps the
    ''' reference.
    ''' </summary>
    Dim CurComThreadStart As System.Threading.ThreadStart
    Dim CurComThread As System.Threading.Thread

    ''' <summary>
    ''' Day as yyyyMMdd and month number of the last backup; timStatus compares them with strNowDay
    ''' and strNowMonth to decide when to copy the database again.
    ''' </summary>
    Dim strBackUpDay As String
    Dim strNowDay As String
    Dim strBackUpMonth As String
    Dim strNowMonth As String
    Dim intLeft As Integer = 0
    ''' <summary>
    ''' Connection used only by timStatus_Tick for the device status check, the SysMsg count and the
    ''' record purge; opened once in Load and reopened when found closed.
    ''' </summary>
    Dim cn_State As New OleDbConnection
    ''' <summary>
    ''' Counts status ticks so that the SysMsg check runs on every second tick.
    ''' </summary>
    Dim intNowLogLeft As Integer = 0
    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        '关闭所有数据传输，保存数据.
        isThreadOut = True
        ' Both flags are module-level and are set before the optional backup so the disposal path
        ' signals them first.
        isComOver = True

        ' Backup on exit runs only when backups are enabled and the stop-time option is set; the
        ' start-time copy in Load uses BackUpStart instead.
        If SysInfo.IsBackUp = True And SysInfo.BackUpStop = True Then
            '创建数据库备份文件
            Dim BackFileName As String
            Dim strPic As String
            strPic = Application.StartupPath

            ' Name is pelvilor_yyyyMMdd_HHmmss.mdb. The backup folder under the startup path must
            ' exist, or FileCopy raises.
            BackFileName = "pelvilor_" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & ".mdb"

            ' Copies the live database file as is; it is not opened through cn_State here.
            FileCopy(strPic & "\asdpark.mdb", strPic & "\backup\" & BackFileName)
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A failed registration does not stop Load; the flag makes the first timStatus tick
        ' dispose the form.
        If AboutRef() = False Then
            isRegF = True
        End If

        Dim I As Integer
        Dim strPic As String
        strPic = Application.StartupPath
        '初始化系统设置
        ' Without settings nothing more is started, and the form is disposed once Load has returned.
        If GetSysInfo() = False Then
            MsgBox("系统初始化文件丢失，无法启动。")
            ' Dispose is posted with BeginInvoke because the form cannot be disposed safely while
            ' its own Load handler is still running.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
            Exit Sub
        End If
        ' Snapshot of the serial port settings, compared after the setup dialog closes to detect a
        ' change that needs a restart.
        lastComNum = SysInfo.ComID
        lastComConn = SysInfo.isUseCom

        '判断是否需要进行备份，如果需要，进行系统文件的备份
        strBackUpDay = Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00")
        ' Stored as the month number without padding, matching how timStatus builds strNowMonth,
        ' so the two strings compare equal within a month.
        strBackUpMonth = Now.Month
        If SysInfo.IsBackUp And SysInfo.BackUpStart = True Then
            '创建数据库备份文件，以pelvilor_年月日_时分秒.mdb 记录文件。
            Dim BackFileName As String
            BackFileName = "pelvilor_" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & ".mdb"

            FileCopy(strPic & "\asdpark.mdb", strPic & "\backup\" & BackFileName)
        End If

        '启动Socket监听线程
        myListener.Start()
        ' Every slot gets an unstarted placeholder thread, whose IsAlive is False, so timConn_Tick
        ' sees each slot as free without null checks. Slot 0 is filled but never used for
        ' connections.
        For I = 0 To 100
            DataThread(I) = New System.Threading.Thread(AddressOf NoneDo)
        Next I

        ' timConn only polls the listener, so it is enabled after myListener.Start.
        timConn.Enabled = True
        '启动Com数据上传监听
        If SysInfo.isUseCom = True Then
            CurComThreadStart = New System.Threading.ThreadStart(AddressOf DoWithComInput)
            CurComThread = New System.Threading.Thread(CurComThreadStart)
            ComThread = CurComThread
            CurComThread.IsBackground = True
            CurComThread.Start()
        End If

        cn_State.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPic & "\\asdpark.mdb"
        cn_State.Open()

        If isAdmin = True Then
            tUser.Image = ImageList1.Images(0)
        End If
        ' From here on a missing or unreadable back.jpg is ignored rather than stopping the load.
        On Error Resume Next
        Me.BackgroundImage = Global.System.Drawing.Image.FromFile(strPic & "\back.jpg")

        timStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True when the stored code or a newly entered one passes DoIDReg, and False after an
    ''' invalid entry. On first run a machine ID is generated and stored under VellaRel\Setting.
    ''' </summary>
    Function AboutRef() As Boolean
        ' IsReged is filled from a registry string; the "False" default converts to False on first
        ' run.
        Dim IsReged As Boolean
        Dim MyID As String = ""
        Dim MyPassport As String = ""
        Dim MyCode As String = ""
        AboutRef = True

        IsReged = GetSetting("VellaRel", "Setting", "IsGetID", "False")
        MyID = ""
        ' The "False" default can never pass DoIDReg, which needs an eight-digit string, so an
        ' unregistered machine always reaches the InputBox.
        MyCode = GetSetting("VellaRel", "Setting", "MyPassport", "False")
        MyPassport = ""
        If IsReged = False Then
            '生成ID，得到授权码，并保存
            MyID = GetMyID()
            SaveSetting("VellaRel", "Setting", "IsGetID", "True")
            SaveSetting("VellaRel", "Setting", "MyID", MyID)
        End If
        '生成ID，得到授权码，并保存
        MyID = GetSetting("VellaRel", "Setting", "MyID", "False")
        '校验授权码
        If DoIDReg(MyID, MyCode) = False Then '没有通过校验
            ' The user sees the machine ID and must type the matching code; a cancelled box
            ' returns an empty string, which fails the check.
            MyPassport = InputBox("本机器注册号为：" & MyID & vbCrLf & _
                                  "请输入软件授权码：", "软件注册")
            If DoIDReg(MyID, MyPassport) = False Then
                MsgBox("非法注册码，点击确认，退出程序。")
                GoTo MyExt
            Else
                SaveSetting("VellaRel", "Setting", "IsGetID", "True")
                SaveSetting("VellaRel", "Setting", "MyPassport", MyPassport)
                Exit Function
            End If
        Else '通过校验
            Exit Function

        End If
MyExt:
        AboutRef = False
    End Function

    ''' <summary>
    ''' Builds a ten-character ID of digits 1 to 9 in which no digit equals the one before it; a
    ''' repeat jumps back to Aa and draws again for the same position.
    ''' </summary>
    Function GetMyID() As String

        Dim I, J As Integer
        Dim X As String
        GetMyID = ""
        I = 0
        J = 0

        For I = 1 To 10
Aa:
            Dim RandNum As New Random
            J = RandNum.Next(1, 10)
            If I >= 2 Then
                ' Mid takes the previously appended digit, at position I-1 of the string built so
                ' far.
                If J = CType(Mid(GetMyID, I - 1, 1), Double) Then
                    GoTo Aa
                End If
            End If
            GetMyID = GetMyID & Format(J, "0")
        Next
    End Function

    ''' <summary>
    ''' Returns True only when MyPassPort equals an eight-digit checksum of a ten-digit numeric
    ''' MyID. IDs of the wrong length, with a sign or with a decimal point are rejected before any
    ''' sums are taken.
    ''' </summary>
    Function DoIDReg(ByVal MyID As String, ByVal MyPassPort As String) As Boolean
        Dim strCheckCode As String
        Dim I As Integer
        Dim J As Integer
        DoIDReg = False
        If MyID.Length <> 10 Then
            GoTo myExt
        End If
        If IsNumeric(MyID) = False Then
            GoTo myExt
        End If
        If InStr(MyID, "-") <> 0 Or InStr(MyID, ".") <> 0 Then
            GoTo myExt
        End If

        strCheckCode = ""
        I = 0
        J = 0

        '全部数字和、奇数位(1,3...9)和、偶数位(2,4...10)和各取2位
        '再加上前6位数字之和，组成验证码
        J = 0
        ' Worked example for MyID 1234567891: all digits sum to 46, odd positions (1,3,5,7,9) to
        ' 25, even positions (2,4,6,8,1) to 21, giving 462521. Its six digits sum to 20, so the
        ' expected code is 46252120.
        For I = 1 To 10
            J = J + Val(Mid(MyID, I, 1))
        Next
        ' Ten digits sum to at most 90, so "00" always yields exactly two characters and the code
        ' stays eight long.
        strCheckCode = Format(J, "00")
        J = 0
        For I = 1 To 9 Step 2
            J = J + Val(Mid(MyID, I, 1))
        Next
        strCheckCode = strCheckCode & Format(J, "00")
        J = 0
        For I = 2 To 10 Step 2
            J = J + Val(Mid(MyID, I, 1))
        Next
        strCheckCode = strCheckCode & Format(J, "00")
        J = 0
        ' Sums the six digits already built, not the ID, so the last pair depends on the three
        ' earlier pairs.
        For I = 1 To 6
            J = J + Val(Mid(strCheckCode, I, 1))
        Next
        strCheckCode = strCheckCode & Format(J, "00")

        If strCheckCode = MyPassPort Then
            DoIDReg = True
        End If

        Exit Function
myExt:
        DoIDReg = False
    End Function

    ''' <summary>
    ''' Body is empty on purpose; threads built on it are never started and only mark DataThread
    ''' slots as free.
    ''' </summary>
    Public Sub NoneDo()
        '此处需启动一个假线程，用来进数据监听线程填充回收线程用
    End Sub

    Private Sub tsQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsQuit.Click
        Me.Dispose()
    End Sub

    Private Sub timConn_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timConn.Tick
        Dim I As Integer
        ' Nothing is done unless a client is waiting, so no thread is created on an idle tick.
        If myListener.Pending = False Then
            Exit Sub
        End If
        ' The timer is paused while a slot is chosen and re-enabled at the end, so one tick
        ' finishes before the next starts.
        timConn.Enabled = False
        I = 0

        ' Takes the first slot from 1 to 100 whose thread has ended; if all are busy, the pending
        ' connection is left for a later tick.
        For I = 1 To 100
            If DataThread(I).IsAlive = False Then
                ' Set before Start, so the shared value already holds this slot number when the
                ' new thread begins.
                intNowConnID = I
                CurThreadStart = New System.Threading.ThreadStart(AddressOf DoWithDataRcv)
                CurThread = New System.Threading.Thread(CurThreadStart)
                DataThread(I) = CurThread
                DataThread(I).IsBackground = True
                DataThread(I).Start()
                ' Only queues the connect sound; timStatus_Tick plays it on the UI thread.
                IsNeedSound = True
                IntSoundType = 1
                Exit For
            End If
        Next I
        timConn.Enabled = True
    End Sub

    Private Sub timStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStatus.Tick
        Dim I As Integer
        Dim J As Integer

        ' Disposal requested by a failed registration in Load.
        If isRegF = True Then
            timStatus.Enabled = False
            Me.Dispose()
        End If

        If IsReStart = True Then
            Me.Dispose()
            Exit Sub
        End If
        '更新系统时间 总可用车位数
        lblTime.Text = Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00")
        strNowDay = Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00")
        strNowMonth = Now.Month
        tsInfo.Text = strDataInfo

        '判断是否需要进行备份，如果需要，进行系统文件的备份
        Dim strPic As String
        strPic = Application.StartupPath
        If SysInfo.IsBackUp = True Then
            ' With BackUpDay set, a new day triggers a copy; a change of month triggers one even
            ' when daily backups are off. After the copy the stored day and month are updated, so
            ' each change copies once.
            If (SysInfo.BackUpDay = True And strNowDay <> strBackUpDay) Or strNowMonth <> strBackUpMonth Then '通过了月份检测

                '创建数据库备份文件，以pelvilor_年月日_时分秒.mdb 记录文件。
                Dim BackFileName As String
                BackFileName = "pelvilor_" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & ".mdb"

                FileCopy(strPic & "\asdpark.mdb", strPic & "\backup\" & BackFileName)

                '恢复Back标志
                strBackUpDay = strNowDay
                strBackUpMonth = strNowMonth
            End If
        End If

        '播放声音--放在这个地方的原因是为了防止冲突，频率控制在0.5秒
        If IsNeedSound = True Then
            ' Wait is set so each Play finishes before the tick goes on; IntSoundType 1, 2 and 3
            ' pick connect, data and close sounds, each gated by its own setting.
            mmc.Notify = False
            mmc.Wait = True
            mmc.Shareable = False
            mmc.DeviceType = "WaveAudio"
            If SysInfo.Sound_Conn = True And IntSoundType = 1 Then
                mmc.FileName = strPic & "\sound1.wav"
                mmc.Command = "Open"
                mmc.Command = "Prev"
                mmc.Command = "Play"
            End If
            If SysInfo.Sound_Data = True And IntSoundType = 2 Then
                mmc.FileName = strPic & "\sound2.wav"
                mmc.Command = "Open"
                mmc.Command = "Prev"
                mmc.Command = "Play"
            End If
            If SysInfo.Sound_Close = True And IntSoundType = 3 Then
                mmc.FileName = strPic & "\sound3.wav"
                mmc.Command = "Open"
                mmc.Command = "Prev"
                mmc.Command = "Play"
            End If
            ' Both flags are cleared even when no file matched, so an IsNeedSound request with
            ' type 0 plays nothing.
            IsNeedSound = False
            IntSoundType = 0
        End If
        '源于软件运行时，02日跑到08日后，里面的状态指示灯会长期亮着，为降低风险，加一个状态开关，确认数据库状态正常。 
        '除了背景后台自动刷新的时候，其他时间没有打开。
        If cn_State.State <> ConnectionState.Open Then
            cn_State.Close()
            cn_State.Open()
        End If

        Dim cmdState As New OleDbCommand
        Dim rdState As OleDbDataReader
        Dim intConnNO As Integer
        Dim strHandNo As String
        Dim d1 As New System.Windows.Forms.DateTimePicker
        Dim d2 As New System.Windows.Forms.DateTimePicker
        Dim MSpan As TimeSpan
        cmdState.Connection = cn_State
        ' Devices marked online; UpdateTime is treated as the last time each one reported.
        cmdState.CommandText = "Select ConnNo,UpdateTime,HandNo from handstatus where Status=True"
        rdState = cmdState.ExecuteReader

        Do While rdState.Read
            '检查所有状态为True的设备
            d1 = New System.Windows.Forms.DateTimePicker
            d2 = New System.Windows.Forms.DateTimePicker
            intConnNO = rdState.Item(0)
            d1.Value = rdState.Item(1)
            strHandNo = rdState.Item(2)
            d2.Value = Now()
            ' Example: UpdateTime 10:00:00 and now 10:04:00 give 240 seconds, which counts as
            ' offline.
            MSpan = d2.Value - d1.Value
            If MSpan.TotalSeconds >= 240 Then '等于4分钟
                '不在线
                rdState.Close()
                '把状态库里面的内容更新一下
                cmdState.CommandText = "Update handstatus set Status=False where ConnNo=" & intConnNO
                cmdState.ExecuteNonQuery()
                '停止相应的线程
                DataThread(intConnNO).Abort()
                '发出一个声音通知。将连接断开的事件，添加到消息队列
                strDataInfo = Now.Date & " " & Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & " - 与设备：" & strHandNo & "断开连接。"
                If SysInfo.IsShowInfo = True Then SaveDataInfo(Now.ToString, 0, Mid(strHandNo, 1, 3), Mid(strHandNo, 4, 2), 0)

                ' Only one timed-out device is handled per tick; the free-space display, message
                ' check and purge are skipped until the next tick.
                Exit Sub
            End If
        Loop
        rdState.Close()
        '检查需要.
        If SysInfo.isWho = 0 Then
            I = 0
            J = 0
            ' isWho 0 shows the total over all parks; for example free counts 12 and 30 give
            ' "0042".
            For I = 1 To SysInfo.intParkNums
                J = J + SysInfo.intParkFreeNums(I)
            Next
            lblPNums.Text = Format(J, "0000")
            gbLeftNums.Text = "总可用车位"
        Else
            ' Errors from an out-of-range isWho index are ignored so the tick goes on.
            On Error Resume Next
            lblPNums.Text = SysInfo.intParkFreeNums(SysInfo.isWho)
            gbLeftNums.Text = SysInfo.ParkName(SysInfo.isWho) & "可用车位"
        End If

        intNowLogLeft = intNowLogLeft + 1
        ' Runs on every second tick. When SysMsg holds at least one row and info display is on,
        ' SysDataInfo.exe is started.
        If intNowLogLeft >= 2 Then
            If SysInfo.IsShowInfo = True Then
                Dim dr As OleDbDataReader
                cmdState.CommandText = "Select count(*) from SysMsg"
                dr = cmdState.ExecuteReader
                dr.Read()
                If dr.Item(0) >= 1 Then
                    Shell(strPic & "\SysDataInfo.exe", AppWinStyle.NormalFocus)
                End If
                dr.Close()
            End If


            intNowLogLeft = 0
        End If

        '控制数据时间长短,如果参数不是永久
        If SysInfo.strSaveTime <> "永久" Then
            Dim d3 As System.Windows.Forms.DateTimePicker = New System.Windows.Forms.DateTimePicker

            d3.Value = Now
            d3.Value = d3.Value.AddMonths(-SysInfo.strSaveTime)
            ' The cutoff goes into the SQL as the DateTime's default string form under the current
            ' culture.
            cmdState.CommandText = "Delete From CaiWuEmptyMoney where EmptyTime <='" & d3.Value.ToString & "'"
            cmdState.ExecuteNonQuery()

            cmdState.CommandText = "Delete From CaiWuGetMoney where OutTime <='" & d3.Value.ToString & "'"
            cmdState.ExecuteNonQuery()

            cmdState.CommandText = "Delete From CarInOut where OutTime <='" & d3.Value.ToString & "'"
            cmdState.ExecuteNonQuery()

            cmdState.CommandText = "Delete From DutyInOut where DutyOutTime <='" & d3.Value.ToString & "'"
            cmdState.ExecuteNonQuery()
            cmdState.CommandText = "Delete From ManCls where ClsDateTime <='" & d3.Value.ToString & "'"
            cmdState.ExecuteNonQuery()

        End If
    End Sub

    Private Sub tSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tSetup.Click
        ' All child windows are closed before the setup dialog opens, so none of them shows values
        ' from before setup.
        tsClose_Click(sender, e)
        Dim frmSetup As New frmSetup
        frmSetup.ShowDialog()

        ' Port changes are compared with the snapshot taken in Load; a change disposes the form so
        ' the program can be run again with the new port.
        If SysInfo.ComID <> lastComNum Or SysInfo.isUseCom <> lastComConn Then
            MsgBox("通信端口配置发生改变，请关闭程序重新运行。")
            Me.Dispose()
        End If
    End Sub

    Private Sub tHandIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tHandIni.Click
        ' isOpen keeps a second copy from being shown; this default instance is reused each time.
        If frmINI.isOpen = True Then
        Else
            frmINI.MdiParent = Me
            frmINI.Show()
        End If
    End Sub

    Private Sub tHand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tHand.Click
        If frmHandStatus.isOpen = True Then

        Else
            frmHandStatus.MdiParent = Me
            frmHandStatus.Show()
        End If

    End Sub

    Private Sub tKaoQin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tKaoQin.Click
        If frmDutyInOut.isOpen = True Then
        Else
            frmDutyInOut.MdiParent = Me
            frmDutyInOut.Show()
        End If
    End Sub

    Private Sub tCaiWu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCaiWu.Click
        If frmCaiWu.isOpen = True Then
        Else
            frmCaiWu.MdiParent = Me
            frmCaiWu.Show()
        End If
    End Sub

    Private Sub tCarInOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCarInOut.Click
        If frmCarInOut.isOpen = True Then
        Else
            frmCarInOut.MdiParent = Me
            frmCarInOut.Show()
        End If
    End Sub

    Private Sub tDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDay.Click
        If frmEveryDay.isOpen = True Then
            ' Unlike the other openers, this one brings an already open window to the front.
            frmEveryDay.Focus()
        Else
            frmEveryDay.MdiParent = Me
            frmEveryDay.Show()
        End If
    End Sub

    Private Sub tQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tQuit.Click
        Me.Dispose()
    End Sub

    Private Sub tAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tAbout.Click
        ' Sets only the flag; with IntSoundType at 0, the next status tick plays nothing unless a
        ' type has been set meanwhile.
        IsNeedSound = True
    End Sub

    Private Sub tMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If frmMsg.IsOpen Then
        Else
            frmMsg.MdiParent = Me
            frmMsg.Show()
        End If
    End Sub

    Private Sub tLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tLeft.Click
        ' Switches the free-space display back to the total over all parks before opening the
        ' window.
        SysInfo.isWho = 0
        If frmPNums.isOpen = True Then
        Else
            frmPNums.MdiParent = Me
            frmPNums.Show()
        End If
    End Sub

    Private Sub tUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tUser.Click
        If IsAdmin = True Then
            Dim B As Boolean
            ' DefaultButton2 makes No the default answer, so pressing Enter keeps the user logged
            ' in.
            B = MsgBox("确认要注销登陆状态？", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No
            If B Then
                Exit Sub
            End If
            IsAdmin = False
            ' Image index 1 marks logged out and index 0 marks admin, the same indexes Load uses.
            tUser.Image = ImageList1.Images(1)
            tsClose_Click(sender, e)
        Else
            frmUser.ShowDialog()
            If IsAdmin = True Then
                tUser.Image = ImageList1.Images(0)
            End If
            ' Child windows are closed after both login and logout.
            tsClose_Click(sender, e)
        End If
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the clock and free-space box a fixed distance from the right edge; a width of 1024
        ' puts them at 722 and 591.
        lblTime.Left = Me.Width - 302
        gbLeftNums.Left = Me.Width - 433
    End Sub

    Private Sub tsTeShu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTeShu.Click
        If frmTS.isOpen Then
        Else
            frmTS.MdiParent = Me
            frmTS.Show()
        End If
    End Sub

    Private Sub tsQuery_Time_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tQuery_Time.Click
        If frmQueryCarTime.isOpen Then
        Else
            frmQueryCarTime.MdiParent = Me
            frmQueryCarTime.Show()
        End If
    End Sub

    Private Sub tsQuery_Money_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tQuery_Money.Click
        If frmQueryMoney.isOpen Then
        Else
            frmQueryMoney.MdiParent = Me
            frmQueryMoney.Show()
        End If
    End Sub

    ''' <summary>
    ''' Each ts handler repeats the matching toolbar handler, so both entry points behave the same.
    ''' </summary>
    Private Sub tsHandIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsHandIni.Click
        tHandIni_Click(sender, e)
    End Sub

    Private Sub tsCarInOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCarInOut.Click
        tCarInOut_Click(sender, e)
    End Sub

    Private Sub tsDataView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDataView.Click
        tKaoQin_Click(sender, e)
    End Sub

    Private Sub tsDataIti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDataIti.Click
        ' Opens the same window as tCaiWu_Click, with the same isOpen guard.
        If frmCaiWu.isOpen Then
        Else
            frmCaiWu.MdiParent = Me
            frmCaiWu.Show()
        End If
    End Sub

    Private Sub tsDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDay.Click
        tDay_Click(sender, e)
    End Sub

    Private Sub tsHand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsHand.Click
        tHand_Click(sender, e)
    End Sub

    Private Sub tDataUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If frmComData.isOpen Then
        Else
            frmComData.MdiParent = Me
            frmComData.Show()
        End If

    End Sub

    Private Sub tsLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLeft.Click
        tLeft_Click(sender, e)
    End Sub

    Private Sub tsTeSu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTeSu.Click
        tsTeShu_Click(sender, e)
    End Sub

    Private Sub tsQueryCarTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsQueryCarTime.Click
        tsQuery_Time_Click(sender, e)
    End Sub

    Private Sub tsQueryMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsQueryMoney.Click
        tsQuery_Money_Click(sender, e)
    End Sub

    Private Sub tsSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSetup.Click
        tSetup_Click(sender, e)
    End Sub

    Private Sub tNoRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tNoRecord.Click
        If frmNoCheck.isOpen Then
        Else
            frmNoCheck.MdiParent = Me
            frmNoCheck.Show()
        End If
    End Sub

    Private Sub tsNoRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNoRecord.Click
        tNoRecord_Click(sender, e)
    End Sub

    Private Sub tsCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCD.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub tsVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsVer.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub tsHor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsHor.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub tsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsClose.Click
        Dim ChildForm As Form
        ' Close runs each child's own closing handling, unlike Dispose.
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub tMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tMoney.Click
        If frmNowMoney.isOpen = True Then
        Else
            frmNowMoney.MdiParent = Me
            frmNowMoney.Show()
        End If
    End Sub

    Private Sub tsMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMoney.Click
        tMoney_Click(sender, e)
    End Sub
End Class
