Imports VellaRel

''' <summary>The record forms, driven through their own controls over rows put in asdpark.mdb.</summary>
Public Class RecordTests
    ''' <summary>
    ''' ParkInfo maps park codes to names: 007 to 北区 and 105 to 东区. The forms show the name and
    ''' handset lists derive from the code.
    ''' </summary>
    Const Parks As String = "Insert Into ParkInfo Values ('007','北区',100,40),('105','东区',50,5)"
    ''' <summary>
    ''' The three cars cover an exit in November, a car still inside (OutTime 'N/A' with a balance),
    ''' and a paid December exit of 266 on a 小客车 card.
    ''' </summary>
    Const Cars As String = "Insert Into CarInOut (CarNo,InTime,OutTime,PMintues,CardType,CardNo,PMoney,ParkNo,HandNoIn,HandNoOut,LeftMoney,DisDate) Values " &
        "('京A000002','2026-11-01 09:00','2026-11-01 12:00','03时00分','会员卡',8,0,'北区','01','01',Null,'2027-1-1')," &
        "('京A000001','2026-12-02 09:00','N/A',Null,'充值卡',7,0,'东区','03',Null,50.5,Null)," &
        "('粤B123456','2026-12-01 08:30','2026-12-01 10:45','02时15分','小客车',266,266,'东区','01','02',Null,Null)"

    ''' <summary>
    ''' Each call opens a new frmCarInOut so that filters set by one case do not carry into the
    ''' next. It applies the filter, clicks Query and returns the grid's plate column.
    ''' </summary>
    Private Shared Function Query(ByVal filter As Action(Of frmCarInOut)) As String()
        Using f As New frmCarInOut
            f.Show()
            filter(f)
            f.cmdQuery.PerformClick()
            Return Column(f.dgvDuty, 0)
        End Using
    End Function

    <Fact>
    Public Sub CarInOutFiltersShowsDetailsAndDeletes()
        NewDatabase(Parks, Cars)
        ' With no filter, all rows are listed in reverse order of insertion.
        Assert.Equal({"粤B123456", "京A000001", "京A000002"}, Query(Sub(f) Return))
        Assert.Equal({"京A000001"}, Query(Sub(f) f.cmbCardType.Text = "充值卡"))
        ' 临时卡 is matched by exclusion: only 粤B123456 is left, since its card type 小客车 is neither
        ' 会员卡 nor 充值卡.
        Assert.Equal({"粤B123456"}, Query(Sub(f) f.cmbCardType.Text = "临时卡"))
        Assert.Equal({"粤B123456"}, Query(Sub(f)
                                              f.cmbCardType.Text = "临时卡"
                                              f.cmbCarType.Text = "小客车"
                                          End Sub))
        Assert.Equal({"京A000002"}, Query(Sub(f)
                                              f.chkOneCar.Checked = True
                                              ' A partial plate matches: "A000002" finds 京A000002.
                                              f.txtCarNoS.Text = "A000002"
                                          End Sub))
        Assert.Equal({"京A000001"}, Query(Sub(f)
                                              f.chkOneCard.Checked = True
                                              f.txtCard.Text = "7"
                                          End Sub))
        ' The date range works on the entry time: both December entries are kept, including the
        ' car still inside, and the November one is dropped.
        Assert.Equal({"粤B123456", "京A000001"}, Query(Sub(f)
                                                          f.optOneTime.Checked = True
                                                          f.dtp1.Value = #12/1/2026#
                                                          f.dtp2.Value = #12/31/2026#
                                                      End Sub))
        Assert.Equal({"粤B123456"}, Query(Sub(f)
                                              f.optOneTime.Checked = True
                                              ' Adding optOnlyOut drops 京A000001, whose OutTime is
                                              ' 'N/A'.
                                              f.optOnlyOut.Checked = True
                                              f.dtp1.Value = #12/1/2026#
                                              f.dtp2.Value = #12/31/2026#
                                          End Sub))
        Assert.Equal({"京A000001"}, Query(Sub(f)
                                              f.cmbPark.Text = "东区"
                                              ' Handsets for 东区 list the entry handsets first in
                                              ' insertion order (03, 01), then the exit ones (an
                                              ' empty entry from the Null HandNoOut, then 02).
                                              Assert.Equal({"全部", "03", "01", "", "02"}, f.cmbHand.Items.Cast(Of String)().ToArray())
                                              f.cmbHand.Text = "03"
                                          End Sub))
        Assert.Equal({"京A000001"}, Query(Sub(f) f.chkOnlyIn.Checked = True))

        ' With isAdmin set, the grid carries the Cmenu context menu used for the deletes below.
        isAdmin = True
        Using f As New frmCarInOut
            f.Show()
            f.cmdQuery.PerformClick()
            Assert.Equal("3 条", f.lblNums.Text)
            ' Only the 266 fee is non-zero, so the total is 266.00.
            Assert.Equal("266.00 元", f.lblMoney.Text)
            PickRow(f.dgvDuty, 2)
            ' The picked row shows handsets as entry/exit "01/01", and its Null LeftMoney as
            ' "0.00元".
            Assert.Equal({"京A000002", "2026-11-01 12:00", "会员卡", "01/01", "0.00元", "2027-1-1"}, {f.txtCarNo.Text, f.txtOutTime.Text, f.txtCardType.Text, f.txtHandNo.Text, f.txtLeftMoney.Text, f.txtDisDate.Text})
            Assert.Same(f.Cmenu, f.dgvDuty.ContextMenuStrip)
            ' Answering answers the dialogs the click raises and returns them; deleting one row
            ' raises two.
            Assert.Equal(2, Answering(Sub() f.tsDelOne.PerformClick()).Count)
            Assert.Equal({"粤B123456", "京A000001"}, Column(f.dgvDuty, 0))
            ' Delete-all takes the rows the query shows: 临时卡 is neither named card, and a handset
            ' is matched in the query's column (here the entry one).
            Sql("Insert Into CarInOut (CarNo,InTime,OutTime,CardType,ParkNo,HandNoIn,HandNoOut) Values ('粤B000001','2026-12-03 08:00','2026-12-03 09:00','充值卡','东区','02','03')")
            ' Each run queries again, picks the first row, deletes all shown rows and returns the
            ' plates left in ID order.
            Dim deleteAllShown = Function()
                                     f.cmdQuery.PerformClick()
                                     PickRow(f.dgvDuty, 0)
                                     Answering(Sub() f.tsDelAll.PerformClick())
                                     Return String.Join(" ", Sql("Select CarNo From CarInOut Order By ID").Select(Function(r) r(0)))
                                 End Function
            f.cmbCardType.Text = "临时卡"
            Assert.Equal("京A000001 粤B000001", deleteAllShown())
            f.cmbCardType.Text = "全部"
            f.cmbPark.Text = "东区"
            f.cmbHand.Text = "03"
            ' 东区 with handset 03 deletes 京A000001, whose entry handset is 03. It keeps 粤B000001,
            ' which has 03 only as its exit handset.
            Assert.Equal("粤B000001", deleteAllShown())
            f.cmbHand.Text = "全部"
            ' With every handset picked, the remaining 东区 rows go, which empties the table.
            deleteAllShown()
        End Using
        Assert.Equal(0L, Scalar("Select Count(*) From CarInOut"))
    End Sub

    <Fact>
    Public Sub DutyCardsQueryByCardAndDateAndDelete()
        NewDatabase()
        ' With the file gone, opening the form raises one message and the form disposes itself.
        IO.File.Delete(DbFile)
        Using f As New frmDutyInOut
            Assert.Equal({"无法打开数据库文件，请联系系统管理员"}, Answering(Sub() f.Show()))
            Assert.True(f.IsDisposed)
        End Using
        ' Card 9 has shifts in December and November, and card 5 has one still open in 北区.
        NewDatabase("Insert Into DutyInOut (DutyCardNo,DutyInTime,DutyOutTime,ParkNo,HandNo) Values (9,'2026-12-01 08:00','2026-12-01 18:00','东区','01'),(9,'2026-11-01 08:00','2026-11-01 18:00','东区','01'),(5,'2026-12-02 08:00','N/A','北区','02')")
        isAdmin = True
        Using f As New frmDutyInOut
            f.Show()
            ' The card list holds each card once; the test sorts it because the form's order is
            ' not checked.
            Assert.Equal({9L, 5L}, f.cmbCardList.Items.Cast(Of Long)().OrderByDescending(Function(n) n).ToArray())
            f.optOneCard.Checked = True
            f.cmbCardList.SelectedItem = 9L
            f.optOneTime.Checked = True
            f.dtp1.Value = #12/1/2026#
            f.dtp2.Value = #12/31/2026#
            f.cmdQuery.PerformClick()
            ' Card 9 limited to December leaves only the 12-01 shift.
            Assert.Equal({"2026-12-01 08:00"}, Column(f.dgvDuty, 1))
            PickRow(f.dgvDuty, 0)
            Assert.Equal({"9", "2026-12-01 18:00", "东区"}, {f.txtDutyCardNo.Text, f.txtDutyOutTime.Text, f.txtParkNo.Text})
            Answering(Sub() f.tsDelOne.PerformClick())
            Assert.Equal(0, f.dgvDuty.RowCount)
        End Using
        ' One of the three rows is deleted, so two remain.
        Assert.Equal(2L, Scalar("Select Count(*) From DutyInOut"))
    End Sub

    <Fact>
    Public Sub FinanceCardsQueryDeleteAndStatistics()
        NewDatabase("Insert Into CaiWuGetMoney (CWCardNo,OutTime,OutMoney,AllMoney,ParkNo,HandNo) Values (4,'2026-12-01 08:30',100.5,300,'东区','01'),(4,'2026-12-05 08:30',50,350,'东区','01'),(6,'2026-12-03 08:30',20,20,'北区','02')",
                    "Insert Into CaiWuEmptyMoney (CWCardNo,EmptyTime,OutMoney,NowMoney,ParkNo,HandNo) Values (4,'2026-12-06 08:30',150.5,0,'东区','01')")
        isAdmin = True
        Using f As New frmCaiWu
            f.Show()
            f.cmdQuery.PerformClick()
            ' Top-ups are listed in reverse order of insertion.
            Assert.Equal({"2026-12-03 08:30", "2026-12-05 08:30", "2026-12-01 08:30"}, Column(f.dgvDuty, 1))
            f.optEmpty.Checked = True
            f.cmdQuery.PerformClick()
            Assert.Equal({"150.5"}, Column(f.dgvDuty, 2))
            f.optGet.Checked = True
            f.cmdQuery.PerformClick()
            PickRow(f.dgvDuty, 0)
            ' Row 0 is the last top-up inserted, card 6 in 北区.
            Assert.Equal({"6", "20", "北区"}, {f.txtGCardNo.Text, f.txtGGetMoney.Text, f.txtGParkNo.Text})
            Answering(Sub() f.tsDelOne.PerformClick())
            Assert.Equal("2 条", f.lblNums.Text)

            f.TabControl1.SelectedTab = f.TabPage2
            f.cmdIti.PerformClick()
            ' Card 4 is the only card left. Its top-ups total 100.5 + 50 = 150.5, and its one
            ' emptying is also 150.5, so both totals and both chart series read 150.5.
            Assert.Equal({"1 4 150.5 150.5"}, f.lvList.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())
            Assert.Equal({"卡:4 150.5"}, f.chrIti.Series(0).Points.Select(Function(p) p.XValue & " " & p.YValue).ToArray())
            Assert.Equal({"卡:4 150.5"}, f.chrIti.Series(1).Points.Select(Function(p) p.XValue & " " & p.YValue).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DailyTotalsPerParkWithTheirSum()
        ' The days are relative to today because the form covers the last seven days, from today
        ' minus 6 (row 0) to today (row 6), followed by a total row.
        Dim day1 As String = Now.AddDays(-1).ToString("yyyy-MM-dd")
        Dim day3 As String = Now.AddDays(-3).ToString("yyyy-MM-dd")
        ' Day1 in 东区 totals 5 + 2.5 = 7.5, with the 23:30 exit still in that day. Day3 in 北区 is
        ' 10. 西区 is not in ParkInfo and appears nowhere.
        NewDatabase(Parks, "Insert Into CarInOut (CarNo,OutTime,PMoney,ParkNo) Values ('a','" & day1 & " 10:00',5,'东区'),('b','" & day1 & " 23:30',2.5,'东区'),('c','" & day3 & " 08:00',10,'北区'),('d','" & day3 & " 08:00',1,'西区')")
        Using f As New frmEveryDay
            f.Show()
            f.cmdIti.PerformClick()
            Dim rows = f.lvPark.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Select(Function(s) s.Text))).ToArray()
            Assert.Equal(8, rows.Length)
            Assert.Equal(day3 & " 10 0", rows(3))
            Assert.Equal(day1 & " 0 7.5", rows(5))
            Assert.Equal("合计 10.00 7.50", rows(7))
            Assert.Equal("8 条", f.lblNums.Text)
            ' Series 0 is 北区, the first park, with its 10 on row 3 (day3). Series 1 is 东区, whose X
            ' values are the dates.
            Assert.Equal({0, 0, 0, 10, 0, 0, 0}, f.chrPark.Series(0).Points.Select(Function(p) p.YValue).ToArray())
            Assert.Equal(day1, f.chrPark.Series(1).Points(5).XValue)
            Assert.Equal(7.5, f.chrPark.Series(1).Points(5).YValue)
        End Using
    End Sub

    <Fact>
    Public Sub HandStatusListsDevicesSendsCommandsAndClearsOffline()
        ' The stored 00702 row is offline; 00701 connects live in slot 2.
        NewDatabase(Parks, "Insert Into handstatus (HandNo,Status,ConnNo,UpdateTime) Values ('00702',0,5,'2026-12-01 08:00:00')")
        Using h As New Handset("00701", 2), f As New frmHandStatus
            f.Show()
            Pump(Function() f.lvHandList.Items.Count = 2)
            Dim rows = f.lvHandList.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Take(4).Select(Function(s) s.Text))).ToArray()
            ' Park code 007 is shown as 北区, and the status column reads 在线 or 离线.
            Assert.Equal({"007 01 北区 在线", "007 02 北区 离线"}, rows)
            ' A handset that takes another's place, leaving the count alone, is listed too.
            Sql("Update handstatus Set HandNo='00703' Where HandNo='00702'")
            ' The list is refreshed even when the number of handsets does not change, so the wait
            ' checks the renamed number as well as the count.
            Pump(Function() f.lvHandList.Items.Count = 2 AndAlso f.lvHandList.Items(1).SubItems(2).Text = "03")
            f.lvHandList.Items(0).Selected = True
            Assert.Equal("00701", f.txtHandID.Text)
            Assert.True(f.cmdSend.Enabled)
            f.opt34H.Checked = True
            f.cmdSend.PerformClick()
            ' The command reaches the handset as an 18-byte frame with AA 34 at bytes 8-9 and the
            ' same checksum form as the server's replies.
            Dim command() As Byte = h.Reply(18)
            Assert.Equal({&HAA, &H34}, command.Skip(8).Take(2).ToArray())
            Assert.Equal(command.Take(16).Sum(Function(b) CInt(b)), command(16) * 256 + command(17))
            f.timGetBack.Enabled = False
            ' Deleting clears the offline handset and keeps the online one.
            f.cmdDel.PerformClick()
            Pump(Function() f.lvHandList.Items.Count = 1)
        End Using
        Assert.Equal(New Object() {"00701"}, Sql("Select HandNo From handstatus").Single())
    End Sub

    <Fact>
    Public Sub LatestExitsAndTheLastCarAreShown()
        Dim setup As New List(Of String) From {Parks, "Insert Into CarInOut (CarNo,InTime,OutTime) Values ('in','2026-12-01 08:00','N/A')",
                                               "Insert Into lastonecar (CarNo,InTime,OutTime,CardType,ParkNo,PMintues,PMoney) Values ('粤B123456','2026-12-01 08:30','2026-12-01 10:45','小客车','东区','02时15分',12.5)"}
        ' Twelve exits, car10 to car21, leave at hours 10 to 21. The extra car still inside is not
        ' counted.
        For i As Integer = 10 To 21
            setup.Add("Insert Into CarInOut (CarNo,CardType,InTime,OutTime,ParkNo,PMintues,PMoney) Values ('car" & i & "','小客车','2026-12-01 08:00','2026-12-01 " & i & ":00','东区','1时',1)")
        Next
        NewDatabase(setup.ToArray())
        Using f As New frmNowMoney
            f.Show()
            ' The wait lasts until the list holds ten rows and the last-car fields are filled.
            Pump(Function() f.lvRef.Items.Count = 10 And f.txtCarNo.Text <> "")
            Assert.Equal("12", f.txtNums.Text)
            ' The first row is the latest exit, car21, numbered "01" with its fee shown as "1.00".
            Assert.Equal({"01", "car21", "小客车", "2026-12-01 08:00", "2026-12-01 21:00", "1时", "1.00", "东区"}, f.lvRef.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
            Assert.Equal("car12", f.lvRef.Items(9).SubItems(1).Text)
            ' The last-car fields come from lastonecar, not from CarInOut.
            Assert.Equal({"粤B123456", "2026-12-01 10:45", "02时15分", "12.5"}, {f.txtCarNo.Text, f.txtOutTime.Text, f.txtLongT.Text, f.txtMoney.Text})
        End Using
    End Sub

    ''' <summary>frmNoCheck, frmQueryCarTime, frmQueryMoney and frmTS: park, then its handsets, query,
    ''' delete the picked row, delete all of the park and handset picked, quit.</summary>
    <Theory>
    <InlineData("frmNoCheck", "Insert Into NoCheck (ParkNo,HandNo,QueryTime,Nums) Values ", "'{0}','{1}','{2}',3")>
    <InlineData("frmQueryCarTime", "Insert Into QueryCarTime (ParkNo,HandNo,QueryTime,CarNo,DataType,QGetTime) Values ", "'{0}','{1}','{2}','粤B123456','出车','{2}'")>
    <InlineData("frmQueryMoney", "Insert Into QueryMoney (ParkNo,HandNo,QueryTime,PMoney,PNums,QTime1,QTime2) Values ", "'{0}','{1}','{2}',10,2,'{2}','{2}'")>
    <InlineData("frmTS", "Insert Into ManCls (ParkNo,HandNo,ClsDateTime,StartTime,StopTime,AllMoney,SFNums,SKNums) Values ", "'{0}','{1}','{2}','{2}','{2}',10,2,3")>
    Public Sub HandsetLogsQueryAndDelete(ByVal form As String, ByVal insert As String, ByVal values As String)
        ' 东区/01 has rows on 12-01 and 12-03, 东区/02 on 12-02 and 北区/01 on 12-04.
        Dim rows = {Tuple.Create("东区", "01", "2026-12-01 08:00:00"), Tuple.Create("东区", "02", "2026-12-02 08:00:00"), Tuple.Create("东区", "01", "2026-12-03 08:00:00"), Tuple.Create("北区", "01", "2026-12-04 08:00:00")}
        NewDatabase(Parks, insert & String.Join(",", rows.Select(Function(r) "(" & String.Format(values, r.Item1, r.Item2, r.Item3) & ")")))
        ' The third word of the insert prefix is the table name, for example "NoCheck".
        Dim table As String = insert.Split(" "c)(2)
        ' Each form is created by name from frmMain's assembly, and its controls are reached by
        ' name through Member.
        Using f As Form = CType(Activator.CreateInstance(GetType(frmMain).Assembly.GetType("VellaRel." & form)), Form)
            f.Show()
            Dim grid = CType(Member(f, "dgvData"), DataGridView)
            CType(Member(f, "cmbPark"), ComboBox).Text = "东区"
            Assert.Equal({"全部", "01", "02"}, CType(Member(f, "cmbHand"), ComboBox).Items.Cast(Of String)().ToArray())
            CType(Member(f, "cmbHand"), ComboBox).Text = "01"
            CType(Member(f, "cmdQuery"), Button).PerformClick()
            Assert.Equal({"01", "01"}, Column(grid, 1))
            ' A date range takes in the whole of its last day.
            CType(Member(f, "optOneTime"), RadioButton).Checked = True
            CType(Member(f, "dtp1"), DateTimePicker).Value = #12/1/2026#
            CType(Member(f, "dtp2"), DateTimePicker).Value = #12/3/2026#
            CType(Member(f, "cmdQuery"), Button).PerformClick()
            ' 12-01 to 12-03 keeps both 东区/01 rows, including the one at 08:00 on the last day.
            Assert.Equal("2 条", CType(Member(f, "lblNums"), ToolStripStatusLabel).Text)
            PickRow(grid, 0)
            Assert.NotNull(grid.ContextMenuStrip)
            Answering(Sub() grid.ContextMenuStrip.Items("tsDelOne").PerformClick())
            ' Row 0 is the 12-03 row, which is the newest. ManCls keys its time on ClsDateTime,
            ' the other tables on QueryTime.
            Assert.Equal(0L, Scalar("Select Count(*) From " & table & " Where HandNo='01' And ParkNo='东区' And " & If(form = "frmTS", "ClsDateTime", "QueryTime") & "='2026-12-03 08:00:00'"))
            Assert.Equal(1, grid.RowCount)
            ' Delete-all removes the remaining 东区/01 row. That leaves the 东区/02 and 北区/01 rows,
            ' the two counted at the end.
            Answering(Sub() grid.ContextMenuStrip.Items("tsDelAll").PerformClick())
            CType(Member(f, "cmdQuit"), Button).PerformClick()
            Assert.True(f.IsDisposed)
        End Using
        Assert.Equal(2L, Scalar("Select Count(*) From " & table))
    End Sub
End Class
