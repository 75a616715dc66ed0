' Runs a serial receive loop on the COM port named by SysInfo at 115200 baud, 8N1, until isComOver
' is set or SysInfo.isUseCom is cleared. It looks for a 0A 0A or 0A 00 0A header and reads a
' 37-byte frame. It checks the frame with GetJYH and answers with an 18-byte reply whose content
' depends on the frame's first byte. Frames that pass the check go to DoWith35Data, and every
' accepted header also sets the sound and status fields. After the port opens, any runtime error
' closes it and restarts from Start.
Imports System.IO.Ports

Module modComUp
    Public t_0 As TimeSpan
    Public xCom As SerialPort
    Public isUp As Boolean = False
    Public isGetNums As Boolean = False
    Public t_1 As New DateTimePicker
    Public t_2 As New DateTimePicker
    Public isComOver As Boolean = False
    Public lastComNum As Int32 = 0
    Public lastComConn As Boolean = False

    Public Sub DoWithComInput()
        Dim i As Int32
        Dim b As Boolean
        Dim mBuf() As Byte
        Dim mnBuf(18) As Byte
        Dim nParkNums As Int32
        Dim sParkNums As String
        Dim nSum As Int32
        Dim s As String
        Dim m_READ_P(2) As Byte
Start:
        Err.Clear()
        On Error Resume Next
        xCom = New SerialPort("COM" & SysInfo.ComID, 115200, Parity.None, 8, StopBits.One)
        xCom.WriteTimeout = 2000
        ' The stop flags are checked before Open, so a stop request ends the routine without
        ' opening the port.
        If isComOver = True Or SysInfo.isUseCom = False Then xCom.Close() : Exit Sub
        xCom.Open()
        ' Because of Resume Next, an Open failure is seen only here, and the routine gives up with
        ' a message instead of retrying.
        If Err.Number <> 0 Then
            MsgBox("串口" & SysInfo.ComID & "打开错误，请重新设置端口配置。")
            xCom.Close()
            Err.Clear()
            Exit Sub
        End If
        ' From here on, errors go to ErrEnd, which reopens the port with no retry limit.
        On Error GoTo ErrEnd


        While 1
            If isComOver = True Or SysInfo.isUseCom = False Then xCom.Close() : Exit Sub
            xCom.Read(m_READ_P, 0, 1)
            xCom.Read(m_READ_P, 1, 1)
            If m_READ_P(0) = &HA And (m_READ_P(1) = &HA Or m_READ_P(1) = &H0) Then

                If m_READ_P(1) = &H0 Then
                    xCom.Read(m_READ_P, 1, 1)
                    ' After 0A 00, a third byte other than 0A drops the header and scanning
                    ' resumes.
                    If m_READ_P(1) <> &HA Then GoTo SkipRead
                End If


                ReDim mBuf(36)
                ' A read returns what has arrived so far, so it is repeated until all 37 bytes are in.
                i = 0
                Do While i < 37
                    i = i + xCom.Read(mBuf, i, 37 - i)
                Loop


                s = BitConverter.ToString(mBuf)
                b = False
                b = GetJYH(mBuf)

                mnBuf(0) = 0
                mnBuf(1) = 0
                mnBuf(2) = 0
                mnBuf(3) = 0
                mnBuf(4) = 0
                mnBuf(5) = 0
                mnBuf(6) = 0
                mnBuf(7) = 0

                Select Case mBuf(0)
                    Case 0, 1
                        ' Type 1 passes True and type 0 passes False.
                        nParkNums = GetNowParkNums(mBuf, mBuf(0) <> 0)
                        sParkNums = nParkNums.ToString
                        ' The count becomes four digits: 123 gives "0123" and 12345 gives "1234".
                        If sParkNums.Length >= 4 Then sParkNums = Mid(sParkNums, 1, 4)
                        If sParkNums.Length = 3 Then sParkNums = "0" & sParkNums
                        If sParkNums.Length = 2 Then sParkNums = "00" & sParkNums
                        If sParkNums.Length = 1 Then sParkNums = "000" & sParkNums

                        mnBuf(8) = &HAA
                        mnBuf(9) = IIf(b, &H30, &H31)
                        ' Each one-character digit string is converted to its numeric value, so
                        ' "0123" fills bytes 10 to 13 with 0, 1, 2 and 3, not ASCII codes.
                        mnBuf(10) = Mid(sParkNums, 1, 1)
                        mnBuf(11) = Mid(sParkNums, 2, 1)
                        mnBuf(12) = Mid(sParkNums, 3, 1)
                        mnBuf(13) = Mid(sParkNums, 4, 1)
                        mnBuf(14) = 0
                        mnBuf(15) = 0
                    Case &H10
                        MyCmdGetBack = True
                        GoTo SkipRead
                    Case &H11
                        MyCmdGetBack = False
                        GoTo SkipRead
                    Case Else
                        mnBuf(8) = &HAA
                        mnBuf(9) = &H30
                        ' The decimal digits are read as hex, so minute 45 becomes &H45 (69) and
                        ' year 2024 becomes &H24.
                        mnBuf(10) = "&H" & Now.Minute
                        mnBuf(11) = "&H" & Now.Hour
                        mnBuf(12) = "&H" & Now.Day
                        mnBuf(13) = "&H" & Now.Month
                        mnBuf(14) = "&H" & Now.Year - 2000
                        mnBuf(15) = 0
                End Select

                ' The checksum is the sum of bytes 0 to 15, with byte 8 always AA. It is stored
                ' big-endian as four hex digits, so a sum of 1A3 gives bytes 01 and A3.
                nSum = 0
                For i = 0 To 15
                    nSum = nSum + mnBuf(i)
                Next
                s = Hex(nSum)
                If s.Length = 2 Then s = "00" & s
                If s.Length = 3 Then s = "0" & s

                mnBuf(16) = CLng("&H" & Mid(s, 1, 2))
                mnBuf(17) = CLng("&H" & Mid(s, 3, 2))

                ' Types 13 and 14 get a reply built by Case Else, but it is never sent.
                If mBuf(0) <> &H14 And mBuf(0) <> &H13 Then
                    xCom.Write(mnBuf, 0, 18)
                End If

                If b = True Then
                    DoWith35Data(mBuf, 0)
                End If
                ' These are set for every accepted header, even when the check failed.
                IsNeedSound = True
                IntSoundType = 2
                strDataInfo = Now.Date & " " & Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & " - 接收到串口数据。"
            End If                  'mb[0]=0x0a
SkipRead:
        End While

        Exit Sub
ErrEnd:
        xCom.Close()
        Err.Clear()
        GoTo Start
    End Sub
End Module
