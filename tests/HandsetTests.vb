Imports VellaRel

''' <summary>The handset server: each packet type stored in asdpark.mdb and answered on the wire.</summary>
Public Class HandsetTests
    ''' <summary>
    ''' The fourth value is the free-space count the exit and count tests watch: 50 at the start, 49
    ''' once a car has entered, 50 again after it leaves.
    ''' </summary>
    Const Park105 As String = "Insert Into ParkInfo Values ('105','东区',100,50)"

    ''' <summary>
    ''' The server writes from its receiving thread, so Row waits through Pump until the query
    ''' returns a row, then runs it again and returns that first row's columns.
    ''' </summary>
    Private Shared Function Row(ByVal sql As String) As Object()
        Pump(Function() Support.Sql(sql).Count > 0)
        Return Support.Sql(sql)(0)
    End Function

    <Fact>
    Public Sub GreetingHeartbeatAndDisconnectSetTheHandsetsState()
        NewDatabase(Park105)
        ' Slot 3 is what the server records as this handset's connection number, which the next
        ' assertion reads back from handstatus.ConnNo.
        Using h As New Handset("00701", 3)
            Assert.Equal(3L, Scalar("Select ConnNo From handstatus Where HandNo='00701'"))
            ' Backdating UpdateTime lets the wait below see the heartbeat's refresh as a change in
            ' the column.
            Sql("Update handstatus Set UpdateTime='2000-01-01 00:00:00'")
            h.Heartbeat()
            Assert.Equal(New Byte() {66}, h.Reply(1))
            Pump(Function() CStr(Scalar("Select UpdateTime From handstatus")) <> "2000-01-01 00:00:00")
        End Using
        ' Closing the client at the end of Using lets the server's thread mark the handset's
        ' Status false before it ends.
        Pump(Function() Not CBool(Scalar("Select Status From handstatus Where HandNo='00701'")))
    End Sub

    <Fact>
    Public Sub EntryThenExitStoreTheStayAndMoveTheFreeSpaces()
        NewDatabase(Park105)
        Using h As New Handset("10501")
            ' Type 0 is an entry, and card number &H10A is sent low byte first as 0A 01, which is
            ' stored as CardNo 266.
            h.Send(Handset.Body(0, cardNo:=&H10A))
            Dim reply() As Byte = h.Reply(18)
            Assert.Equal(New Byte() {0, 0, 0, 0, 0, 0, 0, 0, &HAA, &H30, 0, 0, 4, 9, 0, 0}, reply.Take(16).ToArray())
            ' The reply's checksum is the plain sum of its first 16 bytes, high byte then low
            ' byte. Send's sum starts at 20, which covers the two 0x0A header bytes.
            Assert.Equal(reply.Take(16).Sum(Function(b) CInt(b)), reply(16) * 256 + reply(17))
            Dim entry() As Object = Row("Select CarNo,InTime,OutTime,CardType,CardNo,ParkNo,HandNoIn From CarInOut")
            ' HandNoIn "01" comes from the last two digits of greeting "10501". ParkNo holds the
            ' name 东区 looked up from ParkInfo, and the default card-type byte &HE2 is stored as
            ' 小客车.
            Assert.Equal(New Object() {"粤B123456", "2026-12-01 08:30", "N/A", "小客车", 266L, "东区", "01"}, entry)
            Pump(Function() CLng(Scalar("Select FreeParkNums From ParkInfo")) = 49)
            ' A resent entry stores no second row and takes no second space.
            h.Send(Handset.Body(0, cardNo:=&H10A))
            ' The heartbeat answered after the resend is a barrier: one receiver thread handles
            ' the connection in order, so the duplicate has been fully processed before counting.
            h.Reply(18)
            h.Heartbeat()
            h.Reply(1)
            Assert.Equal(New Object() {1L, 49L}, Sql("Select Count(*),(Select FreeParkNums From ParkInfo) From CarInOut")(0))

            ' A data packet from park 105 refreshes its handset's row.
            Sql("Update handstatus Set UpdateTime='2000-01-01 00:00:00'")
            ' Entry 08:30 and the default exit 10:45 give a stay of 2 h 15 min, stored below as
            ' "02时15分". The exit updates the one existing CarInOut row rather than adding one.
            h.Send(Handset.Body(1, fee:=266, cardNo:=&H10A))
            Assert.Equal(New Byte() {&HAA, &H30, 0, 0, 5, 0}, h.Reply(18).Skip(8).Take(6).ToArray())
            Row("Select * From lastonecar Where PMoney=266 And CardNo=266")
            Assert.Equal(New Object() {"2026-12-01 10:45", 266.0, "02时15分", "01", 1L},
                         Sql("Select OutTime,PMoney,PMintues,HandNoOut,(Select Count(*) From CarInOut) From CarInOut")(0))
            Pump(Function() CLng(Scalar("Select FreeParkNums From ParkInfo")) = 50)
            Pump(Function() CStr(Scalar("Select UpdateTime From handstatus")) <> "2000-01-01 00:00:00")
            ' The notice keeps the park code "105" and a handset number with a trailing space,
            ' unlike the park name used in CarInOut.
            Assert.Equal(New Object() {"105", "01 "}, Row("Select ParkNo,HandNo From SysMsg Where MsgType=2 And PMoney=266"))

            ' A body whose checksum does not match is answered 0x31 and not stored.
            h.Send(Handset.Body(0, inTime:="2026-12-02 09:00"), goodSum:=False)
            Assert.Equal(&H31, h.Reply(18)(9))
            h.Heartbeat()
            h.Reply(1)
            Assert.Equal(1L, Scalar("Select Count(*) From CarInOut"))
        End Using
    End Sub

    <Fact>
    Public Sub CountsCardsAndSettlementsAreStored()
        NewDatabase(Park105)
        Using h As New Handset("10501")
            ' A count of 10 (byte 0x0A) neither drops the handset nor stores a wrong number.
            h.Send(Handset.Body(3, b31:=0, b32:=10))
            Assert.Equal(&H30, h.Reply(18)(9))
            Assert.Equal(New Object() {"东区", "01", 10L}, Row("Select ParkNo,HandNo,Nums From NoCheck"))

            h.Send(Handset.Body(4, b31:=0, b32:=30))
            h.Reply(18)
            Pump(Function() CLng(Scalar("Select FreeParkNums From ParkInfo")) = 30)
            ' The in-memory free count must follow the database value set by a type 4 packet.
            Assert.Equal(30, SysInfo.intParkFreeNums(1))

            Dim duty() As Byte = Handset.Body(6, cardType:=&HAC, cardNo:=9)
            ' Bytes 3-5 hold the money: (1*256 + 10) whole plus 50 hundredths gives DutyInMoney
            ' 266.5. The open shift has DutyOutTime 'N/A'.
            duty(3) = 1 : duty(4) = &HA : duty(5) = 50
            h.Send(duty)
            h.Reply(18)
            Row("Select * From DutyInOut Where DutyInMoney=266.5 And DutyOutTime='N/A' And ParkNo='东区'")
            duty = Handset.Body(7, cardType:=&HAC, cardNo:=9)
            ' Here (1*256 + 5) + 0 hundredths = 261, and the shift is closed at the body's exit
            ' time 10:45.
            duty(3) = 1 : duty(4) = 5 : duty(5) = 0
            h.Send(duty)
            h.Reply(18)
            Row("Select * From DutyInOut Where DutyOutTime='2026-12-01 10:45' And DutyOutMoney=261")

            ' For a type 8 top-up, fee goes to OutMoney, balance to AllMoney, and the body's entry
            ' time is stored as OutTime.
            h.Send(Handset.Body(8, fee:=100.5, balance:=300, cardNo:=4))
            h.Reply(18)
            Assert.Equal(New Object() {4L, "2026-12-01 08:30", 100.5, 300.0}, Row("Select CWCardNo,OutTime,OutMoney,AllMoney From CaiWuGetMoney"))
            h.Send(Handset.Body(9, fee:=300, balance:=0, cardNo:=4))
            h.Reply(18)
            Assert.Equal(New Object() {4L, 300.0, 0.0}, Row("Select CWCardNo,OutMoney,NowMoney From CaiWuEmptyMoney"))

            Dim settle() As Byte = Handset.Body(13, fee:=512.25)
            ' Bytes 3-4 give SFNums 1*256 + 5 = 261, and bytes 5-6 give SKNums 9. The body's two
            ' times become StartTime and StopTime.
            settle(3) = 1 : settle(4) = 5 : settle(5) = 0 : settle(6) = 9
            h.Send(settle)
            h.Reply(18)
            Assert.Equal(New Object() {512.25, 261L, 9L, "2026-12-01 08:30", "2026-12-01 10:45"}, Row("Select AllMoney,SFNums,SKNums,StartTime,StopTime From ManCls"))
            Assert.Contains("总收费笔数：261", strBackInfo)
            Assert.EndsWith("信息已经清空。", strBackInfo)
            Using f As New frmHandStatus
                ' GetMoreInfo reads the summary text the server left in strBackInfo, and the form
                ' shows the amount as "512.25元。".
                f.GetMoreInfo(strBackInfo)
                Assert.Equal("512.25元。", f.tsMoney.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub QueriesAreAnsweredAndLogged()
        ' Only the first two rows have left through handset 01, so a query of that day totals
        ' 300.5 + 5 = 305.5 over 2 cars.
        NewDatabase(Park105,
                    "Insert Into CarInOut (CarNo,InTime,OutTime,PMoney,ParkNo,HandNoOut) Values ('粤B123456','2026-12-01 08:30','2026-12-01 10:45',300.5,'东区','01')",
                    "Insert Into CarInOut (CarNo,InTime,OutTime,PMoney,ParkNo,HandNoOut) Values ('粤B123000','2026-12-01 09:00','2026-12-01 11:00',5,'东区','01')",
                    "Insert Into CarInOut (CarNo,InTime,OutTime,PMoney,ParkNo,HandNoOut) Values ('粤B123459','2026-12-01 09:10','N/A',0,'东区','')")
        Using h As New Handset("10501")
            h.Send(Handset.Body(&H13, inTime:="2026-12-01 00:00", outTime:="2026-12-01 23:59"))
            Dim reply() As Byte = h.Reply(18)
            ' Bytes 10-12 are the sum: 0x01*256 + 0x31 = 305 whole and 50 hundredths. Bytes 13-14
            ' are the count 0x0002 = 2.
            Assert.Equal(New Byte() {&HAA, &H30, 0, 1, &H31, 50, 0, 2}, reply.Skip(8).Take(8).ToArray())
            Assert.Equal(New Object() {"东区", "01", 305.5, 2L}, Row("Select ParkNo,HandNo,PMoney,PNums From QueryMoney"))

            ' Byte 15 of the answer: 2 already out (with the exit time), 1 still inside, 3 no record.
            Dim cases()() As Object = {New Object() {6, &H45, &H10, 1, &H12, &H26, 2, "出车"}, New Object() {9, &H10, 9, 1, &H12, &H26, 1, "进车"}, New Object() {8, -1, -1, -1, -1, -1, 3, "无记录"}}
            For Each e As Object() In cases
                Dim query() As Byte = Handset.Body(&H14)
                query(8) = CByte(e(0))
                h.Send(query)
                reply = h.Reply(18)
                If CInt(e(1)) >= 0 Then Assert.Equal(New Byte() {CByte(e(1)), CByte(e(2)), CByte(e(3)), CByte(e(4)), CByte(e(5))}, reply.Skip(10).Take(5).ToArray())
                Assert.Equal(CByte(e(6)), reply(15))
                Row("Select * From QueryCarTime Where DataType='" & CStr(e(7)) & "'")
            Next

            ' Types 16 and 17 get no answer: the next byte is the heartbeat's.
            h.Send(Handset.Body(16))
            h.Heartbeat()
            Assert.Equal(New Byte() {66}, h.Reply(1))
            ' The heartbeat's reply shows type 16 was handled, so the flag can be read. Type 17
            ' then clears it.
            Assert.True(MyCmdGetBack)
            h.Send(Handset.Body(17))
            h.Heartbeat()
            Assert.Equal(New Byte() {66}, h.Reply(1))
            Assert.False(MyCmdGetBack)
        End Using
    End Sub

    <Fact>
    Public Sub NoticesAreStoredAndShownOldestFirst()
        NewDatabase(Park105)
        Using h As New Handset("10501")
            ' An exit packet produces the type 2 notice that the popup later shows.
            h.Send(Handset.Body(1, fee:=5))
            h.Reply(18)
            Row("Select * From SysMsg Where MsgType=2")
        End Using
        ' The lowest ID and the row count are taken before the popup opens, so its deletion can be
        ' checked by ID afterwards.
        Dim oldest As Long = CLng(Scalar("Select Min(ID) From SysMsg"))
        Dim count As Long = CLng(Scalar("Select Count(*) From SysMsg"))
        Using pop As New SysDataInfo.frmDataInfo
            pop.Show()
            ' Only the first 10 characters of MsgTime, the date, are compared with the label.
            Assert.StartsWith(CStr(Scalar("Select MsgTime From SysMsg Where ID=" & oldest + 1)).Substring(0, 10), pop.lblTime.Text)
            Assert.EndsWith("（东区)", pop.lblTime.Text)
            Assert.Equal("设备：10501 - 发送联网信息。", pop.lblMore.Text)
        End Using
        Assert.Equal(count - 1, CLng(Scalar("Select Count(*) From SysMsg")))
        Assert.Equal(0L, Scalar("Select Count(*) From SysMsg Where ID=" & oldest))

        ' A row with empty columns is shown and deleted too, and does not hold back the rest.
        Sql("Delete From SysMsg")
        ' This row sets only MsgTime and MsgType, so the device part of the text comes out empty.
        Sql("Insert Into SysMsg (MsgTime,MsgType) Values ('2026-12-01 08:00:00',0)")
        Using pop As New SysDataInfo.frmDataInfo
            pop.Show()
            Assert.Equal("设备：- 发送联网信息。", pop.lblMore.Text)
        End Using
        Assert.Equal(0L, Scalar("Select Count(*) From SysMsg"))

        ' The message window lists the newest messages of the count chosen.
        For i As Integer = 1 To 60
            ' MsgInfo numbers the rows 1 to 60 in insertion order. With 50 shown newest first, the
            ' list runs from "60" down to "11".
            Sql("Insert Into SysMsg (MsgTime,MsgType,MsgInfo) Values ('2026-12-01 08:00:00',2,'" & i & "')")
        Next
        Using f As New frmMsg
            f.Show()
            Pump(Function() f.lvMsg.Items.Count = 50)
            Assert.Equal({"60", "11"}, {f.lvMsg.Items(0).SubItems(3).Text, f.lvMsg.Items(49).SubItems(3).Text})
        End Using
    End Sub

    <Fact>
    Public Sub StatusTimerSetsASilentHandsetOffline()
        ' 00702 was last updated 300 seconds ago and 10503 just now. Only the stale one is set
        ' offline, leaving a type 0 notice with park "007" and handset "02 ".
        NewDatabase(Park105,
                    "Insert Into handstatus (HandNo,Status,ConnNo,UpdateTime) Values ('00702',1,3,'" & Now.AddSeconds(-300).ToString & "')",
                    "Insert Into handstatus (HandNo,Status,ConnNo,UpdateTime) Values ('10503',1,4,'" & Now.ToString & "')")
        RunMainUntilClosed()
        Assert.False(CBool(Scalar("Select Status From handstatus Where HandNo='00702'")))
        Assert.True(CBool(Scalar("Select Status From handstatus Where HandNo='10503'")))
        Assert.Equal(New Object() {0L, "007", "02 "}, Row("Select MsgType,ParkNo,HandNo From SysMsg"))
    End Sub
End Class
