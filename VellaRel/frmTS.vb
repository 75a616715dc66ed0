''' <summary>
''' Lets the user browse, export to Excel and delete records from the mancls table of asdpark.mdb,
''' filtered by park, handset and a date range on ClsDateTime. The park list fills the handset list
''' from the database, and cmdQuery builds one parameterised SELECT from those filters, fills the
''' grid, then reuses the same command text and parameters for a row count. Clicking a grid cell
''' copies that row's clearing time into txtTime, which enables the context menu whose two delete
''' handlers either remove that one time or everything matching the current filters. Both delete
''' handlers rerun the query afterwards so the grid and count stay current. Export copies temp.xlsx
''' from the startup folder and writes the grid into the copy through Excel automation.
''' </summary>
Public Class frmTS
    ''' <summary>
    ''' True from Load until the form is disposed, so other code can tell whether this window is
    ''' currently open.
    ''' </summary>
    Public isOpen As Boolean = False

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        ' Disposing rather than hiding fires frmTS_Disposed, which clears isOpen.
        Me.Dispose()
    End Sub

    Private Sub frmTS_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        isOpen = False
    End Sub

    Private Sub frmTS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        isOpen = True
        ''初始化控件显示
        cmbPark.Items.Clear()
        cmbPark.Items.Add("全部")
        ' Park names are read from index 1 to intParkNums, after the leading 全部 entry; with zero
        ' parks only 全部 is offered.
        For i As Integer = 1 To SysInfo.intParkNums Step 1
            cmbPark.Items.Add(SysInfo.ParkName(i))
        Next

        ' 全部 means no park condition in the query and delete filters.
        cmbPark.Text = "全部"

        dtp2.Value = Now
        ' Default range is the last seven days including today, e.g. today the 10th gives the 4th
        ' to the 10th.
        dtp1.Value = dtp2.Value.AddDays(-6)
    End Sub

    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        If Not optAllTime.Checked Then
            If dtp1.Value > dtp2.Value Then
                MsgBox("截止时间不能晚于开始时间。")
                Exit Sub
            End If
        End If
        Dim cnData As New OleDb.OleDbConnection
        Dim cmdData As New OleDb.OleDbCommand
        Dim strPath As String = Application.StartupPath
        Dim tp As New DateTimePicker
        Dim tp2 As New DateTimePicker
        tp.Value = Now

        cnData.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPath & "\\asdpark.mdb"
        ' Any error from here on jumps to QueryFailed, skipping the rest of the query.
        On Error GoTo QueryFailed
        cnData.Open()
        cmdData.Connection = cnData


        cmdData.CommandText = "Select ParkNo as 车场号, HandNo as 手持机号,StartTime as 首笔数据时间,StopTime as 末笔数据时间,ClsDateTime as 清空时间,AllMoney as 总金额,SFNums as 收费笔数,SKNums as 刷卡次数 from mancls"
        If cmbPark.Text <> "全部" Then
            cmdData.CommandText = cmdData.CommandText & " Where ParkNo=?"
            ' OleDb parameters are positional, so each AddWithValue must follow the order of the ?
            ' marks in the text; the names are not matched.
            cmdData.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
        End If

        If cmbHand.Text <> "全部" Then
            ' The first condition added opens the WHERE clause and later ones join it with And.
            If InStr(cmdData.CommandText, "Where") <> 0 Then
                cmdData.CommandText = cmdData.CommandText & " And HandNo=?"
            Else
                cmdData.CommandText = cmdData.CommandText & " Where HandNo=?"
            End If
            cmdData.Parameters.AddWithValue("@HandNo", cmbHand.Text)
        End If

        If Not optAllTime.Checked Then
            ' Builds "yyyy-MM-dd 00:00:00" text for the first day and "yyyy-MM-dd 23:59:59" for the
            ' last, so both whole days count. For example, month 3 and day 7 become "03" and "07".
            Dim strTime(5) As String, strTime1 As String, strTime2 As String
            strTime(0) = dtp1.Value.Year
            strTime(1) = "-"
            strTime(2) = Format(dtp1.Value.Month, "00")
            strTime(3) = "-"
            strTime(4) = Format(dtp1.Value.Day, "00")
            strTime(5) = " 00:00:00"
            strTime1 = strTime(0) + strTime(1) + strTime(2) + strTime(3) + strTime(4) + strTime(5)

            strTime(0) = dtp2.Value.Year
            strTime(1) = "-"
            strTime(2) = Format(dtp2.Value.Month, "00")
            strTime(3) = "-"
            strTime(4) = Format(dtp2.Value.Day, "00")
            strTime(5) = " 23:59:59"
            strTime2 = strTime(0) + strTime(1) + strTime(2) + strTime(3) + strTime(4) + strTime(5)
            If InStr(cmdData.CommandText, "Where") <> 0 Then
                cmdData.CommandText = cmdData.CommandText & " And (ClsDateTime>=? And ClsDateTime<=?)"
            Else
                cmdData.CommandText = cmdData.CommandText & " Where (ClsDateTime>=? And ClsDateTime<=?)"
            End If
            cmdData.Parameters.AddWithValue("@Time1", strTime1)
            cmdData.Parameters.AddWithValue("@Time2", strTime2)

        End If


        cmdData.CommandText = cmdData.CommandText & " Order by ClsDateTime desc"

        Dim oada As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim ds As DataSet = New DataSet
        Dim dt As DataTable = New DataTable
        oada.SelectCommand = cmdData
        ds.Tables.Clear()
        ' Fill creates the result table inside the empty DataSet, which is then bound to the grid
        ' with the Chinese aliases as column headers.
        oada.Fill(ds)
        dt = ds.Tables(0)
        dgvData.DataSource = dt

        '''查询总笔数
        cmdData.CommandText = cmdData.CommandText.Replace("ParkNo as 车场号, HandNo as 手持机号,StartTime as 首笔数据时间,StopTime as 末笔数据时间,ClsDateTime as 清空时间,AllMoney as 总金额,SFNums as 收费笔数,SKNums as 刷卡次数", "count(*)")
        ' The ORDER BY is removed before the count query runs.
        cmdData.CommandText = cmdData.CommandText.Replace(" Order by ClsDateTime desc", "")
        Dim dra As OleDb.OleDbDataReader
        dra = cmdData.ExecuteReader
        dra.Read()
        lblNums.Text = dra(0) & " 条"
        dra.Close()

        cnData.Close()

        ''记录查询时间
        tp2.Value = Now
        ' Elapsed time is the gap between the two Now readings, shown in seconds to two decimals.
        Dim ts1 As TimeSpan = tp2.Value - tp.Value
        lblTime.Text = Format(ts1.TotalSeconds, "0.00") + " 秒"

        ' Export stays disabled until a query has succeeded at least once.
        cmdExport.Enabled = True
        Exit Sub
QueryFailed:
        ReportFailure(Me, "查询出错", cnData)
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ' Export requires isAdmin to be true.
        If Not isAdmin Then
            MsgBox("请首先登录系统，再执行操作。")
            Exit Sub
        End If
        If dgvData.RowCount = 0 Then Exit Sub
        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        ' A cancelled dialog leaves FileName empty; a name lacking .xls is also refused.
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower, ".xls") = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim strPath As String = Application.StartupPath
        On Error GoTo ExportFailed
        ' The workbook is a copy of temp.xlsx from the startup folder, so that file must exist and
        ' must have a sheet named sheet1.
        FileCopy(strPath & "\temp.xlsx", cdSave.FileName)
        Dim tp As New DateTimePicker
        Dim tp2 As New DateTimePicker
        tp.Value = Now
        Dim xls As Microsoft.Office.Interop.Excel.Application = CreateObject("Excel.Application")
        Dim xlbook As Microsoft.Office.Interop.Excel.Workbook = xls.Workbooks.Open(cdSave.FileName)
        xls.Visible = False 'True操作时可见，False不可见
        Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet = xlbook.Worksheets("sheet1")


        ''设置表头
        xlsheet.Cells(1, 4) = "软件清空手持机数据和金额记录"
        xlsheet.Cells(3, 1) = "序号"
        xlsheet.Cells(3, 2) = "车场名称"
        xlsheet.Cells(3, 3) = "手持机号"
        xlsheet.Cells(3, 4) = "首笔数据时间"
        xlsheet.Cells(3, 5) = "末笔数据时间"
        xlsheet.Cells(3, 6) = "清空时间"
        xlsheet.Cells(3, 7) = "总金额"
        xlsheet.Cells(3, 8) = "收费笔数"
        xlsheet.Cells(3, 9) = "刷卡次数"

        ''写入数据到Excel
        Dim i As Integer
        Dim j As Integer
        Dim intXH As Integer = 0
        For i = 1 To dgvData.RowCount Step 1
            intXH += 1
            ' Sheet column 1 holds a running number and grid column j-1 goes to sheet column j+1;
            ' grid row i-1 lands on sheet row i+3, so the first record sits on row 4 under the
            ' header row 3.
            For j = 0 To dgvData.ColumnCount Step 1
                If j = 0 Then
                    xlsheet.Cells(i + 3, j + 1) = intXH
                Else
                    xlsheet.Cells(i + 3, j + 1) = dgvData.Item(j - 1, i - 1).Value.ToString
                End If
            Next
        Next

        ' Drops the last character of lblNums, e.g. "12 条" leaves "12 ", giving 12 rows for the
        ' border and alignment ranges.
        Dim intNum As Integer = Mid(lblNums.Text, 1, lblNums.Text.Length - 1)
        ''格式化工作表
        With xls
            .Range(.Cells(1, 4), .Cells(1, 4)).Font.Bold = True    '加粗
            .Range(.Cells(1, 4), .Cells(1, 4)).Font.Size = 18    '设置大小
            .Range(.Cells(3, 1), .Cells(3, 9)).Font.Bold = True    '加粗

            ''画刻度线，设置边框宽度
            .Range(.Cells(3, 1), .Cells(intNum + 3, 9)).Borders.LineStyle = 1

            .Range("a1", "a1").ColumnWidth = 6
            .Range("b1", "b1").ColumnWidth = 20
            .Range("c1", "c1").ColumnWidth = 10
            .Range("d1", "d1").ColumnWidth = 18
            .Range("e1", "e1").ColumnWidth = 18
            .Range("f1", "f1").ColumnWidth = 18
            .Range("g1", "g1").ColumnWidth = 10
            .Range("h1", "h1").ColumnWidth = 10
            .Range("i1", "i1").ColumnWidth = 10

            .Range(.Cells(1, 1), .Cells(intNum + 3, 9)).HorizontalAlignment = 3 '设置数据居中
        End With

        ' Close(True) saves the filled copy at the chosen path before Excel quits.
        xlbook.Close(True)
        xls.Quit()
        xls = Nothing
        tp2.Value = Now
        Dim ts1 As TimeSpan = tp2.Value - tp.Value
        Me.Cursor = Cursors.Default
        MsgBox("数据导出到EXCEL成功！共耗时：" & Format(ts1.TotalSeconds, "0.00") & "秒" + vbCrLf + "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        ' On failure the workbook is closed without saving and Excel is shut down.
        If xlbook IsNot Nothing Then xlbook.Close(False)
        If xls IsNot Nothing Then xls.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    Private Sub txtTime_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.TextChanged
        ' The delete menu is attached only after a clearing time has been picked from the grid.
        If txtTime.Text = "" Then
            dgvData.ContextMenuStrip = Nothing
        Else
            dgvData.ContextMenuStrip = Cmenu
        End If
    End Sub

    Private Sub tsDelOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelOne.Click
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
        If MsgBox("确认要删除，清除日期为：" & txtTime.Text & "记录？" + vbCrLf + "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "删除数据") = vbNo Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim cnData As New OleDb.OleDbConnection
        Dim cmdData As New OleDb.OleDbCommand
        Dim strPath As String = Application.StartupPath

        cnData.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPath & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        cnData.Open()
        cmdData.Connection = cnData


        cmdData.CommandText = "Delete From ManCls where ClsDateTime=?"
        ' Every row whose ClsDateTime equals this text is removed, whatever its park or handset.
        cmdData.Parameters.AddWithValue("@ClsDateTime", txtTime.Text)
        cmdData.ExecuteNonQuery()
        cnData.Close()
        Me.Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        ' Rerunning the query refreshes the grid and the count after the delete.
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", cnData)
    End Sub

    Private Sub tsDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelAll.Click
        ' Unlike the single delete, the scope here is the current filter set, and with 全部
        ' everywhere and all-time checked the whole table is emptied.
        If MsgBox("本操作将删除全部符合条件的数据，确认删除？" + vbCrLf + "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "删除数据") = vbNo Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim cnData As New OleDb.OleDbConnection
        Dim cmdData As New OleDb.OleDbCommand
        Dim strPath As String = Application.StartupPath

        cnData.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPath & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        cnData.Open()
        cmdData.Connection = cnData


        ' The park, handset and date filters of the query choose the rows removed.
        cmdData.CommandText = "Delete From ManCls"
        If cmbPark.Text <> "全部" Then
            cmdData.CommandText = cmdData.CommandText & " Where ParkNo=?"
            cmdData.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
        End If
        If cmbHand.Text <> "全部" Then
            cmdData.CommandText = cmdData.CommandText & IIf(InStr(cmdData.CommandText, "Where") <> 0, " And", " Where") & " HandNo=?"
            cmdData.Parameters.AddWithValue("@HandNo", cmbHand.Text)
        End If
        If Not optAllTime.Checked Then
            cmdData.CommandText = cmdData.CommandText & IIf(InStr(cmdData.CommandText, "Where") <> 0, " And", " Where") & " (ClsDateTime>=? And ClsDateTime<=?)"
            ' The bounds are built the same way as in cmdQuery, whole days from 00:00:00 to
            ' 23:59:59, so the rows removed are the ones the query would show.
            cmdData.Parameters.AddWithValue("@Time1", Format(dtp1.Value, "yyyy-MM-dd") & " 00:00:00")
            cmdData.Parameters.AddWithValue("@Time2", Format(dtp2.Value, "yyyy-MM-dd") & " 23:59:59")
        End If
        cmdData.ExecuteNonQuery()
        cnData.Close()
        Me.Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        ' Rerunning the query shows what is left after the delete.
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", cnData)
    End Sub

    Private Sub dgvData_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellContentClick
        If dgvData.RowCount = 0 Then Exit Sub
        ' Cell 4 is the 清空时间 column in the query's select order, which tsDelOne uses as its key.
        txtTime.Text = dgvData.SelectedRows(0).Cells(4).Value.ToString
    End Sub

    Private Sub frmTS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize other than minimising snaps the window back to 902 by 621.
        If WindowState <> FormWindowState.Minimized Then
            Me.Height = 621
            Me.Width = 902
        End If
    End Sub

    Private Sub cmbPark_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPark.SelectedIndexChanged
        ' With no park or 全部, the handset list holds only 全部, so no handset filter applies.
        If cmbPark.Text = "" Or cmbPark.Text = "全部" Then
            cmbHand.Items.Clear()
            cmbHand.Items.Add("全部")
            cmbHand.Text = "全部"
            Exit Sub
        End If

        Dim cnData As New OleDb.OleDbConnection
        Dim cmdData As New OleDb.OleDbCommand
        Dim strPath As String = Application.StartupPath

        cnData.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPath & "\\asdpark.mdb"
        cnData.Open()
        cmdData.Connection = cnData


        ' Lists each handset that has records for the chosen park, after a leading 全部 entry.
        cmdData.CommandText = "Select distinct HandNo from mancls where ParkNo=?"
        cmdData.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
        Dim dra As OleDb.OleDbDataReader


        dra = cmdData.ExecuteReader


        cmbHand.Items.Clear()
        cmbHand.Items.Add("全部")
        Do While dra.Read
            cmbHand.Items.Add(dra.Item(0).ToString)
        Loop

        dra.Close()
        cnData.Close()



        ' Resetting to 全部 keeps an earlier park's handset from staying in the filter.
        cmbHand.Text = "全部"

    End Sub
End Class
