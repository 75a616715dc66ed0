' Accepts TCP connections from parking handheld devices, keeps a per-device online row in the Jet
' database, and turns each device's framed records into table rows and replies. DoWithDataRcv
' serves one connection per call: it reads a 9-byte greeting, then loops on 2-byte headers. A
' heartbeat gets a one-byte reply and refreshes the status row; a data header is followed by 37
' bytes that are checked with GetJYH, answered with an 18-byte frame, and, when the checksum
' matches, passed to DoWith35Data. DoWith35Data decodes fields with the helper functions and
' branches on byte 0, and for query types writes its own reply through the shared xStream slot.
' Both paths read and adjust the SysInfo park tables and set the strDataInfo, IsNeedSound and
' IntSoundType values, and any read or database error ends the session and marks the device
' offline.
Imports System.Net.Sockets
Imports System.Data
Imports System.Data.OleDb
Module modDataIN

    '用于存储网络流 可以放入100台设备的连接信息
    Public xStream(100) As NetworkStream

    '标识现在是第几个连接
    Public intNowConnID As Integer = 0

    '标识当程序关闭时，是否退出数据接收线程
    Public isThreadOut As Boolean = False

    '建立TCP服务
    Public myListener As New TcpListener(6241)

    ''' <summary>
    ''' Set to True by a record whose first byte is 16 and to False by one whose first byte is 17;
    ''' neither record gets a reply.
    ''' </summary>
    Public MyCmdGetBack As Boolean = False
    '建立对数据接收的线程
    Public Sub DoWithDataRcv()

        ' One handler covers the whole body, including errors that DoWith35Data rethrows and the
        ' EndOfStreamException from ReadFull. Every way out of the loop therefore lands at GOOUT,
        ' which marks the device offline and closes the socket.
        On Error GoTo GOOUT

        ' This connection belongs to this session only. The heartbeat path closes it after each
        ' update and reopens it on the next heartbeat, so its state must be checked before each
        ' use.
        Dim StrAppPath = Application.StartupPath
        Dim MsConn As New OleDb.OleDbConnection()
        MsConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & StrAppPath & "\\asdpark.mdb"
        MsConn.Open()

        '暂存套接字操作进来的设备发来的数据
        '这里接收的是心跳信息 0x4142   0x1010
        Dim btGetTestData(1) As Byte
        '暂存回复设备的数据
        Dim bsUpDevice(36) As Byte
        'btGetHandNo可以暂存连接上的停车场手持机终端的设备号
        Dim btGetHandNo(10) As Byte
        '暂存用于SQL的命令行
        Dim cmdTest As OleDbCommand

        Dim intI As Integer
        Dim NowConnID As Integer
        '暂存与设备的连接
        Dim MyTcpClient As TcpClient
        '暂存接收到的数据转换成的字符串
        Dim strRcvData As String

        ' The slot index is read once, before Accept blocks, so a later change to intNowConnID
        ' does not move this session to another slot.
        NowConnID = intNowConnID
        'isStanderData表示是不是35字节的标准数据
        Dim isStanderData As Boolean = False

        '设备号
        Dim strGetHandNo As String = ""

        '等待设备连接，并取得网络流
        MyTcpClient = myListener.AcceptTcpClient()
        ' The index must lie in 0 to 100, the bounds of xStream; outside that range the client is
        ' dropped before anything is stored.
        If NowConnID < 0 Or NowConnID > UBound(xStream) Then
            MyTcpClient.Close()
            Exit Sub
        End If
        ' DoWith35Data writes its query replies through xStream(ConnID), so the stream has to be
        ' stored in the slot before any record is handled.
        xStream(NowConnID) = MyTcpClient.GetStream()
        '读取设备发来的设备号
        ReadFull(xStream(NowConnID), btGetHandNo, 9)

        ' Bytes 3 to 7 of the 9-byte greeting become the 5-character device number, one character
        ' per byte. Later calls split it with Mid$ into a 3-character park part and a 2-character
        ' hand part, the same key that DoWith35Data rebuilds from bytes 28 to 30.
        For intI = 3 To 7
            strGetHandNo = strGetHandNo & Chr(btGetHandNo(intI))
        Next

        If strGetHandNo.Length <> 5 Then Exit Sub

        ' strDataInfo is a status line for other code to show; each event overwrites it.
        strDataInfo = Now.Date & " " & Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & " - 与设备：" & strGetHandNo & "建立连接。"

        '数据库的命令操作，可以新增连接信息
        cmdTest = New OleDbCommand()
        ' Deleting before inserting leaves one handstatus row per device number, even after a
        ' reconnect. connNo records the xStream slot that now serves this device.
        cmdTest.Connection = MsConn
        '首先删除原来的在线记录
        cmdTest.CommandText = "delete from handstatus where handno=?"
        cmdTest.Parameters.AddWithValue("@handno", strGetHandNo)
        cmdTest.ExecuteNonQuery()
        cmdTest.Parameters.Clear()
        '新增在线记录
        cmdTest.CommandText = "insert into handstatus (handno,status,connNo,UpdateTime) values (?,1," & NowConnID & ",'" & Now.ToString & "')"
        cmdTest.Parameters.AddWithValue("@handno", strGetHandNo)
        cmdTest.ExecuteNonQuery()
        cmdTest.Parameters.Clear()

        ' Both flags must be set. The log entry uses message type 0, the same type written on
        ' disconnect.
        If SysInfo.IsShowInfo And SysInfo.Show_Conn Then
            SaveDataInfo(Now.ToString, 0, Mid$(strGetHandNo, 1, 3), Mid$(strGetHandNo, 4, 2), 0)
        End If


        '循环接收数据
        Do Until isThreadOut
            '首先读取两个字节，可能是心跳或者是设备数据
            ReadFull(xStream(NowConnID), btGetTestData, 2)


            ' The string literals convert to numbers, so the test is byte 65 followed by byte 66.
            ' Any pair that matches neither this nor 10,10 is dropped without a reply, and the
            ' loop reads the next two bytes.
            If btGetTestData(0) = "65" And btGetTestData(1) = "66" Then
                '接收到心跳数据
                bsUpDevice(0) = "66"


                ' The reply reuses bsUpDevice(0). Data records are not affected, because the data
                ' path overwrites all 37 bytes before reading any of them.
                xStream(NowConnID).Write(bsUpDevice, 0, 1)


                strDataInfo = Now.Date & " " & Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & " - 接收到设备：" & strGetHandNo & "心跳信息。"
                '更新心跳
                If MsConn.State <> ConnectionState.Open Then
                    MsConn.Close()
                    MsConn.Open()
                End If
                cmdTest.CommandText = "Update handstatus set Status=True,UpdateTime='" & Now.ToString & "' where handno='" & strGetHandNo & "'"
                cmdTest.ExecuteNonQuery()
                MsConn.Close()
                If SysInfo.IsShowInfo And SysInfo.Show_Net Then
                    SaveDataInfo(Now.ToString, 1, Mid$(strGetHandNo, 1, 3), Mid$(strGetHandNo, 4, 2), 0)
                End If

            ElseIf btGetTestData(0) = "10" And btGetTestData(1) = "10" Then
                '接收到设备数据
                ReadFull(xStream(NowConnID), bsUpDevice, 37)
                ' ReadFull fills all 37 bytes: 35 payload bytes (0 to 34) and a two-byte checksum
                ' (35 and 36).
                strRcvData = BitConverter.ToString(bsUpDevice)

                '判断是不是一个35字节的完整的数据包，有可能是9000的空包，或者是其他的
                isStanderData = False
                ' The result controls two things: byte 9 of the reply, and whether DoWith35Data
                ' runs at all.
                isStanderData = GetJYH(bsUpDevice)

                ' The array has 19 elements, but only elements 0 to 17 are sent. Bytes 0 to 7 are
                ' always zero and byte 8 is always &HAA.
                Dim bsDataToUp(18) As Byte
                bsDataToUp(0) = &H0
                bsDataToUp(1) = &H0
                bsDataToUp(2) = &H0
                bsDataToUp(3) = &H0
                bsDataToUp(4) = &H0
                bsDataToUp(5) = &H0
                bsDataToUp(6) = &H0
                bsDataToUp(7) = &H0


                Select Case bsUpDevice(0)

                    Case 0, 1

                        Dim intSend35ParkNums As Integer
                        Dim strParkNums As String

                        ' Byte 0 converts to Boolean: 1 gives True and adds one to the park's free
                        ' count, while 0 gives False and subtracts one. This is the same one-step
                        ' change that DoWith35Data later makes to intParkFreeNums for a new entry
                        ' or exit.
                        intSend35ParkNums = GetNowParkNums(bsUpDevice, bsUpDevice(0))
                        strParkNums = intSend35ParkNums.ToString
                        ' The count is forced to four characters: 27 becomes "0027", and 12345 is
                        ' cut to "1234". GetNowParkNums never returns a negative number, so no
                        ' minus sign can occur.
                        If strParkNums.Length >= 4 Then strParkNums = Mid$(strParkNums, 1, 4)
                        If strParkNums.Length = 3 Then strParkNums = "0" + strParkNums
                        If strParkNums.Length = 2 Then strParkNums = "00" + strParkNums
                        If strParkNums.Length = 1 Then strParkNums = "000" + strParkNums

                        bsDataToUp(8) = &HAA
                        ' &H30 acknowledges a record whose checksum matched; &H31 marks one that
                        ' did not. In the Case Else branch the flag is always &H30.
                        bsDataToUp(9) = IIf(isStanderData, &H30, &H31)
                        ' Each digit character converts to its numeric value, not its character
                        ' code. "0027" gives bytes 0, 0, 2, 7.
                        bsDataToUp(10) = Mid$(strParkNums, 1, 1)
                        bsDataToUp(11) = Mid$(strParkNums, 2, 1)
                        bsDataToUp(12) = Mid$(strParkNums, 3, 1)
                        bsDataToUp(13) = Mid$(strParkNums, 4, 1)
                        bsDataToUp(14) = &H0
                        bsDataToUp(15) = &H0
                    ' Cases 16 and 17 skip the reply, DoWith35Data and the sound flags, because
                    ' Continue Do returns straight to the next header read.
                    Case 16
                        MyCmdGetBack = True
                        Continue Do
                    Case 17
                        MyCmdGetBack = False
                        Continue Do
                    ' Every other type gets the current time. Each decimal field is written as if
                    ' it were hex: minute 45 becomes "&H45", which is byte 69, so the device sees
                    ' the digits 4 and 5 in the two nibbles.
                    Case Else
                        bsDataToUp(8) = &HAA
                        bsDataToUp(9) = &H30
                        bsDataToUp(10) = "&H" & Now.Minute
                        bsDataToUp(11) = "&H" & Now.Hour
                        bsDataToUp(12) = "&H" & Now.Day
                        bsDataToUp(13) = "&H" & Now.Month
                        bsDataToUp(14) = "&H" & (Now.Year - 2000)
                        bsDataToUp(15) = &H0

                End Select


                Dim intCheck As Integer
                Dim strCheck As String
                '计算校验
                intCheck = 0

                ' The checksum is the plain sum of bytes 0 to 15. The maximum, 16 × 255 = 4080,
                ' fits in four hex digits.
                For intI = 0 To 15
                    intCheck = intCheck + bsDataToUp(intI)
                Next intI

                ' For the acknowledged count "0027": 170 + 48 + 2 + 7 = 227 = "E3", padded to
                ' "00E3", so byte 16 is &H00 and byte 17 is &HE3. The sum is at least &HAA, so Hex
                ' never yields fewer than two digits.
                strCheck = Hex(intCheck)
                If strCheck.Length = 2 Then strCheck = "00" & strCheck
                If strCheck.Length = 3 Then strCheck = "0" & strCheck
                bsDataToUp(16) = "&H" + Mid$(strCheck, 1, 2)
                bsDataToUp(17) = "&H" + Mid$(strCheck, 3, 2)

                ' For types 19 and 20 (&H13 and &H14) the frame built above is discarded.
                ' DoWith35Data writes their only reply, and only when the checksum matched.
                If bsUpDevice(0) <> &H14 And bsUpDevice(0) <> &H13 Then

                    xStream(NowConnID).Write(bsDataToUp, 0, 18)

                End If
                ' The acknowledgement has already been sent at this point. A record that then
                ' fails to store still ends this session through GOOUT.
                If isStanderData = True Then
                    '只有是35字节的标准数据，才进行实际的数据处理
                    DoWith35Data(bsUpDevice, NowConnID)
                End If

                '无论是不是标准的数据，都要发出嘟的一声，表明收到数据
                IsNeedSound = True
                ' Sound type 2 marks a received record; type 3 is set on disconnect.
                IntSoundType = 2

                strDataInfo = Now.Date & " " & Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & " - 接收到设备：" & strGetHandNo & "数据信息。"
            End If
        Loop
' Reached when isThreadOut stops the loop, and also on any error. strGetHandNo may still be empty
' if the failure came before the greeting was read.
GOOUT:
        If MsConn.State <> ConnectionState.Open Then
            MsConn.Close()
            MsConn.Open()
        End If


        ' A fresh command on the reopened connection, independent of the state left in the loop's
        ' command.
        cmdTest = New OleDbCommand()
        cmdTest.Connection = MsConn
        ' Status 0 marks the device offline. The row stays in place and is replaced on the
        ' device's next connect.
        cmdTest.CommandText = "update handstatus set Status=0  where handno='" + strGetHandNo & "'"
        cmdTest.ExecuteNonQuery()
        MsConn.Close()
        If SysInfo.IsShowInfo And SysInfo.Show_Conn Then
            SaveDataInfo(Now.ToString, 0, Mid$(strGetHandNo, 1, 3), Mid$(strGetHandNo, 4, 2), 0)
        End If

        '断开连接
        xStream(NowConnID).Close()
        MyTcpClient.Close()

        ' Clears the handled error so it does not leak to the caller through Err.
        Err.Clear()

        IsNeedSound = True
        IntSoundType = 3


        strDataInfo = Now.Date & " " & Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & " - 与设备：" & strGetHandNo & "断开连接。"

    End Sub

    ''' <summary>
    ''' NetworkStream.Read may return fewer bytes than asked, so the loop reads until exactly count
    ''' bytes are in buffer. A return of 0 means the peer closed the connection and raises
    ''' EndOfStreamException. buffer must hold at least count bytes.
    ''' </summary>
    Private Sub ReadFull(ByVal stream As NetworkStream, ByVal buffer() As Byte, ByVal count As Integer)
        Dim offset As Integer = 0
        Do While offset < count
            Dim n As Integer = stream.Read(buffer, offset, count - offset)
            If n <= 0 Then Throw New System.IO.EndOfStreamException()
            offset += n
        Loop
    End Sub
    ''' <summary>
    ''' 返回现在的空闲车位数，因为该38设备的空车位数，不在这里定义
    ''' </summary>
    ''' <param name="str35Data">38设备的35字节数据</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNowParkNums(ByVal str35Data() As Byte, ByVal isIn As Boolean) As Integer
        ' The park name is built exactly as in DoWith35Data: Hex of byte 28 followed by two hex
        ' digits of byte 29, so bytes 1 and 5 give "105". ChangeParkName maps that ID to a name.
        ' If several parks match, the last one wins; if none matches, the count starts at 0.
        On Error GoTo GOOUT
        Dim intI As Integer
        Dim strParkNo As String = ""

        If Hex(str35Data(29)).Length = 1 Then
            strParkNo = Hex(str35Data(28)) & "0" & Hex(str35Data(29))
        Else
            strParkNo = Hex(str35Data(28)) & Hex(str35Data(29))
        End If
        If strParkNo.Length = 1 Then strParkNo = "00" + strParkNo
        If strParkNo.Length = 2 Then strParkNo = "0" + strParkNo

        strParkNo = ChangeParkName(strParkNo)

        For intI = 1 To SysInfo.intParkNums

            If strParkNo = SysInfo.ParkName(intI) Then
                GetNowParkNums = SysInfo.intParkFreeNums(intI)
            End If

        Next
        ' The result is clamped at 0. With no matching park it is 1 when isIn is True and 0
        ' otherwise, and any error returns 0.
        If isIn = True Then
            GetNowParkNums = GetNowParkNums + 1
        Else
            GetNowParkNums = GetNowParkNums - 1
        End If

        If GetNowParkNums > 0 Then
            Return GetNowParkNums
        Else
            Return 0
        End If

GOOUT:
        Return 0
    End Function


    ''' <summary>
    ''' 计算校验和
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetJYH(ByVal inData() As Byte) As Boolean
        ' The checksum is the sum of bytes 0 to 34 plus 20, as four hex digits, compared high byte
        ' to byte 35 and low byte to byte 36. A sum of 1000 gives 1020 = "3FC", padded to "03FC",
        ' so the bytes must be &H03 and &HFC. The total is at least 20 ("14") and at most 8945
        ' ("22F1"), so it always ends with four digits.
        GetJYH = False
        Dim intI As Integer
        Dim intCheck As Integer
        Dim strCheck As String
        Dim intCheck1 As Integer
        Dim intSet As Integer

        intCheck = 0
        For intSet = 0 To 34
            intCheck = intCheck + inData(intSet)
        Next

        intCheck = intCheck + 20
        strCheck = Hex(intCheck)
        If Len(strCheck) = 3 Then strCheck = "0" + strCheck
        If Len(strCheck) = 2 Then strCheck = "00" + strCheck
        intCheck1 = "&H" + Mid$(strCheck, 1, 2)
        intI = "&H" & Mid$(strCheck, 3)
        If intCheck1 <> inData(35) Or intI <> inData(36) Then
            GetJYH = False
        Else
            GetJYH = True
        End If
    End Function

    ''' <summary>
    ''' 处理如果是接收到35字节的正确的数据，则需将其存储到数据库中
    ''' </summary>
    ''' <param name="str35Data">接收到38设备传来的35字节数据</param>
    ''' <param name="ConnID"> 标识是第几个连接</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DoWith35Data(ByVal str35Data() As Byte, ByVal ConnID As Integer) As Boolean
        '暂存数据的类型
        Dim intINOutType As Integer
        '暂存收费的金额
        Dim dbPayMoney As Double
        '暂存数据中的数量
        Dim intDataNums As Integer
        '暂存卡内的余额
        Dim dbLeftMoney As Double

        ' Opens its own connection, separate from the heartbeat one. An error closes the reader
        ' and the connection, and is then passed on to the handler in DoWithDataRcv.
        Dim MsConn As OleDbConnection
        Dim StrAppPath As String
        Dim cmdTest As OleDbCommand
        Dim dr As OleDbDataReader
        Dim intID As Integer
        Dim intPaiHao As Integer

        '''新增的变量，大宗程序处理
        Dim strKCISDate As String '卡片日期
        Dim strCardNo As String '卡片号
        Dim strCardType As String '卡类型
        Dim strCarNo As String '车牌号
        Dim strHandNo As String '手持机
        Dim strIntime As String '进车时间
        Dim strOuttime As String '出车时间
        Dim strParkNo As String '车库
        '以上的变量用处比较广泛，需要时刻注意


        DoWith35Data = False
        ' From here on, every database or parsing error jumps to CloseAll, which releases the
        ' reader and connection and then rethrows.
        On Error GoTo CloseAll
        '初始化操作符
        MsConn = New OleDbConnection
        '建立数据库连接
        StrAppPath = Application.StartupPath
        MsConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & StrAppPath & "\\asdpark.mdb"
        MsConn.Open()
        '建立连接对象，并且打开该连接   
        cmdTest = New OleDbCommand
        cmdTest.Connection = MsConn

        intPaiHao = 0

        ' The type byte picks the branches below. Each branch tests a different value, so at most
        ' one branch runs, and every type then reaches the shared status update at the end.
        intINOutType = str35Data(0)

        '下面是对车牌号的处理
        strCarNo = GetCarBand(str35Data)

        ' Bytes 13 down to 9 hold year, month, day, hour and minute as digit pairs. Hex turns &H45
        ' back into "45", and Val gives 45. Bytes 18 down to 14 hold the out time in the same
        ' layout.
        strIntime = "20" & Format(Val(Hex(str35Data(13))), "00") & "-" & Format(Val(Hex(str35Data(12))), "00") & "-" & Format(Val(Hex(str35Data(11))), "00") & " " & Format(Val(Hex(str35Data(10))), "00") & ":" & Format(Val(Hex(str35Data(9))), "00")
        strOuttime = "20" & Format(Val(Hex(str35Data(18))), "00") & "-" & Format(Val(Hex(str35Data(17))), "00") & "-" & Format(Val(Hex(str35Data(16))), "00") & " " & Format(Val(Hex(str35Data(15))), "00") & ":" & Format(Val(Hex(str35Data(14))), "00")

        '保留两位小数
        dbPayMoney = 0
        ' Bytes 19 and 20 are joined as hex into the whole part, with byte 20 padded to two
        ' digits; byte 21 divided by 100 adds the fraction. &H01, &H2C, &H32 gives &H12C = 300,
        ' plus 50/100, so 300.5. Bytes 22 to 24 give the card balance the same way.
        If Hex(str35Data(20)).Length = 1 Then
            dbPayMoney = CLng("&H" & Hex(str35Data(19)) & "0" & Hex(str35Data(20))) + str35Data(21) / 100
        Else
            dbPayMoney = CLng("&H" & Hex(str35Data(19)) & Hex(str35Data(20))) + str35Data(21) / 100
        End If

        dbLeftMoney = 0
        If Hex(str35Data(23)).Length = 1 Then
            dbLeftMoney = CLng("&H" & Hex(str35Data(22)) & "0" & Hex(str35Data(23))) + str35Data(24) / 100
        Else
            dbLeftMoney = CLng("&H" & Hex(str35Data(22)) & Hex(str35Data(23))) + str35Data(24) / 100
        End If

        ' Byte 25 goes in as its hex text, such as "BD", and is matched against the fixed card
        ' codes.
        strCardType = ChangeCardType(Hex(str35Data(25)))

        strCardNo = ""
        If Hex(str35Data(26)).Length = 1 Then
            ' The card number is little-endian: byte 27 is the high part and byte 26 the low part.
            ' &H05 in byte 26 and &H01 in byte 27 give &H105 = 261.
            strCardNo = CStr(CLng("&H" & Hex(str35Data(27)) & "0" & Hex(str35Data(26))))
        Else
            strCardNo = CStr(CLng("&H" & Hex(str35Data(27)) & Hex(str35Data(26))))
        End If

        strParkNo = ""
        If Hex(str35Data(29)).Length = 1 Then
            strParkNo = Hex(str35Data(28)) & "0" & Hex(str35Data(29))
        Else
            strParkNo = Hex(str35Data(28)) & Hex(str35Data(29))
        End If
        If strParkNo.Length = 1 Then strParkNo = "00" & strParkNo
        If strParkNo.Length = 2 Then strParkNo = "0" & strParkNo
        ' From here strParkNo holds the configured park name, or "N/A" when no park ID matches.
        ' With "N/A" none of the SysInfo park loops below can match.
        strParkNo = ChangeParkName(strParkNo)

        strHandNo = Hex(str35Data(30))
        If strHandNo.Length = 1 Then strHandNo = "0" & strHandNo

        intID = 0
        intDataNums = 0
        ' Bytes 31 and 32 form a big-endian count. Type 4 uses it as the free-space figure, and
        ' type 3 stores it as Nums.
        If Hex(str35Data(32)).Length = 1 Then
            intDataNums = CLng("&H" & Hex(str35Data(31)) & "0" & Hex(str35Data(32)))
        Else
            intDataNums = CLng("&H" & Hex(str35Data(31)) & Hex(str35Data(32)))
        End If

        strKCISDate = ""
        ' The same bytes 31-33 read as BCD form a card date. For example, &H25, &H06, &H30 gives
        ' "2025-6-30", because Val drops leading zeros. A byte that is no BCD digit pair, such as a
        ' count, reads up to its first hex letter and does not throw.
        strKCISDate = "20" & Val(Hex(str35Data(31))) & "-" & Val(Hex(str35Data(32))) & "-" & Val(Hex(str35Data(33)))

        '进出记录
        If intINOutType = 3 Then
            '不检测的停车记录
            cmdTest.CommandText = "Insert Into NoCheck (ParkNo,HandNo,QueryTime,Nums) values (?,'" & strHandNo & "','" & Now.ToString & "'," & intDataNums & ")"
            cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
            cmdTest.ExecuteNonQuery()
            cmdTest.Parameters.Clear()
        End If

        ' For this type the amount comes from bytes 3 to 5 in the same whole-plus-cents layout,
        ' not from bytes 19 to 21. A card and in-time pair that already exists is ignored, so a
        ' resent record adds no second row.
        If intINOutType = 6 Then
            '缴领卡
            '判断是不是已经存在，如果存在，就不进行处理了
            cmdTest.CommandText = "select count(*) from DutyInOut where DutyCardNo=" & strCardNo & " And DutyInTime='" & strIntime & "'"
            ' count(*) always returns exactly one row, so the single Read before Item is enough.
            dr = cmdTest.ExecuteReader
            dr.Read()
            intPaiHao = dr.Item(0)
            dr.Close()
            If intPaiHao = 0 Then

                dbPayMoney = Val("&H" + Hex(str35Data(3)) & IIf(Hex(str35Data(4)).Length = 1, "0" + Hex(str35Data(4)), Hex(str35Data(4)))) + str35Data(5) / 100
                cmdTest.CommandText = "Insert into dutyinout (DutyCardNo,DutyInTime,DutyInMoney,ParkNo,HandNo) values (" & strCardNo & ",'" & strIntime & "'," & dbPayMoney & ",?,'" & strHandNo & "')"
                cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)

                cmdTest.ExecuteNonQuery()
                cmdTest.Parameters.Clear()
            End If
        End If

        If intINOutType = 7 Then
            '缴损卡
            '在数据库中寻找相同的记录
            cmdTest.CommandText = "Select ID From DutyInOut Where DutyCardNo =" & strCardNo & " and DutyOutTime='N/A'"

            ' This takes the first row whose DutyOutTime is still 'N/A'. If no such row exists,
            ' Item throws and the record ends in CloseAll.
            dr = cmdTest.ExecuteReader
            dr.Read()
            intID = dr.Item(0)
            dr.Close()
            dbPayMoney = Val("&H" & Hex(str35Data(3)) & Right("0" & Hex(str35Data(4)), 2)) + str35Data(5) / 100

            cmdTest.CommandText = "Update DutyInOut Set DutyOutTime='" & strOuttime & "',DutyOutMoney=" & dbPayMoney & " where id=" & intID
            cmdTest.ExecuteNonQuery()
        End If

        ' Types 8 and 9 share one pattern: skip the record if the card and time pair is already
        ' stored, otherwise insert the amount and the balance bytes 22 to 24.
        If intINOutType = 8 Then
            '财务取钞
            cmdTest.CommandText = "Select count(*) from CaiWuGetMoney where CWCardNo=" & strCardNo & " And OutTime='" & strIntime & "'"
            dr = cmdTest.ExecuteReader

            dr.Read()
            intPaiHao = dr.Item(0)
            dr.Close()
            If intPaiHao = 0 Then
                cmdTest.CommandText = "Insert into CaiWuGetMoney (CWCardNo,OutTime,OutMoney,ParkNo,HandNo,allmoney) values (" & strCardNo & ",'" & strIntime & "'," & dbPayMoney & ",?,'" & strHandNo & "'," & dbLeftMoney & ")"
                cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
                cmdTest.ExecuteNonQuery()
                cmdTest.Parameters.Clear()
            End If
        End If

        If intINOutType = 9 Then
            '清空票箱
            cmdTest.CommandText = "Select count(*) from CaiWuEmptyMoney where CWCardNo=" & strCardNo & " And EmptyTime='" & strIntime & "'"
            dr = cmdTest.ExecuteReader

            dr.Read()
            intPaiHao = dr.Item(0)
            dr.Close()
            If intPaiHao = 0 Then
                cmdTest.CommandText = "Insert into CaiWuEmptyMoney (CWCardNo,EmptyTime,OutMoney,ParkNo,HandNo,NowMoney) values (" & strCardNo & ",'" & strIntime & "'," & dbPayMoney & ",?,'" & strHandNo & "'," & dbLeftMoney & ")"
                cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
                cmdTest.ExecuteNonQuery()
                cmdTest.Parameters.Clear()
            End If
        End If


        If intINOutType = 0 Then
            '进车记录
            Dim intPaiIn As Integer

            ' A repeat is detected by car plate, in-time and card number together. The first copy
            ' inserts an open record with OutTime 'N/A'; later copies only overwrite HandNoIn.
            cmdTest.CommandText = "select count(*) from carinout where carno='" & strCarNo & "' And Intime='" & strIntime & "' and CardNo=" & strCardNo
            dr = cmdTest.ExecuteReader
            dr.Read()
            If dr.Item(0) = 0 Then
                dr.Close()
                cmdTest.CommandText = "Insert into CarInOut (CarNo,InTime,OutTime,CardType,CardNo,ParkNo,HandNoIn) values ('" & strCarNo & "','" & strIntime & "','N/A',?," & strCardNo & ",?,'" & strHandNo & "')"
                cmdTest.Parameters.AddWithValue("@CardType", strCardType)
                cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
                cmdTest.ExecuteNonQuery()
                cmdTest.Parameters.Clear()
                ' The free count drops only on the first insert, so repeated entry records do not
                ' lower it twice. The in-memory value is saved to ParkInfo keyed by ParkID, while
                ' the match is by name.
                For intPaiIn = 1 To SysInfo.intParkNums
                    If strParkNo = SysInfo.ParkName(intPaiIn) Then
                        SysInfo.intParkFreeNums(intPaiIn) = SysInfo.intParkFreeNums(intPaiIn) - 1
                        cmdTest.CommandText = "update ParkInfo set FreeParkNums =" & SysInfo.intParkFreeNums(intPaiIn) & " Where ParkNo=?"
                        cmdTest.Parameters.AddWithValue("@ParkNo", SysInfo.ParkID(intPaiIn))
                        cmdTest.ExecuteNonQuery()
                        cmdTest.Parameters.Clear()
                    End If
                Next
            Else
                dr.Close()
                cmdTest.CommandText = "Update CarInOut set HandNoIn='" & strHandNo & "' Where CarNo='" & strCarNo & "' And InTime='" & strIntime & "'"
                cmdTest.ExecuteNonQuery()
            End If
            ' Cards of type strAA store their balance, and strBD cards store the card date from
            ' bytes 31 to 33. Both apply to new rows and to repeats.
            If strCardType = SysInfo.strAA Then
                cmdTest.CommandText = "Update carinout set leftmoney=" & dbLeftMoney & " where CarNo='" & strCarNo & "' and InTime='" & strIntime & "'"
                cmdTest.ExecuteNonQuery()
            End If
            If strCardType = SysInfo.strBD Then
                cmdTest.CommandText = "Update carinout set disdate='" & strKCISDate & "' where CarNo='" & strCarNo & "' and InTime='" & strIntime & "'"
                cmdTest.ExecuteNonQuery()
            End If
        End If


        If intINOutType = 1 Then
            '出车，即计费记录
            Dim isUpdateHandNoOut As Boolean '标识是否已经出车
            Dim strParkTime As String
            Dim intPaiOut As Integer

            isUpdateHandNoOut = False
            strParkTime = ""

            ' If several rows match, the loop leaves intID and the exit flag from the last row
            ' read. A row whose OutTime is no longer 'N/A' has already been closed.
            cmdTest.CommandText = "Select ID,OutTime From CarInOut Where CarNo='" & strCarNo & "' And CardNo=" & strCardNo & " And InTime='" & strIntime & "'"
            dr = cmdTest.ExecuteReader
            intID = 0

            Do While dr.Read()
                intID = dr.Item(0)
                isUpdateHandNoOut = IIf(dr.Item("OutTime") = "N/A", False, True)
            Loop
            dr.Close()

            strParkTime = GetParkTime(strIntime, strOuttime)
            ' strBD cards are stored with a zero fee. At the log step below they are shown as
            ' 0.01.
            If strCardType = SysInfo.strBD Then
                dbPayMoney = 0.00
            End If

            ' With no matching entry row, a full record is inserted with both times; otherwise the
            ' found row is closed by ID.
            If intID = 0 Then
                cmdTest.CommandText = "Insert into CarInOut (CarNo,InTime,OutTime,CardType,CardNo,ParkNo,HandNoOut,Pmoney,PMintues) values ('" & strCarNo & "','" & strIntime & "','" & strOuttime & "',?," & strCardNo & ",?,'" & strHandNo & "'," & dbPayMoney & ",'" & strParkTime & "')"
                cmdTest.Parameters.AddWithValue("@CardType", strCardType)
                cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
                cmdTest.ExecuteNonQuery()
                cmdTest.Parameters.Clear()
            Else
                cmdTest.CommandText = "Update CarInOut Set OutTime = '" & strOuttime & "',PMoney=" & dbPayMoney & ",HandNoOut='" & strHandNo & "',PMintues='" & strParkTime & "' Where ID =" & intID
                cmdTest.ExecuteNonQuery()
            End If

            If strCardType = SysInfo.strAA Then
                cmdTest.CommandText = "Update carinout set leftmoney=" & dbLeftMoney & " where CarNo='" & strCarNo & "' and OutTime='" & strOuttime & "'"
                cmdTest.ExecuteNonQuery()
            End If
            ' The free count rises only when the row was still open, so a resent exit record does
            ' not add a second space.
            If Not isUpdateHandNoOut Then
                '首先更新数据库
                For intPaiOut = 1 To SysInfo.intParkNums
                    If strParkNo = SysInfo.ParkName(intPaiOut) Then
                        SysInfo.intParkFreeNums(intPaiOut) = SysInfo.intParkFreeNums(intPaiOut) + 1
                        cmdTest.CommandText = "update ParkInfo set FreeParkNums =" & SysInfo.intParkFreeNums(intPaiOut) & " Where ParkNo=?"
                        cmdTest.Parameters.AddWithValue("@ParkNo", SysInfo.ParkID(intPaiOut))
                        cmdTest.ExecuteNonQuery()
                        cmdTest.Parameters.Clear()
                    End If

                Next
            End If
            If strCardType = SysInfo.strBD Then
                cmdTest.CommandText = "Update carinout set disdate='" & strKCISDate & "' where CarNo='" & strCarNo & "' and InTime='" & strIntime & "'"
                cmdTest.ExecuteNonQuery()
            End If
            ' Deleting before inserting keeps lastonecar at a single row, holding the latest exit.
            cmdTest.CommandText = "Delete From lastonecar"
            cmdTest.ExecuteNonQuery()
            cmdTest.CommandText = "Insert into lastonecar (CarNo,InTime,OutTime,CardType,CardNo,Parkno,HandNoOut,Pmoney,PMintues) values ('" & strCarNo & "','" & strIntime & "','" & strOuttime & "',?," & strCardNo & ",?,'" & strHandNo & "'," & dbPayMoney & ",'" & strParkTime & "')"
            cmdTest.Parameters.AddWithValue("@CardType", strCardType)
            cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)

            cmdTest.ExecuteNonQuery()
            cmdTest.Parameters.Clear()

        End If

        If intINOutType = 4 Then
            '如果收到空车位信息
            Dim intPaiChe As Integer

            ' The reported count is capped at the park's total capacity, and the capped value then
            ' replaces the free count both in memory and in ParkInfo.
            For intPaiChe = 1 To SysInfo.intParkNums
                If strParkNo = SysInfo.ParkName(intPaiChe) Then
                    If intDataNums >= SysInfo.intAllParkNums(intPaiChe) Then
                        intDataNums = SysInfo.intAllParkNums(intPaiChe)
                    End If
                End If
            Next
            '完成更新数据库操作
            ' ParkInfo rows are keyed by ParkID, so the row of the park whose name matched is updated.
            For intPaiChe = 1 To SysInfo.intParkNums
                If SysInfo.ParkName(intPaiChe) = strParkNo Then
                    SysInfo.intParkFreeNums(intPaiChe) = intDataNums
                    cmdTest.CommandText = "update ParkInfo set FreeParkNums=" & intDataNums & " Where ParkNo=?"
                    cmdTest.Parameters.AddWithValue("@ParkNo", SysInfo.ParkID(intPaiChe))
                    cmdTest.ExecuteNonQuery()
                    cmdTest.Parameters.Clear()
                End If

            Next

        End If
        If intINOutType = 20 Then
            '得到专递命令的处理
            cmdTest.CommandText = "select * from CarInOut where carno='" & strCarNo & "' Order by ID Desc"
            dr = cmdTest.ExecuteReader
            Dim strCarInT As String
            Dim strCarOutT As String
            strCarInT = ""
            strCarOutT = ""
            Do While dr.Read()
                ' An empty time is skipped. After the loop errors go to CloseAll again.
                On Error Resume Next
                strCarInT = dr("InTime")
                strCarOutT = dr("OutTime")
                Exit Do
            Loop
            dr.Close()
            On Error GoTo CloseAll
            ' isInCar is True when no row was found or its InTime read back empty. In that case
            ' the reply carries the current time and code 3.
            Dim isInCar As Boolean = IIf(strCarInT = "", True, False)
            Dim dtInPicker As New DateTimePicker
            If isInCar = True Then
                strCarInT = Now.ToString
            End If
            ' An OutTime of five characters or fewer, such as 'N/A', counts as absent, so the in
            ' time is sent with code 1. A real out time is sent with code 2.
            dtInPicker.Value = IIf(strCarOutT.Length <= 5, strCarInT, strCarOutT)
            Dim bsSendData(18) As Byte
            bsSendData(0) = 0
            bsSendData(1) = 0
            bsSendData(2) = 0
            bsSendData(3) = 0
            bsSendData(4) = 0
            bsSendData(5) = 0
            bsSendData(6) = 0
            bsSendData(7) = 0
            bsSendData(8) = &HAA
            bsSendData(9) = &H30
            ' Time fields use the same decimal-as-hex layout as the Case Else reply, and the
            ' checksum is computed the same way before the 18 bytes are written.
            bsSendData(10) = "&H" & dtInPicker.Value.Minute
            bsSendData(11) = "&H" & dtInPicker.Value.Hour
            bsSendData(12) = "&H" & dtInPicker.Value.Day
            bsSendData(13) = "&H" & dtInPicker.Value.Month
            bsSendData(14) = "&H" & (dtInPicker.Value.Year - 2000)
            If strCarOutT.Length > 5 Then
                bsSendData(15) = &H2
            Else
                bsSendData(15) = &H1
            End If
            If isInCar Then
                bsSendData(15) = &H3
            End If
            '对专递的信息处理进行完毕
            Dim intCheck As Integer
            Dim intI As Integer
            Dim strCheck As String
            '计算校验
            intCheck = 0

            For intI = 0 To 15
                intCheck = intCheck + bsSendData(intI)
            Next intI

            strCheck = Hex(intCheck)
            If strCheck.Length = 2 Then strCheck = "00" & strCheck
            If strCheck.Length = 3 Then strCheck = "0" & strCheck
            bsSendData(16) = "&H" + Mid$(strCheck, 1, 2)
            bsSendData(17) = "&H" + Mid$(strCheck, 3, 2)

            xStream(ConnID).Write(bsSendData, 0, 18)

            ' The text stored in DataType and QGetTime is chosen from the same code in byte 15: 1,
            ' 2 or 3.
            cmdTest.CommandText = "Insert into QueryCarTime (ParkNo,HandNo,QueryTime,CarNo,DataType,QGetTime) values (?,'" & strHandNo & "','" & Now.ToString & "','" & strCarNo & "','" & IIf(bsSendData(15) = 1, "进车", IIf(bsSendData(15) = 2, "出车", "无记录")) & "','" & IIf(bsSendData(15) = 3, "N/A", dtInPicker.Value.ToString) & "')"
            cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
            cmdTest.ExecuteNonQuery()
            cmdTest.Parameters.Clear()
        End If

        If intINOutType = 12 Or intINOutType = 13 Then
            '手动结账或者班结    感觉上班结 意义不大》13
            Dim strShoudongParkNo As String
            Dim strShoudongPS As String
            Dim intSFs As Integer
            Dim intSK As Integer

            strShoudongParkNo = Hex(str35Data(28)) & Hex(str35Data(29))

            If strShoudongParkNo.Length = 1 Then strShoudongParkNo = "00" & strShoudongParkNo
            If strShoudongParkNo.Length = 2 Then strShoudongParkNo = "0" & strShoudongParkNo

            strShoudongPS = Hex(str35Data(30))

            If strShoudongPS.Length = 1 Then strShoudongPS = "0" & strShoudongPS

            ' Each low byte is padded to two hex digits before the join.
            intSFs = Val("&H" & Hex(str35Data(3)) & Right("0" & Hex(str35Data(4)), 2))
            intSK = Val("&H" & Hex(str35Data(5)) & Right("0" & Hex(str35Data(6)), 2))
            '数据整理完成
            '重新的生成反馈的信息
            strBackInfo = "车场名称：" & strParkNo & vbNewLine & "手持机：" & strShoudongPS & vbNewLine & "首笔数据时间：" & strIntime & vbNewLine & "末笔数据时间：" & strOuttime & vbNewLine & "总收费笔数：" & intSFs & vbNewLine & "总刷卡次数：" & intSK & vbNewLine & "总收费金额：" & dbPayMoney & "元。"
            If intINOutType = 13 Then
                '数据库部分
                cmdTest.CommandText = "Insert Into ManCLs (ClsDateTime,AllMoney,SFNums,SKNums,StartTime,StopTime,ParkNo,HandNo) Values ('" & Now.ToString & "'," & dbPayMoney & "," & intSFs & "," & intSK & ",'" & strIntime & "','" & strOuttime & "',?,'" & strHandNo & "')"
                cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
                cmdTest.ExecuteNonQuery()
                cmdTest.Parameters.Clear()
                '生成返回的信息
                strBackInfo = strBackInfo & vbNewLine & vbNewLine & "信息已经清空。"
            End If


        End If

        If intINOutType = 19 Then
            '查询一段时间内出车的记录信息查询收费总额
            cmdTest.CommandText = "Select PMoney From CarInOut Where (OutTime >='" & strIntime & "' And OutTime <='" & strOuttime & "') And (ParkNo=?) And (HandNoOut ='" & strHandNo & "')"
            cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
            dr = cmdTest.ExecuteReader()

            Dim dbTotalMoney As Double
            Dim intNums As Integer

            dbTotalMoney = 0
            intNums = 0

            Do While dr.Read
                dbTotalMoney = dbTotalMoney + dr.Item(0)
                intNums = intNums + 1
            Loop
            dr.Close()
            cmdTest.Parameters.Clear()
            '完成总额的查询。

            cmdTest.CommandText = "Insert into QueryMoney (ParkNo,HandNo,QueryTime,PMoney,PNums,QTime1,QTime2) values (?,'" & strHandNo & "','" & Now.ToString & "'," & dbTotalMoney & "," & intNums & ",'" & strIntime & "','" & strOuttime & "')"
            cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
            cmdTest.ExecuteNonQuery()
            cmdTest.Parameters.Clear()

            Dim bsSendData(18) As Byte
            bsSendData(0) = 0
            bsSendData(1) = 0
            bsSendData(2) = 0
            bsSendData(3) = 0
            bsSendData(4) = 0
            bsSendData(5) = 0
            bsSendData(6) = 0
            bsSendData(7) = 0
            bsSendData(8) = &HAA
            bsSendData(9) = &H30
            Dim strTemp1 As String
            '专递回去的金额
            strTemp1 = Hex(Int(dbTotalMoney))
            If strTemp1.Length <= 2 Then
                bsSendData(10) = &H0
                bsSendData(11) = &H0
                bsSendData(12) = "&H" & strTemp1
            Else
                If strTemp1.Length = 3 Then
                    bsSendData(10) = &H0
                    bsSendData(11) = "&H" & Mid$(strTemp1, 1, 1)
                    bsSendData(12) = "&H" & Mid$(strTemp1, 2, 2)
                Else
                    If strTemp1.Length = 4 Then
                        bsSendData(10) = &H0
                        bsSendData(11) = "&H" & Mid$(strTemp1, 1, 2)
                        bsSendData(12) = "&H" & Mid$(strTemp1, 3, 2)
                    Else
                        If strTemp1.Length = 5 Then
                            bsSendData(10) = "&H" & Mid$(strTemp1, 1, 1)
                            bsSendData(11) = "&H" & Mid$(strTemp1, 2, 2)
                            bsSendData(12) = "&H" & Mid$(strTemp1, 4, 2)
                        Else
                            If strTemp1.Length = 6 Then
                                bsSendData(10) = "&H" & Mid$(strTemp1, 1, 2)
                                bsSendData(11) = "&H" & Mid$(strTemp1, 3, 2)
                                bsSendData(12) = "&H" & Mid$(strTemp1, 5, 2)
                            End If
                        End If
                    End If
                End If
            End If

            ' The fraction becomes cents: 0.5 gives 50, and "&H" plus Hex(50) converts back to
            ' byte 50. Bytes 14 and 15 then hold the row count in the same big-endian hex layout.
            dbTotalMoney = (dbTotalMoney - Int(dbTotalMoney)) * 100
            bsSendData(13) = "&H" & Hex(dbTotalMoney)
            strTemp1 = Hex(intNums)
            '专递的记录数
            If strTemp1.Length <= 2 Then
                bsSendData(14) = &H0
                bsSendData(15) = "&H" & strTemp1
            Else
                If strTemp1.Length = 3 Then
                    bsSendData(14) = "&H" & Mid$(strTemp1, 1, 1)
                    bsSendData(15) = "&H" & Mid$(strTemp1, 2, 2)
                Else
                    If strTemp1.Length = 4 Then
                        bsSendData(14) = "&H" & Mid$(strTemp1, 1, 2)
                        bsSendData(15) = "&H" & Mid$(strTemp1, 3, 2)
                    End If
                End If
            End If

            Dim intCheck As Integer
            Dim intI As Integer
            Dim strCheck As String
            '计算校验
            intCheck = 0

            For intI = 0 To 15
                intCheck = intCheck + bsSendData(intI)
            Next intI

            strCheck = Hex(intCheck)
            If strCheck.Length = 2 Then strCheck = "00" & strCheck
            If strCheck.Length = 3 Then strCheck = "0" & strCheck
            bsSendData(16) = "&H" + Mid$(strCheck, 1, 2)
            bsSendData(17) = "&H" + Mid$(strCheck, 3, 2)

            xStream(ConnID).Write(bsSendData, 0, 18)

        End If

        ' This rebuilds the raw hex park ID, not the mapped name, so that together with the hand
        ' number it forms the same 5-character key DoWithDataRcv read from the greeting. Bytes 1,
        ' 5 and 3 give "10503".
        strParkNo = Hex(str35Data(28)) & Right("0" & Hex(str35Data(29)), 2)
        If strParkNo.Length = 1 Then strParkNo = "00" & strParkNo
        If strParkNo.Length = 2 Then strParkNo = "0" & strParkNo

        strHandNo = Hex(str35Data(30))
        If strHandNo.Length = 1 Then strHandNo = "0" & strHandNo

        cmdTest.CommandText = "Update handstatus set Status=True,UpdateTime='" & Now.ToString & "' where handno='" & strParkNo & strHandNo & "'"
        cmdTest.ExecuteNonQuery()
        ' The connection is closed before the log step, because SaveDataInfo opens its own.
        MsConn.Close()

        If SysInfo.IsShowInfo = True Then
            strParkNo = Hex(str35Data(28)) & Right("0" & Hex(str35Data(29)), 2)
            If strParkNo.Length = 1 Then strParkNo = "00" & strParkNo
            If strParkNo.Length = 2 Then strParkNo = "0" & strParkNo
            ' In and out records log as message type 2 with their fee, and every other type logs
            ' as type 3 without one. Each is gated by its own display flag.
            If intINOutType = 0 Or intINOutType = 1 Then
                If intINOutType = 1 And strCardType = SysInfo.strBD Then
                    dbPayMoney = 0.01
                End If
                If SysInfo.Show_InOut = True Then
                    SaveDataInfo(Now.ToString, 2, strParkNo, strHandNo, dbPayMoney)
                End If
            Else
                If SysInfo.Show_Others = True Then
                    SaveDataInfo(Now.ToString, 3, strParkNo, strHandNo, 0)
                End If

            End If
        End If
        Exit Function
' The reader is closed first, because Jet will not close a connection cleanly while a reader is
' still open on it. Rethrowing sends the error on to DoWithDataRcv.
CloseAll:
        If dr IsNot Nothing Then dr.Close()
        MsConn.Close()
        Throw Err.GetException()
    End Function

    ''' <summary>
    ''' 此函数用来处理停车时间的计算
    ''' </summary>
    ''' <param name="StrIn1">入场时间</param>
    ''' <param name="strIn2">出场时间</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetParkTime(ByVal StrIn1 As String, ByVal strIn2 As String) As String
        ' The DateTimePicker is used only to turn the two strings into dates through its Value
        ' property.
        Dim dateOne As New DateTimePicker
        dateOne.Value = StrIn1
        Dim dateCur As New DateTimePicker
        dateCur.Value = strIn2
        '初始化两个时间
        Dim timespan1 As TimeSpan
        timespan1 = New TimeSpan()

        timespan1 = (dateCur.Value - dateOne.Value)

        Dim intDay, intHour, intMinu As Integer

        intDay = 0
        intHour = 0
        intMinu = 0

        ' Hours and minutes are remainders of the whole-unit totals. 125 minutes gives 2 hours,
        ' then 125 − 2 × 60 = 5 minutes, so "02时05分". A span of 1 day, 2 hours and 5 minutes gives
        ' "1天02时05分".
        intDay = Int(timespan1.TotalDays)
        intHour = Int(timespan1.TotalHours) - intDay * 24

        intMinu = Int(timespan1.TotalMinutes) - Int(timespan1.TotalHours) * 60

        If timespan1.TotalDays >= 1 Then
            GetParkTime = intDay & "天" & Format(intHour, "00") & "时" & Format(intMinu, "00") & "分"
        Else
            If timespan1.TotalHours >= 1 Then
                GetParkTime = Format(intHour, "00") & "时" & Format(intMinu, "00") & "分"
            Else
                GetParkTime = Format(intMinu, "00") & "分"
            End If
        End If

    End Function
    ''' <summary>
    ''' 处理车牌号
    ''' </summary>
    ''' <param name="DataIn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCarBand(ByVal DataIn() As Byte) As String
        '首先处理车辆省份
        GetCarBand = GetCarZW(DataIn(1))

        ' Byte 1 selects the region prefix, and bytes 2 to 8 each add one character. Codes that
        ' NumToChr maps to an empty string drop out, so the plate can be shorter than eight
        ' characters.
        For index As Integer = 2 To 8
            GetCarBand = GetCarBand & NumToChr(DataIn(index))

        Next
    End Function

    Public Function GetCarZW(ByVal strIn As String) As String
        GetCarZW = ""
        ' The Byte argument arrives as its decimal text, and Val turns it back into that number.
        ' Codes with no entry return an empty string.
        Select Case Val(strIn)
            Case 11
                GetCarZW = "京"
            Case 12
                GetCarZW = "津"
            Case 13
                GetCarZW = "冀"
            Case 14
                GetCarZW = "晋"
            Case 15
                GetCarZW = "蒙"
            Case 16
                GetCarZW = "辽"
            Case 17
                GetCarZW = "吉"
            Case 21
                GetCarZW = "黑"
            Case 22
                GetCarZW = "沪"
            Case 23
                GetCarZW = "苏"
            Case 24
                GetCarZW = "浙"
            Case 25
                GetCarZW = "皖"
            Case 26
                GetCarZW = "闽"
            Case 27
                GetCarZW = "赣"
            Case 31
                GetCarZW = "鲁"
            Case 32
                GetCarZW = "豫"
            Case 33
                GetCarZW = "鄂"
            Case 34
                GetCarZW = "湘"
            Case 35
                GetCarZW = "粤"
            Case 36
                GetCarZW = "桂"
            Case 37
                GetCarZW = "琼"
            Case 41
                GetCarZW = "蜀"
            Case 42
                GetCarZW = "渝"
            Case 43
                GetCarZW = "黔"
            Case 44
                GetCarZW = "滇"
            Case 45
                GetCarZW = "藏"
            Case 46
                GetCarZW = "陕"
            Case 47
                GetCarZW = "甘"
            Case 51
                GetCarZW = "青"
            Case 52
                GetCarZW = "宁"
            Case 53
                GetCarZW = "新"
            Case 54
                GetCarZW = "台"
            Case 55
                GetCarZW = "港"
            Case 56
                GetCarZW = "澳"
            Case 57
                GetCarZW = "甲"
            Case 61
                GetCarZW = "乙"
            Case 62
                GetCarZW = "丙"
            Case 63
                GetCarZW = "丁"
            Case 64
                GetCarZW = "戊"
            Case 65
                GetCarZW = "使"
            Case 66
                GetCarZW = "消"
            Case 67
                GetCarZW = "林"
            Case 71
                GetCarZW = "金"
            Case 72
                GetCarZW = "陆"
            Case 73
                GetCarZW = "军"
            Case 74
                GetCarZW = "海"
            Case 75
                GetCarZW = "空"
            Case 76
                GetCarZW = "云"
            Case 77
                GetCarZW = "贵"
            Case 81
                GetCarZW = "川"
            Case 82
                GetCarZW = "午"
            Case 83
                GetCarZW = "未"
            Case 84
                GetCarZW = "申"
            Case Else
                GetCarZW = ""

        End Select

    End Function
    ''' <summary>
    ''' Values 0 to 9 return the digit itself. 11 to 38 skip the multiples of ten and return letters
    ''' in order, 39 returns "-", and anything else returns an empty string.
    ''' </summary>
    Public Function NumToChr(ByVal intNum As Integer) As String
        Select Case intNum
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9
                Return intNum
            Case 11
                Return "A"
            Case 12
                Return "B"
            Case 13
                Return "C"
            Case 14
                Return "D"
            Case 15
                Return "E"
            Case 16
                Return "F"
            Case 17
                Return "G"
            Case 18
                Return "H"
            Case 19
                Return "I"
            Case 21
                Return "J"
            Case 22
                Return "K"
            Case 23
                Return "L"
            Case 24
                Return "M"
            Case 25
                Return "N"
            Case 26
                Return "O"
            Case 27
                Return "P"
            Case 28
                Return "Q"
            Case 29
                Return "R"
            Case 31
                Return "S"
            Case 32
                Return "T"
            Case 33
                Return "U"
            Case 34
                Return "V"
            Case 35
                Return "W"
            Case 36
                Return "X"
            Case 37
                Return "Y"
            Case 38
                Return "Z"
            Case 39
                Return "-"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The input is Hex text without padding. Only the thirteen exact two-character codes map to a
    ''' configured name, and all others return an empty string.
    ''' </summary>
    Public Function ChangeCardType(ByVal strIn As String) As String
        ChangeCardType = ""
        If strIn = "AA" Then ChangeCardType = SysInfo.strAA
        If strIn = "AC" Then ChangeCardType = SysInfo.strAC
        If strIn = "BD" Then ChangeCardType = SysInfo.strBD
        If strIn = "E0" Then ChangeCardType = SysInfo.E(0)
        If strIn = "E1" Then ChangeCardType = SysInfo.E(1)
        If strIn = "E2" Then ChangeCardType = SysInfo.E(2)
        If strIn = "E3" Then ChangeCardType = SysInfo.E(3)
        If strIn = "E4" Then ChangeCardType = SysInfo.E(4)
        If strIn = "E5" Then ChangeCardType = SysInfo.E(5)
        If strIn = "E6" Then ChangeCardType = SysInfo.E(6)
        If strIn = "E7" Then ChangeCardType = SysInfo.E(7)
        If strIn = "E8" Then ChangeCardType = SysInfo.E(8)
        If strIn = "E9" Then ChangeCardType = SysInfo.E(9)

    End Function

    ''' <summary>
    ''' The lookup runs over park IDs 1 to intParkNums and returns the name of the last match, or
    ''' "N/A" when there is none.
    ''' </summary>
    Public Function ChangeParkName(ByVal strIn As String) As String
        ChangeParkName = "N/A"
        Dim intI As Integer
        For intI = 1 To SysInfo.intParkNums
            If SysInfo.ParkID(intI) = strIn Then
                ChangeParkName = SysInfo.ParkName(intI)
            End If

        Next

    End Function
    ''' <summary>
    ''' 保存新增的数据到系统的数据库中
    ''' </summary>
    ''' <param name="strTime">数据发生的时间</param>
    ''' <param name="intType">数据发生的描述信息号码，是在SysInfo中定义</param>
    ''' <param name="strParkNo"></param>
    ''' <param name="dbMoney"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveDataInfo(ByVal strTime As String, ByVal intType As Integer, ByVal strParkNo As String, ByVal strHandNo As String, ByVal dbMoney As Double) As Boolean
        ' The result is always True. With IsShowInfo off, nothing is written. Any database error
        ' is swallowed after the connection is closed, so a failed log entry never reaches the
        ' caller.
        SaveDataInfo = True
        If SysInfo.IsShowInfo = True Then

            On Error GoTo GOOUT
            Dim MsConn As New OleDbConnection()
            Dim cmdTest As New OleDbCommand

            Dim StrAppPath As String = Application.StartupPath
            MsConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & StrAppPath & "\\asdpark.mdb"
            MsConn.Open()

            cmdTest.Connection = MsConn
            cmdTest.CommandText = "Insert into SysMsg (Msgtime,MsgType,ParkNo,HandNo,PMoney) values ('" & strTime & "'," & intType & ",?,?," & dbMoney & ")"
            cmdTest.Parameters.AddWithValue("@ParkNo", strParkNo)
            ' The hand number is stored with one space appended.
            cmdTest.Parameters.AddWithValue("@HandNo", strHandNo & " ")
            cmdTest.ExecuteNonQuery()
            MsConn.Close()

            Exit Function
GOOUT:
            MsConn.Close()
            Err.Clear()
        End If
    End Function
End Module
