' Queries, totals, exports and deletes withdrawal and clearing records of finance cards kept in a
' Jet database file in the program's startup folder. Load runs GetFormIni, which opens the shared
' connection once to fill the card list and binds the shared command to it. The query, totals and
' delete handlers then build SQL text from the option buttons, the card combo and the date
' pickers. The query handler fills the grid, whose column order the row-click and Excel export
' handlers depend on. The totals handler fills a two-series chart and a list view that its own
' export reads, and the deletes use their own connection and then rerun the query to refresh the
' grid.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Public Class frmCaiWu
    ''' <summary>
    ''' True from Load until the form is disposed, including the case where Load disposes the form
    ''' after GetFormIni fails, because Disposed resets it.
    ''' </summary>
    Public isOpen As Boolean = False
    '数据库连接定义
    Dim cn_CW As New OleDbConnection
    ''' <summary>
    ''' Reused by the query and totals handlers, each of which replaces CommandText before executing
    ''' it. The delete handlers declare a local cmd of their own.
    ''' </summary>
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Reader used by GetFormIni and cmdIti_Click; cmdQuery_Click declares a local reader that
    ''' hides this one.
    ''' </summary>
    Dim dr As OleDbDataReader

    Private Sub optGet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGet.CheckedChanged
        '选择类型时切换查询内容
        gbGet.Visible = optGet.Checked
        gbEmpty.Visible = Not optGet.Checked
    End Sub

    Private Sub frmCaiWu_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        isOpen = False
    End Sub

    Private Sub frmCaiWu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '窗体载入时，置开启标识为真
        isOpen = True
        If GetFormIni() = False Then
            MsgBox("无法打开数据库文件，请联系系统管理员")
            ' Dispose raises Disposed, which clears isOpen. Exit Sub stops the date setup from
            ' touching a disposed form.
            Me.Dispose()
            Exit Sub
        End If
        '初始时间
        dtp2.Value = Now()
        ' Both tabs default to the month ending now. AddMonths clamps the day, so an end on day 31
        ' gives a start on the last day of a shorter previous month.
        dtpTime2.Value = Now()
        dtp1.Value = dtp2.Value.AddMonths(-1)
        dtpTime1.Value = dtpTime2.Value.AddMonths(-1)
    End Sub

    ''' <summary>
    ''' Returns True only when execution reaches flag = True. Any error jumps to Err_Handle, which
    ''' returns the flag while it is still False.
    ''' </summary>
    Public Function GetFormIni() As Boolean
        '读取配置，设置窗体属性
        Dim flag As Boolean = False
        ' An error, such as a missing database file, closes the connection and returns False.
        On Error GoTo Err_Handle
        '当前时间
        dtp2.Value = Now()
        ' Load sets these pickers again right after this function returns.
        dtp1.Value = dtp2.Value.AddMonths(-1)
        '数据库连接变量定义
        Dim strDBPath As String = Application.StartupPath
        cn_CW.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strDBPath & "\\asdpark.mdb"
        '打开数据库连接
        cn_CW.Open()
        ' Binding cmd here is the only place the shared command gets its connection.
        cmd.Connection = cn_CW
        ' Card numbers for the combo come from the DutyInOut table, distinct and sorted. The query
        ' and delete handlers then use the selected number to filter CWCardNo.
        cmd.CommandText = "Select distinct DutyCardNo From DutyInOut order by DutyCardNo"
        dr = cmd.ExecuteReader
        cmbCardList.Items.Clear()
        Do While dr.Read
            cmbCardList.Items.Add(dr(0))
        Loop
        dr.Close()
        '关闭连接
        cn_CW.Close()
        flag = True
        ' A successful run returns here, so the Err_Handle lines run only after an error.
        Return flag
Err_Handle:
        cn_CW.Close()
        Err.Clear()
        Return flag
    End Function

    Private Sub optAllCard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllCard.CheckedChanged
        ' The combo is read by cmdQuery_Click and tsDelAll_Click only when optAllCard is not
        ' checked, so disabling it matches that rule.
        cmbCardList.Enabled = Not optAllCard.Checked
    End Sub

    ''' <summary>
    ''' Builds one SELECT from the current filters, fills the grid, then turns that same text into a
    ''' Count(*) query for the record label, and times the whole run.
    ''' </summary>
    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        '清空内容
        cmdExport.Enabled = False
        lblNums.Text = "0 条"
        lblTime.Text = "0.00 秒"
        txtGCardNo.Text = ""
        txtGGetTime.Text = ""
        txtGGetMoney.Text = ""
        txtGAllMoney.Text = ""
        txtGParkNo.Text = ""
        txtGHandNo.Text = ""
        txtECardNo.Text = ""
        txtEETime.Text = ""
        txtEMoneyOld.Text = ""
        txtEMoneyNow.Text = ""
        txtEParkNo.Text = ""
        txtEHandNo.Text = ""
        '合法性检查
        If optOneCard.Checked And cmbCardList.Text = "" Then
            MsgBox("请指定需要查询的考勤卡编号")
            Exit Sub
        End If
        If optOneTime.Checked Then
            ' The end date must be at least one day after the start. With both pickers set to the
            ' same day the query is refused; moving the end one day later allows it.
            If dtp2.Value < dtp1.Value.AddDays(1) Then
                MsgBox("请指定合法的查询时间。截止日期要晚于开始日期1天以上。")
                Exit Sub
            End If
        End If
        ' Any failure below jumps to Err_Handle, which closes the connection and shows the error.
        ' The export button then stays disabled.
        On Error GoTo Err_Handle
        '开始计时
        Dim A As New DateTimePicker
        ' A and B only hold the start and end timestamps used for the elapsed-time label.
        Dim B As New DateTimePicker
        A.Value = Now()
        cn_CW.Open()
        '生成sql查询语句
        If optGet.Checked Then
            cmd.CommandText = "Select CWCardNo as 财务卡编号,OutTime as 提款时间,OutMoney as 提取金额,AllMoney as  卡累计金额,ParkNo as 车场编号,HandNo as 手持机编号 From CaiWuGetMoney"
        Else
            cmd.CommandText = "Select CWCardNo as 财务卡编号,EmptyTime as 清空时间,OutMoney as 曾有金额,NowMoney as 现有金额,ParkNo as 车场编号,HandNo as 手持机编号 From CaiWuEmptyMoney"
        End If
        If Not optAllCard.Checked Then
            ' CLng raises an error for non-numeric combo text, and that error goes to Err_Handle.
            cmd.CommandText = cmd.CommandText & " Where (CWCardNo=" & CLng(cmbCardList.Text) & ")"
        End If
        If optOneTime.Checked Then
            ' Dates are written as year-month-day text with two-digit month and day, so month 3
            ' and day 7 become -03-07. The range covers the start day from 00:00 to the end day at
            ' 23:59.
            Dim sTime1 As String = dtp1.Value.Year & "-" & Format(dtp1.Value.Month, "00") & "-" & Format(dtp1.Value.Day, "00") & " 00:00"
            Dim sTime2 As String = dtp2.Value.Year & "-" & Format(dtp2.Value.Month, "00") & "-" & Format(dtp2.Value.Day, "00") & " 23:59"
            If optGet.Checked Then
                ' If the card filter was added, a Where clause already exists, so the date
                ' condition is joined with And instead.
                If InStr(cmd.CommandText, "Where") = 0 Then
                    cmd.CommandText = cmd.CommandText & " Where (OutTime>='" & sTime1 & "' and OutTime <='" & sTime2 & "')"
                Else
                    cmd.CommandText = cmd.CommandText & " And (OutTime>='" & sTime1 & "' and OutTime <='" & sTime2 & "')"
                End If
            Else
                If InStr(cmd.CommandText, "Where") = 0 Then
                    cmd.CommandText = cmd.CommandText & " Where (EmptyTime>='" & sTime1 & "' and EmptyTime <='" & sTime2 & "')"
                Else
                    cmd.CommandText = cmd.CommandText & " And (EmptyTime>='" & sTime1 & "' and EmptyTime <='" & sTime2 & "')"
                End If
            End If
        End If
        ' Rows come back in descending ID order. The count query below strips this clause again.
        cmd.CommandText = cmd.CommandText & " Order By ID Desc"
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        Dim ds As DataSet = New DataSet
        Dim dt As DataTable = New DataTable
        da.SelectCommand = cmd
        ds.Tables.Clear()
        da.Fill(ds)
        dt = ds.Tables(0)
        '填充dgvDuty
        dgvDuty.DataSource = dt
        '统计记录数
        '为了提高查询速度，修改了统计语句
        cmd.CommandText = cmd.CommandText.Replace(" Order By ID Desc", "")
        ' The replacement takes effect only if this text matches the select list above character
        ' for character, double space included.
        cmd.CommandText = cmd.CommandText.Replace("CWCardNo as 财务卡编号,OutTime as 提款时间,OutMoney as 提取金额,AllMoney as  卡累计金额,ParkNo as 车场编号,HandNo as 手持机编号", "Count(*)")
        cmd.CommandText = cmd.CommandText.Replace("CWCardNo as 财务卡编号,EmptyTime as 清空时间,OutMoney as 曾有金额,NowMoney as 现有金额,ParkNo as 车场编号,HandNo as 手持机编号", "Count(*)")
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader
        dr.Read()
        ' cmdExport_Click reads this count back by dropping the final character of the label.
        lblNums.Text = dr(0) & " 条"
        dr.Close()
        '关闭连接
        cn_CW.Close()
        '统计耗时
        B.Value = Now
        Dim xTime As TimeSpan = B.Value - A.Value
        ' Elapsed seconds with two decimals, measured from before the connection opened.
        lblTime.Text = Format(xTime.TotalSeconds, "0.00") & " 秒"
        cmdExport.Enabled = True
        Exit Sub
Err_Handle:
        '发生错误则自动关闭数据库
        If cn_CW.State <> ConnectionState.Closed Then
            cn_CW.Close()
        End If
        ReportFailure(Me, "查询出错", Nothing)
        Err.Clear()
    End Sub

    Private Sub dgvDuty_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDuty.CellClick
        ' When no row is selected, both sets of detail boxes are cleared. Clearing them also
        ' removes the grid's context menu through the TextChanged handlers.
        If dgvDuty.SelectedRows.Count = 0 Then
            '清空编辑窗口内容
            txtGCardNo.Text = ""
            txtGGetTime.Text = ""
            txtGGetMoney.Text = ""
            txtGAllMoney.Text = ""
            txtGParkNo.Text = ""
            txtGHandNo.Text = ""
            txtECardNo.Text = ""
            txtEETime.Text = ""
            txtEMoneyOld.Text = ""
            txtEMoneyNow.Text = ""
            txtEParkNo.Text = ""
            txtEHandNo.Text = ""
            Exit Sub
        End If
        ' Which set of boxes gets filled depends on optGet at click time. Cells 0 to 5 follow the
        ' query's column order.
        If optGet.Checked Then
            txtGCardNo.Text = dgvDuty.SelectedRows(0).Cells(0).Value.ToString
            txtGGetTime.Text = dgvDuty.SelectedRows(0).Cells(1).Value.ToString
            txtGGetMoney.Text = dgvDuty.SelectedRows(0).Cells(2).Value.ToString
            txtGAllMoney.Text = dgvDuty.SelectedRows(0).Cells(3).Value.ToString
            txtGParkNo.Text = dgvDuty.SelectedRows(0).Cells(4).Value.ToString
            txtGHandNo.Text = dgvDuty.SelectedRows(0).Cells(5).Value.ToString
        Else
            txtECardNo.Text = dgvDuty.SelectedRows(0).Cells(0).Value.ToString
            txtEETime.Text = dgvDuty.SelectedRows(0).Cells(1).Value.ToString
            txtEMoneyOld.Text = dgvDuty.SelectedRows(0).Cells(2).Value.ToString
            txtEMoneyNow.Text = dgvDuty.SelectedRows(0).Cells(3).Value.ToString
            txtEParkNo.Text = dgvDuty.SelectedRows(0).Cells(4).Value.ToString
            txtEHandNo.Text = dgvDuty.SelectedRows(0).Cells(5).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Totals per card: sums each card's withdrawals and clearings and shows them in the chart and
    ''' the list view.
    ''' </summary>
    Private Sub cmdIti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIti.Click
        If Not optAll.Checked Then
            ' Unlike the query tab, the same start and end day is accepted here.
            If dtpTime1.Value > dtpTime2.Value Then
                MsgBox("截止日期不能早于开始日期，请重新设置。")
                Exit Sub
            End If
        End If
        On Error GoTo Err_Handle
        cmdExportCWIti.Enabled = False
        '开始计时
        Dim A As New DateTimePicker
        Dim B As New DateTimePicker
        A.Value = Now()
        '连接数据库
        cn_CW.Open()
        '清空listView显示
        lvList.Items.Clear()
        ' The range runs from 00:00:00 on the start date to 24:00:00 on the end date, built from
        ' the totals tab's own pickers.
        Dim sTime1 As String = dtpTime1.Value.Year & "-" & Format(dtpTime1.Value.Month, "00") & "-" & Format(dtpTime1.Value.Day, "00") & " 00:00:00"
        Dim sTime2 As String = dtpTime2.Value.Year & "-" & Format(dtpTime2.Value.Month, "00") & "-" & Format(dtpTime2.Value.Day, "00") & " 24:00:00"
        Dim sSql As String = "Select count(*) From CaiWuGetMoney"
        If Not optAll.Checked Then
            sSql = sSql & " Where OutTime >='" & sTime1 & "' And OutTime <='" & sTime2 & "'"
        End If
        cmd.CommandText = sSql
        dr = cmd.ExecuteReader
        dr.Read()
        Dim nNums As Integer = dr(0)
        dr.Close()
        ' With no withdrawal rows, the list is already cleared but the chart keeps its previous
        ' points.
        If nNums = 0 Then
            cn_CW.Close()
            MsgBox("没有财务卡相关记录。")
            Exit Sub
        End If
        ' Index 0 of these three parallel arrays is unused. Slot i holds card i's number,
        ' withdrawal total and cleared total.
        Dim saCardNo(0 To 1) As Integer
        Dim daCardTopMoney(0 To 1) As Double
        Dim daCardZeroMoney(0 To 1) As Double
        '首先获取参与统计的卡总数
        If optAll.Checked Then
            sSql = "select distinct CWCardNo from CaiWuGetMoney"
        Else
            sSql = "select distinct CWCardNo from CaiWuGetMoney Where OutTime >='" & sTime1 & "' And OutTime <='" & sTime2 & "'"
        End If
        cmd.CommandText = sSql
        dr = cmd.ExecuteReader
        Dim i As Integer = 1
        Dim dbCountMoney As Double = 0
        Do While dr.Read
            ' Each card read grows all three arrays by one. Three cards give a length of 4 with
            ' data in indices 1 to 3, which the loops below walk.
            ReDim Preserve saCardNo(0 To i)
            ReDim Preserve daCardTopMoney(0 To i)
            ReDim Preserve daCardZeroMoney(0 To i)
            saCardNo(i) = dr(0)
            i = i + 1
        Loop
        dr.Close()
        ' Each card costs two more queries, one per table. The amounts are summed on the client
        ' side, one row at a time.
        For i = 1 To saCardNo.Length - 1
            If optAll.Checked Then
                sSql = "select OutMoney from CaiWuGetMoney where  CWCardNo=" & saCardNo(i)
            Else
                sSql = "select OutMoney from CaiWuGetMoney Where OutTime >='" & sTime1 & "' And OutTime <='" & sTime2 & "' And CWCardNo=" & saCardNo(i)
            End If
            cmd.CommandText = sSql
            dr = cmd.ExecuteReader
            ' The running sum is reset for each card and each table.
            dbCountMoney = 0
            Do While dr.Read
                dbCountMoney = dbCountMoney + dr(0)
            Loop
            dr.Close()
            daCardTopMoney(i) = dbCountMoney

            ' Cleared totals use the same card list, so a card with clearings but no withdrawals
            ' in the range does not appear.
            If optAll.Checked Then
                sSql = "select OutMoney from CaiWuEmptyMoney Where CWCardNo=" & saCardNo(i)
            Else
                sSql = "select OutMoney from CaiWuEmptyMoney Where (EmptyTime >='" & sTime1 & "' And EmptyTime <='" & sTime2 & "') And CWCardNo=" & saCardNo(i)
            End If
            cmd.CommandText = sSql
            dr = cmd.ExecuteReader
            dbCountMoney = 0
            Do While dr.Read
                dbCountMoney = dbCountMoney + dr(0)
            Loop
            dr.Close()
            daCardZeroMoney(i) = dbCountMoney
        Next i
        '关闭数据库连接
        cn_CW.Close()
        '取到数据后进行统计
        chrIti.Series(0).Points.Clear()
        chrIti.Series(1).Points.Clear()
        For i = 1 To saCardNo.Length - 1
            chrIti.Series(0).Points.AddXY("卡:" & saCardNo(i), daCardTopMoney(i))
            chrIti.Series(1).Points.AddXY("卡:" & saCardNo(i), daCardZeroMoney(i))
        Next i
        '填充列表显示
        lvList.Items.Clear()
        For i = 1 To saCardNo.Length - 1
            ' The item text is a running number starting at 1. The subitems are the card number
            ' and the two totals, which is the four-column layout cmdExportCWIti_Click reads.
            lvList.Items.Add(lvList.Items.Count + 1)
            lvList.Items(lvList.Items.Count - 1).SubItems.Add(saCardNo(i))
            lvList.Items(lvList.Items.Count - 1).SubItems.Add(daCardTopMoney(i))
            lvList.Items(lvList.Items.Count - 1).SubItems.Add(daCardZeroMoney(i))
        Next i
        '统计耗时
        B.Value = Now
        Dim xTime As TimeSpan = B.Value - A.Value
        lblTime.Text = Format(xTime.TotalSeconds, "0.00") & " 秒"
        ' Exporting the totals is allowed only after a complete run.
        cmdExportCWIti.Enabled = True
        Exit Sub
Err_Handle:
        '发生错误则自动关闭数据库
        If cn_CW.State <> ConnectionState.Closed Then
            cn_CW.Close()
        End If
        ReportFailure(Me, "统计出错", Nothing)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Writes the grid into a copy of the Excel template. The title goes in row 1, headers in row
    ''' 3, and data from row 4.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        '导出
        If Not isAdmin Then
            MsgBox("请首先登录系统，再执行操作。")
            Exit Sub
        End If
        If dgvDuty.RowCount = 0 Then Exit Sub
        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        ' Cancelling the dialog leaves FileName empty. The name must also contain ".xls"
        ' somewhere.
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower, ".xls") = 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim strDBPath As String = Application.StartupPath
        On Error GoTo ExportFailed
        ' The template temp.xlsx in the startup folder is copied over the chosen file. If the
        ' template is missing, control goes to ExportFailed.
        FileCopy(strDBPath & "\temp.xlsx", cdSave.FileName)
        '这里存放模板文件，在插入数据前将模板文件进行复制 
        Dim xTime1 As New DateTimePicker
        Dim xTime2 As New DateTimePicker
        xTime1.Value = Now
        ' CreateObject starts a separate, hidden Excel instance for the export.
        Dim xlsApp As Excel.Application = CreateObject("Excel.Application")
        Dim xlsBook As Excel.Workbook = xlsApp.Workbooks.Open(cdSave.FileName)
        xlsApp.Visible = False
        Dim xlsSheet As Excel.Worksheet = xlsBook.Worksheets("sheet1")
        ' The sheet title is taken from the text of whichever record-type option is checked.
        xlsSheet.Cells(1, 4) = IIf(optGet.Checked, optGet.Text, optEmpty.Text)
        If optGet.Checked Then
            xlsSheet.Cells(3, 1) = "序号"
            xlsSheet.Cells(3, 2) = "财务卡编号"
            xlsSheet.Cells(3, 3) = "提款时间"
            xlsSheet.Cells(3, 4) = "提取金额"
            xlsSheet.Cells(3, 5) = "卡累计金额"
            xlsSheet.Cells(3, 6) = "车场编号"
            xlsSheet.Cells(3, 7) = "手持机编号"
        Else
            xlsSheet.Cells(3, 1) = "序号"
            xlsSheet.Cells(3, 2) = "财务卡编号"
            xlsSheet.Cells(3, 3) = "清空时间"
            xlsSheet.Cells(3, 4) = "曾有金额"
            xlsSheet.Cells(3, 5) = "现有金额"
            xlsSheet.Cells(3, 6) = "车场编号"
            xlsSheet.Cells(3, 7) = "手持机编号"
        End If
        Dim vCountNums As Integer = 0
        Dim nNums As Integer
        Dim i As Integer
        ' Grid row i-1 goes to sheet row i+3. Sheet column 1 gets the running number, and grid
        ' column j-1 goes to sheet column j+1, so six grid columns fill sheet columns 2 to 7.
        For i = 1 To dgvDuty.RowCount
            vCountNums = vCountNums + 1
            For j As Integer = 0 To dgvDuty.ColumnCount
                If j = 0 Then
                    xlsSheet.Cells(i + 3, 1) = vCountNums
                Else
                    xlsSheet.Cells(i + 3, j + 1) = dgvDuty(j - 1, i - 1).Value.ToString
                End If
            Next
        Next
        ' The row count comes from the record label. For example, "25 条" minus its last character
        ' is "25 ", which converts to 25. Borders and alignment then span rows 3 to 28.
        nNums = Mid(lblNums.Text, 1, lblNums.Text.Length - 1)
        '设置EXCEL细节  
        With xlsApp
            '标题加粗加大  
            .Range(.Cells(1, 4), .Cells(1, 4)).Font.Bold = True
            .Range(.Cells(1, 4), .Cells(1, 4)).Font.Size = 24
            '设置第三行加粗  
            .Range(.Cells(3, 1), .Cells(3, 7)).Font.Bold = True
            '设置工作表背后边框  
            .Range(.Cells(3, 1), .Cells(3 + nNums, 7)).Borders.LineStyle = 1
            .Range("a1", "a1").ColumnWidth = 8
            .Range("b1", "b1").ColumnWidth = 10
            .Range("c1", "c1").ColumnWidth = 16
            .Range("d1", "d1").ColumnWidth = 16
            .Range("e1", "e1").ColumnWidth = 10
            .Range("f1", "f1").ColumnWidth = 10
            .Range("g1", "g1").ColumnWidth = 10
            .Range(.Cells(1, 1), .Cells(3 + nNums, 7)).HorizontalAlignment = 3
        End With
        '关闭EXCEL 
        xlsBook.Close(True)
        xlsApp.Quit()
        xlsApp = Nothing
        xTime2.Value = Now
        Dim xTime As TimeSpan = xTime2.Value - xTime1.Value
        Me.Cursor = Cursors.Default
        MsgBox("数据导出到EXCEL成功！共耗时：" & Format(xTime.TotalSeconds, "0.00") & "秒" & vbCrLf & "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        ' The error path closes without saving, so the copied template file stays on disk.
        If xlsBook IsNot Nothing Then xlsBook.Close(False)
        If xlsApp IsNot Nothing Then xlsApp.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    ''' <summary>
    ''' Same template export as cmdExport_Click, but for the totals list: four columns, with the
    ''' title in row 1, column 3.
    ''' </summary>
    Private Sub cmdExportCWIti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportCWIti.Click
        '导出
        If Not isAdmin Then
            MsgBox("请首先登录系统，再执行操作。")
            Exit Sub
        End If
        If lvList.Items.Count = 0 Then Exit Sub
        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower, ".xls") = 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim strDBPath As String = Application.StartupPath
        On Error GoTo ExportFailed
        FileCopy(strDBPath & "\temp.xlsx", cdSave.FileName)
        '这里存放模板文件，在插入数据前将模板文件进行复制 
        Dim xTime1 As New DateTimePicker
        Dim xTime2 As New DateTimePicker
        xTime1.Value = Now
        Dim xlsApp As Excel.Application = CreateObject("Excel.Application")
        Dim xlsBook As Excel.Workbook = xlsApp.Workbooks.Open(cdSave.FileName)
        xlsApp.Visible = False
        Dim xlsSheet As Excel.Worksheet = xlsBook.Worksheets("sheet1")
        xlsSheet.Cells(1, 3) = IIf(optGet.Checked, optGet.Text, optEmpty.Text)
        xlsSheet.Cells(3, 1) = "序号"
        xlsSheet.Cells(3, 2) = "财务卡编号"
        xlsSheet.Cells(3, 3) = "提取总金额"
        xlsSheet.Cells(3, 4) = "清空总金额"
        Dim iRows, iCol As Integer
        For iRows = 1 To lvList.Items.Count
            For iCol = 1 To 4
                ' For a ListView item, SubItems(0) is the item's own text. Columns 1 to 4
                ' therefore get the running number, the card number and the two totals.
                xlsSheet.Cells(iRows + 3, iCol) = lvList.Items(iRows - 1).SubItems(iCol - 1).Text
            Next iCol
        Next iRows
        Dim nNums As Integer
        ' Rows come from the list count here, not from a label.
        nNums = lvList.Items.Count
        '设置EXCEL细节  
        With xlsApp
            '标题加粗加大  
            .Range(.Cells(1, 3), .Cells(1, 3)).Font.Bold = True
            .Range(.Cells(1, 3), .Cells(1, 3)).Font.Size = 24
            '设置第三行加粗  
            .Range(.Cells(3, 1), .Cells(3, 4)).Font.Bold = True
            '设置工作表背后边框  
            .Range(.Cells(3, 1), .Cells(3 + nNums, 4)).Borders.LineStyle = 1
            .Range("a1", "a1").ColumnWidth = 8
            .Range("b1", "b1").ColumnWidth = 10
            .Range("c1", "c1").ColumnWidth = 16
            .Range("d1", "d1").ColumnWidth = 16
            .Range("e1", "e1").ColumnWidth = 10
            .Range("f1", "f1").ColumnWidth = 10
            .Range("g1", "g1").ColumnWidth = 10
            .Range(.Cells(1, 1), .Cells(3 + nNums, 4)).HorizontalAlignment = 3
        End With
        '关闭EXCEL 
        xlsBook.Close(True)
        xlsApp.Quit()
        xlsApp = Nothing
        xTime2.Value = Now
        Dim xTime As TimeSpan = xTime2.Value - xTime1.Value
        Me.Cursor = Cursors.Default
        MsgBox("数据导出到EXCEL成功！共耗时：" & Format(xTime.TotalSeconds, "0.00") & "秒" & vbCrLf & "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        If xlsBook IsNot Nothing Then xlsBook.Close(False)
        If xlsApp IsNot Nothing Then xlsApp.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    Private Sub txtECardNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtECardNo.TextChanged
        ' The delete menu is attached only while a record's card number is shown and isAdmin is
        ' set.
        dgvDuty.ContextMenuStrip = IIf(txtECardNo.Text = "", Nothing, Cmenu)
        '设置权限
        If Not isAdmin Then
            dgvDuty.ContextMenuStrip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Deletes the record shown in the detail boxes, matched on card number and the time text. The
    ''' time text came from the grid cell, so it is converted back by the database.
    ''' </summary>
    Private Sub tsDelOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelOne.Click
        If MsgBox("确认要删除，财务卡号为：" & IIf(optGet.Checked, txtGCardNo.Text, txtECardNo.Text) & ",时间为：" & IIf(optGet.Checked, txtGGetTime.Text, txtEETime.Text) & "记录？" & vbCrLf & "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        '数据库连接检查
        Dim strDBPath As String = Application.StartupPath
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strDBPath & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        cn.Open()
        cmd.Connection = cn
        If optGet.Checked Then
            ' Single quotes in the time text are doubled so the SQL string literal stays closed.
            cmd.CommandText = "Delete From CaiWuGetMoney where CWCardNo=" & CLng(txtGCardNo.Text) & " And OutTime='" & Replace(txtGGetTime.Text, "'", "''") & "'"
        Else
            cmd.CommandText = "Delete From CaiWuemptyMoney where CWCardNo=" & CLng(txtECardNo.Text) & " And EmptyTime='" & Replace(txtEETime.Text, "'", "''") & "'"
        End If
        cmd.ExecuteNonQuery()
        cn.Close()
        Me.Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        ' Refreshes by rerunning the query with the controls' current state, so its validation
        ' messages can stop the refresh.
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ' Unlike the query handlers, this passes the local connection to ReportFailure.
        ReportFailure(Me, "删除出错", cn)
    End Sub

    Private Sub txtGCardNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGCardNo.TextChanged
        dgvDuty.ContextMenuStrip = IIf(txtGCardNo.Text = "", Nothing, Cmenu)
        '设置权限
        If Not isAdmin Then
            dgvDuty.ContextMenuStrip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Deletes every row matching the current record type, card and date controls, built the same
    ''' way as the WHERE clause in cmdQuery_Click. It uses the controls' state now, not the state of
    ''' the last query.
    ''' </summary>
    Private Sub tsDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelAll.Click
        If MsgBox("本操作将删除全部符合条件的数据，确认删除？" & vbCrLf & "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        '数据库连接检查
        Dim strDBPath As String = Application.StartupPath
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strDBPath & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        cn.Open()
        cmd.Connection = cn
        cmd.CommandText = "Delete From " & IIf(optGet.Checked, "CaiWuGetMoney", "CaiWuEmptyMoney")
        If Not optAllCard.Checked Then
            ' CLng of non-numeric combo text raises an error that goes to DeleteFailed.
            cmd.CommandText = cmd.CommandText & " Where (CWCardNo=" & CLng(cmbCardList.Text) & ")"
        End If
        If optOneTime.Checked Then
            Dim sTime1 As String = dtp1.Value.Year & "-" & Format(dtp1.Value.Month, "00") & "-" & Format(dtp1.Value.Day, "00") & " 00:00"
            Dim sTime2 As String = dtp2.Value.Year & "-" & Format(dtp2.Value.Month, "00") & "-" & Format(dtp2.Value.Day, "00") & " 23:59"
            If optGet.Checked Then
                If InStr(cmd.CommandText, "Where") = 0 Then
                    cmd.CommandText = cmd.CommandText & " Where (OutTime>='" & sTime1 & "' and OutTime <='" & sTime2 & "')"
                Else
                    cmd.CommandText = cmd.CommandText & " And (OutTime>='" & sTime1 & "' and OutTime <='" & sTime2 & "')"
                End If
            Else
                If InStr(cmd.CommandText, "Where") = 0 Then
                    cmd.CommandText = cmd.CommandText & " Where (EmptyTime>='" & sTime1 & "' and EmptyTime <='" & sTime2 & "')"
                Else
                    cmd.CommandText = cmd.CommandText & " And (EmptyTime>='" & sTime1 & "' and EmptyTime <='" & sTime2 & "')"
                End If
            End If
        End If
        ' With all cards selected and no date range, there is no WHERE clause, so every row of the
        ' chosen table is deleted.
        cmd.ExecuteNonQuery()
        cn.Close()
        Me.Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", cn)
    End Sub

    Private Sub dgvDuty_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDuty.CellContentClick
    End Sub

    Private Sub frmCaiWu_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' The form is pinned at 945 by 622 in every state except minimized, so restoring always
        ' returns to that size.
        If Me.WindowState <> FormWindowState.Minimized Then
            Me.Height = 622
            Me.Width = 945
        End If
    End Sub
End Class
