' Keeps program-wide state in module fields and fills it at startup. GetSysInfo first calls
' GetReg, which seeds the registry on a first run and leaves the plain password in strPswd. It
' then reads one Sysinfo row and every ParkInfo row from the Access file beside the executable
' into SysInfo. JMPswd and GetPswd are inverse character shifts, so the registry holds only the
' shifted password. Option Strict Off lets reader values and registry strings convert to the typed
' fields implicitly.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Module modSys
    ''' <summary>
    ''' Shared by the whole program; its arrays stay Nothing until GetSysInfo has loaded them.
    ''' </summary>
    Public SysInfo As recSysInfo
    Public IsNeedSound As Boolean = False '是否需要提示声音
    Public IntSoundType As Integer = 0 '0数据采集 1连接设备 2断开连接
    Public strDataInfo As String = "" '数据提示
    Public strBackInfo As String = "" '备注信息
    Public isAdmin As Boolean = False
    ''' <summary>
    ''' Plain-text password, set by GetReg from the shifted registry value.
    ''' </summary>
    Public strPswd As String = ""
    Public isReStart As Boolean = False
    ''' <summary>
    ''' The four park arrays are 1-based: slot 0 stays empty and intParkNums is the last used index.
    ''' </summary>
    Structure recSysInfo
        Dim ComID As Integer
        Dim COMInfo As String
        Dim QYName As String
        Dim E() As String
        Dim intParkNums As Integer '通道数
        Dim ParkName() As String
        Dim ParkID() As String
        Dim intParkFreeNums() As Integer '通道车位数
        Dim intAllParkNums() As Integer '通道车位总数
        Dim strAA As String '控制条码
        Dim strAC As String '回应控制条码
        Dim strBD As String '操作人员
        Dim IsBackUp As Boolean
        Dim BackUpStart As Boolean
        Dim BackUpStop As Boolean
        Dim BackUpDay As Boolean
        Dim Sound_Conn As Boolean
        Dim Sound_Data As Boolean
        Dim Sound_Close As Boolean
        Dim isWho As Integer
        Dim IsShowInfo As Boolean
        Dim Show_Conn As Boolean
        Dim Show_Net As Boolean
        Dim Show_InOut As Boolean
        Dim Show_Others As Boolean
        Dim strSaveTime As String '数据自动生成时间点
        Dim isUseCom As Boolean
    End Structure
    ''' <summary>
    ''' Always returns True; its real work is seeding the registry and setting strPswd.
    ''' </summary>
    Public Function GetReg() As Boolean
        Dim ii As Boolean
        Dim Rec_ As Integer

        ii = True
        Rec_ = 0

        ' IsReg defaults to 0 when absent, so only a first run reaches the seeding branch.
        Rec_ = GetSetting("VellaRel", "Setting", "IsReg", 0)

        If Rec_ = 0 Then
            SaveSetting("VellaRel", "Setting", "IsReg", 1)
            ' Stored through JMPswd, so the GetPswd call below gives back the plain text.
            SaveSetting("VellaRel", "Setting", "Pswd", JMPswd("123456"))

        End If
        ' The registry holds the shifted form, and strPswd keeps the plain text, on the first run too.
        strPswd = GetPswd(GetSetting("VellaRel", "Setting", "Pswd", ""))
        GetReg = ii
    End Function
    ''' <summary>
    ''' Subtracts twice the 1-based position from each character code; for "AB", 65-2 gives "?" and
    ''' 66-4 gives "&gt;". The arrays are sized Length so indices 1 to Length fit, with slot 0
    ''' unused.
    ''' </summary>
    Public Function JMPswd(ByVal strIn As String) As String
        Dim i As Integer
        Dim str1 As String = ""
        Dim s1(strIn.Length) As String
        Dim s2(strIn.Length) As Integer
        For i = 1 To strIn.Length
            s1(i) = Mid(strIn, i, 1)
            s2(i) = Asc(s1(i)) - 2 * i
            str1 += Chr(s2(i))
        Next
        Return str1
    End Function
    ''' <summary>
    ''' Inverse of JMPswd: adds 2*i back, so "?&gt;" becomes 63+2 and 62+4, which is "AB" again.
    ''' </summary>
    Public Function GetPswd(ByVal strin As String) As String
        Dim str As String = ""
        Dim s1(strin.Length) As String
        Dim s2(strin.Length) As Integer
        For i As Integer = 1 To strin.Length
            s1(i) = Mid(strin, i, 1)
            s2(i) = Asc(s1(i)) + 2 * i
            str += Chr(s2(i))
        Next
        Return str
    End Function
    Public Function GetSysInfo() As Boolean
        Dim ii As Boolean = True
        Dim cnn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        ' Any error below jumps to err_, which closes the reader and the connection, so the
        ' function returns False instead of raising.
        On Error GoTo err_
        If Not GetReg() Then

        Else

            ii = True
            cnn = New OleDbConnection
            cmd = New OleDbCommand
            Dim strStart As String = System.Windows.Forms.Application.StartupPath
            ' Shell starts the helper program without waiting for it, so it runs alongside the
            ' database load.
            Shell(strStart + "\ChangeDateTime.exe", AppWinStyle.NormalFocus)
            ' The database file is expected in the startup folder.
            cnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + strStart + "\\asdpark.mdb"
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "Select * From Sysinfo"
            dtr = cmd.ExecuteReader
            ' Only the first Sysinfo row is read; a missing row, a missing column or a DBNull
            ' value in a typed field raises an error and jumps to err_.
            dtr.Read()
            SysInfo.QYName = dtr("QYName")
            SysInfo.ComID = dtr("ComID")
            SysInfo.COMInfo = dtr("ComInfo")
            ' E always gets exactly ten slots, filled from columns E0 through E9.
            ReDim SysInfo.E(0 To 9)
            SysInfo.E(0) = dtr("E0")
            SysInfo.E(1) = dtr("E1")
            SysInfo.E(2) = dtr("E2")
            SysInfo.E(3) = dtr("E3")
            SysInfo.E(4) = dtr("E4")
            SysInfo.E(5) = dtr("E5")
            SysInfo.E(6) = dtr("E6")
            SysInfo.E(7) = dtr("E7")
            SysInfo.E(8) = dtr("E8")
            SysInfo.E(9) = dtr("E9")
            SysInfo.strAA = dtr("AA")
            SysInfo.strAC = dtr("AC")
            SysInfo.strBD = dtr("BD")
            SysInfo.IsBackUp = dtr("isBackUp")
            SysInfo.BackUpStart = dtr("BackUpStart")
            SysInfo.BackUpStop = dtr("BackupStop")
            SysInfo.BackUpDay = dtr("BackupDay")
            SysInfo.Sound_Conn = dtr("Sound_Conn")
            SysInfo.Sound_Data = dtr("Sound_Data")
            SysInfo.Sound_Close = dtr("Sound_Close")
            SysInfo.IsShowInfo = dtr("Showon")
            SysInfo.Show_Conn = dtr("Show_Conn")
            SysInfo.Show_Net = dtr("Show_Net")
            SysInfo.Show_InOut = dtr("Show_InOut")
            SysInfo.Show_Others = dtr("Show_Others")
            SysInfo.strSaveTime = dtr("SaveDataTime")
            SysInfo.isUseCom = dtr("IsComUse")
            dtr.Close()
            Dim str1 As String = ""
            cmd.CommandText = "Select * From ParkInfo"
            dtr = cmd.ExecuteReader
            ' The count restarts at zero on each call, so intParkNums always equals the number of
            ' ParkInfo rows just read.
            SysInfo.intParkNums = 0
            Do While dtr.Read
                SysInfo.intParkNums = SysInfo.intParkNums + 1
                ' Each row grows all four arrays by one while keeping earlier entries; with three
                ' rows they end with indices 0 to 3 and intParkNums is 3.
                ReDim Preserve SysInfo.ParkID(SysInfo.intParkNums), SysInfo.ParkName(SysInfo.intParkNums), SysInfo.intParkFreeNums(SysInfo.intParkNums), SysInfo.intAllParkNums(SysInfo.intParkNums)
                SysInfo.ParkID(SysInfo.intParkNums) = dtr("ParkNo")
                SysInfo.ParkName(SysInfo.intParkNums) = dtr("ParkName")
                SysInfo.intAllParkNums(SysInfo.intParkNums) = dtr("AllParkNums")
                SysInfo.intParkFreeNums(SysInfo.intParkNums) = dtr("FreeParkNums")
            Loop
            dtr.Close()
            cnn.Close()
            ' Returning here skips err_; only an error, or a False from GetReg, reaches the
            ' cleanup below.
            Return ii
        End If
err_:
        Err.Clear()
        ' Closes whatever was opened before the failure, then the function reports False.
        If dtr IsNot Nothing Then dtr.Close()
        If cnn IsNot Nothing Then cnn.Close()
        GetSysInfo = False
    End Function

    ''' <summary>
    ''' Ends a failed query, delete or export: the connection is closed, the cursor comes back and
    ''' the error is shown after its title, such as 删除出错.
    ''' </summary>
    Public Sub ReportFailure(ByVal form As Form, ByVal title As String, ByVal conn As OleDbConnection)
        ' The Nothing check lets callers pass a connection that was never created.
        If conn IsNot Nothing Then conn.Close()
        form.Cursor = Cursors.Default
        ' Err.Description holds text only while the error from the caller's On Error handler is
        ' still set, so this Sub must run before Err is cleared.
        MsgBox(title & "：" & Err.Description)
    End Sub
End Module
