Imports System.IO
Imports ClosedXML.Excel
Imports VellaRel

''' <summary>Every export button: logged in, the save dialog answered with a file name, and the
''' written .xlsx read back: its title, its headers and the rows the form shows.</summary>
Public Class ExportTests
    ''' <summary>
    ''' Each statement fills one table that the forms read, and several add more than one row
    ''' through a list of VALUES. The first car's OutTime is built from yesterday's date at run
    ''' time, and the second car stores 'N/A' as its OutTime.
    ''' </summary>
    Private Shared ReadOnly Data() As String = {
        "Insert Into ParkInfo Values ('007','北区',100,40),('105','东区',50,5)",
        "Insert Into CarInOut (CarNo,InTime,OutTime,PMintues,CardType,CardNo,PMoney,ParkNo,HandNoIn,HandNoOut) Values ('粤B123456','2026-12-01 08:30','" & Now.AddDays(-1).ToString("yyyy-MM-dd") & " 10:45','02时15分','小客车',266,12.5,'东区','01','02'),('京A000001','2026-12-02 09:00','N/A','','充值卡',7,0,'东区','03','')",
        "Insert Into DutyInOut (DutyCardNo,DutyInTime,DutyOutTime,ParkNo,HandNo) Values (9,'2026-12-01 08:00','2026-12-01 18:00','东区','01')",
        "Insert Into CaiWuGetMoney (CWCardNo,OutTime,OutMoney,AllMoney,ParkNo,HandNo) Values (4,'2026-12-01 08:30',100.5,300,'东区','01'),(6,'2026-12-03 08:30',20,20,'北区','02')",
        "Insert Into CaiWuEmptyMoney (CWCardNo,EmptyTime,OutMoney,NowMoney,ParkNo,HandNo) Values (4,'2026-12-06 08:30',150.5,0,'东区','01')",
        "Insert Into NoCheck (ParkNo,HandNo,QueryTime,Nums) Values ('东区','01','2026-12-01 08:00:00',3)",
        "Insert Into QueryCarTime (ParkNo,HandNo,QueryTime,CarNo,DataType,QGetTime) Values ('东区','01','2026-12-01 08:00:00','粤B123456','出车','2026-12-01 10:45:00')",
        "Insert Into QueryMoney (ParkNo,HandNo,QueryTime,PMoney,PNums,QTime1,QTime2) Values ('东区','01','2026-12-01 08:00:00',305.5,2,'2026-12-01 00:00','2026-12-01 23:59')",
        "Insert Into ManCls (ParkNo,HandNo,ClsDateTime,StartTime,StopTime,AllMoney,SFNums,SKNums) Values ('东区','01','2026-12-01 08:00:00','2026-12-01 07:00','2026-12-01 07:50',10,2,3)"}

    ''' <summary>
    ''' Each case gives the form's type name, the button that fills the view, the export button, the
    ''' grid or list view, the cell and text of the title, the header row and the space-joined
    ''' headers. For example, frmDutyInOut has its title in D1 and six headers on row 3. frmCaiWu
    ''' appears twice, once for each of its two exports.
    ''' </summary>
    <Theory>
    <InlineData("frmCarInOut", "cmdQuery", "cmdExport", "dgvDuty", "F1", "进出车辆数据信息", 6, "序号 车牌 进车时间 出车时间 停车分钟 车型 停车卡 停车费 车场名称 进车手持机 出车手持机 卡余额")>
    <InlineData("frmDutyInOut", "cmdQuery", "cmdExport", "dgvDuty", "D1", "值班考勤记录表", 3, "序号 考勤卡 上班时间 下班时间 车场编号 手持机编号")>
    <InlineData("frmCaiWu", "cmdQuery", "cmdExport", "dgvDuty", "D1", "财务卡取手持机内金额", 3, "序号 财务卡编号 提款时间 提取金额 卡累计金额 车场编号 手持机编号")>
    <InlineData("frmCaiWu", "cmdIti", "cmdExportCWIti", "lvList", "C1", "财务卡取手持机内金额", 3, "序号 财务卡编号 提取总金额 清空总金额")>
    <InlineData("frmEveryDay", "cmdIti", "cmdExport", "lvPark", "B1", "收费统计日表", 3, "序号 日期 北区 东区")>
    <InlineData("frmNoCheck", "cmdQuery", "cmdExport", "dgvData", "C1", "进出车未刷卡次数", 3, "序号 车场名称 手持机号 查询时间 未刷卡次数")>
    <InlineData("frmQueryCarTime", "cmdQuery", "cmdExport", "dgvData", "D1", "手持机查询某车最近一次刷卡记录", 3, "序号 车场名称 手持机号 查询时间 被查车牌 刷卡时间 刷卡类型")>
    <InlineData("frmQueryMoney", "cmdQuery", "cmdExport", "dgvData", "E1", "手持机查询某时段收费情况", 3, "序号 车场名称 手持机号 查询时间 收费总额 收费笔数 开始时间 截止时间")>
    <InlineData("frmTS", "cmdQuery", "cmdExport", "dgvData", "D1", "软件清空手持机数据和金额记录", 3, "序号 车场名称 手持机号 首笔数据时间 末笔数据时间 清空时间 总金额 收费笔数 刷卡次数")>
    Public Sub ExportWritesTitleHeadersAndRows(ByVal form As String, ByVal fill As String, ByVal export As String, ByVal view As String, ByVal titleCell As String, ByVal title As String, ByVal headerRow As Integer, ByVal headers As String)
        ' Both are set before the form is created below, so the form already sees them when it is
        ' built and shown.
        NewDatabase(Data)
        isAdmin = True
        ' The name includes the export button, so the two frmCaiWu cases write to different files.
        Dim file As String = Path.Combine(Folder, form & export & ".xlsx")
        Dim shown As New List(Of String())
        ' GetType is called with throwOnError and ignoreCase both True, so a misspelt form name
        ' fails here rather than giving Nothing.
        Using f As Form = CType(Activator.CreateInstance(GetType(frmMain).Assembly.GetType("VellaRel." & form, True, True)), Form)
            f.Show()
            Dim fillButton = CType(Member(f, fill), Button)
            ' PerformClick does nothing unless the button can be selected, and a button on a tab
            ' that is not selected is not visible, so its tab is selected first.
            If TypeOf fillButton.Parent.Parent Is TabPage Then CType(fillButton.Parent.Parent.Parent, TabControl).SelectedTab = CType(fillButton.Parent.Parent, TabPage)
            fillButton.PerformClick()
            If TypeOf Member(f, view) Is DataGridView Then
                For Each r As DataGridViewRow In CType(Member(f, view), DataGridView).Rows
                    ' A grid row is prefixed with its 1-based index as text to match the 序号 column
                    ' of the export, so the second row starts with "2". Every cell's value is then
                    ' compared as text.
                    shown.Add({(r.Index + 1).ToString()}.Concat(r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value.ToString())).ToArray())
                Next
            Else
                For Each item As ListViewItem In CType(Member(f, view), ListView).Items
                    ' List view rows are taken as they stand, so their first sub-item must already
                    ' hold the row number.
                    shown.Add(item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
                Next
            End If
            ' Without rows, the loop that checks the sheet's data rows would pass while checking
            ' nothing.
            Assert.NotEmpty(shown)
            Dim seen = Answering(Sub() CType(Member(f, export), Button).PerformClick(), fileName:=file)
            ' The last entry that Answering returns must start with the success message.
            Assert.StartsWith("数据导出到EXCEL成功！", seen.Last())
        End Using
        ' The file is read only after the form has been disposed.
        Using book As New XLWorkbook(file)
            Dim sheet As IXLWorksheet = book.Worksheet("sheet1")
            Assert.Equal(title, sheet.Cell(titleCell).GetString())
            Assert.True(sheet.Cell(titleCell).Style.Font.Bold)
            ' Only as many cells are read as the headers have words, so for frmDutyInOut that is
            ' cells 1 to 6 of row 3.
            Assert.Equal(headers, String.Join(" ", sheet.Row(headerRow).Cells(1, headers.Split(" "c).Length).Select(Function(c) c.GetString())))
            For r As Integer = 0 To shown.Count - 1
                ' Shown row r sits at headerRow + 1 + r, so with headers on row 3 the first row is
                ' row 4. Cells are compared by their text, so a number must read the same in the
                ' sheet as on the form.
                Dim row As IXLRow = sheet.Row(headerRow + 1 + r)
                Assert.Equal(shown(r), row.Cells(1, shown(r).Length).Select(Function(c) c.GetString()).ToArray())
            Next
            ' headerRow + shown.Count is the last data row, for example row 5 when the headers are
            ' on row 3 and two rows are shown. Its thin bottom border comes from Borders.LineStyle
            ' = 1, which draws the outside border of the range.
            Assert.Equal(XLBorderStyleValues.Thin, sheet.Cell(headerRow + shown.Count, 1).Style.Border.BottomBorder)
        End Using
    End Sub
End Class
