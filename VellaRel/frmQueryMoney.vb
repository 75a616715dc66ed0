' Queries, exports and deletes records of the QueryMoney table in the Jet database asdpark.mdb in
' the application's startup folder. Loading fills the park list, and picking a park refills the
' handheld list from that park's distinct HandNo values. The query builds its filter from the
' park, handheld and date controls, fills the grid, then reuses the same command as a count(*)
' query for lblNums. Export works only after a query, because it reads the grid and parses
' lblNums. Clicking a grid cell copies that row's keys into the text boxes, which enables the
' context menu whose delete items remove rows and then rerun the query.
Imports System.Data.OleDb

Public Class frmQueryMoney
    ''' <summary>
    ''' Set True both on load and on dispose; this form never sets it back to False.
    ''' </summary>
    Public isOpen As Boolean = False    '是否已经打开过

    Private Sub frmQueryMoney_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        isOpen = True
    End Sub
    Private Sub frmQueryMoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        isOpen = True

        cmbPark.Items.Clear()
        cmbPark.Items.Add("全部")
        ' Items run from index 1 to intParkNums, so index 0 is always the "全部" (all) entry.
        For i As Integer = 1 To modSys.SysInfo.intParkNums
            cmbPark.Items.Add(modSys.SysInfo.ParkName(i))
        Next
        cmbPark.Text = "全部"
        dtp2.Value = Now
        ' The default range is seven calendar days ending today: today the 10th gives the 4th to
        ' the 10th.
        dtp1.Value = dtp2.Value.AddDays(-6)
    End Sub

    Private Sub cmbPark_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPark.SelectedIndexChanged
        ' Without a specific park, the handheld filter offers only the all entry.
        If cmbPark.Text = "" Or cmbPark.Text = "全部" Then
            cmbHand.Items.Clear()
            cmbHand.Items.Add("全部")
            cmbHand.Text = "全部"
        Else
            Dim Conn As New OleDbConnection
            Dim CMD As New OleDbCommand
            Dim STPath = Application.StartupPath
            Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & STPath & "\\asdpark.mdb"
            Conn.Open()
            CMD.Connection = Conn
            ' OleDb binds ? parameters by position, not by name, so the name @ParkNo is only a
            ' label.
            CMD.CommandText = "Select distinct HandNo from QueryMoney where ParkNo=?"
            CMD.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
            Dim mdr As OleDbDataReader
            mdr = CMD.ExecuteReader()
            cmbHand.Items.Clear()
            cmbHand.Items.Add("全部")
            While (mdr.Read())
                cmbHand.Items.Add(mdr.Item(0).ToString)
            End While

            mdr.Close()
            Conn.Close()
            ' Resetting to all keeps a handheld number from a previously chosen park out of the
            ' next query.
            cmbHand.Text = "全部"
        End If
    End Sub

    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        ' The date order is checked only when a date range is used.
        If optAllTime.Checked = False Then
            If dtp1.Value > dtp2.Value Then
                MsgBox("截止时间不能晚于开始时间。")
                Exit Sub
            End If
        End If


        Dim Conn As New OleDbConnection
        Dim CMD As New OleDbCommand
        Dim STPath = Application.StartupPath
        ' These pickers serve only as timestamps for timing the query.
        Dim asdTime1 As New DateTimePicker
        Dim asdTime2 As New DateTimePicker
        asdTime1.Value = Now

        Dim str1 As String, str2 As String

        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & STPath & "\\asdpark.mdb"
        ' Any error from here on jumps to QueryFailed, which hands the open connection to
        ' ReportFailure.
        On Error GoTo QueryFailed
        Conn.Open()
        CMD.Connection = Conn
        CMD.CommandText = "Select ParkNo as 车场号, HandNo as 手持机号,QueryTime as 查询时间,Pmoney as 收费总额,PNums as 收费笔数,QTime1 as 开始时间,QTime2 as 截止时间 from QueryMoney"
        ' Each filter adds Where if none exists yet, otherwise And, and its parameters are added
        ' in the same order as the ? marks: park, handheld, start, end.
        If cmbPark.Text <> "全部" Then
            CMD.CommandText = CMD.CommandText & " Where ParkNo=?"
            CMD.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
        End If
        If cmbHand.Text <> "全部" Then
            If InStr(CMD.CommandText, "Where") <> 0 Then
                CMD.CommandText = CMD.CommandText & " And HandNo=?"
            Else
                CMD.CommandText = CMD.CommandText & " Where HandNo=?"
            End If
            CMD.Parameters.AddWithValue("@HandNo", cmbHand.Text)
        End If
        If optAllTime.Checked = False Then

            ' The bounds are text such as "yyyy-03-04 00:00:00" and "... 23:59:59", so the whole
            ' end day is included.
            str1 = dtp1.Value.Year & "-" & Format(dtp1.Value.Month, "00") _
            & "-" & Format(dtp1.Value.Day, "00") & " " & "00:00:00"
            str2 = dtp2.Value.Year & "-" & Format(dtp2.Value.Month, "00") _
            & "-" & Format(dtp2.Value.Day, "00") & " " & "23:59:59"

            If InStr(CMD.CommandText, "Where") <> 0 Then
                CMD.CommandText = CMD.CommandText & " And (QueryTime>=?" _
                & " And QueryTime<=?)"
            Else
                CMD.CommandText = CMD.CommandText & " Where (QueryTime>=?" _
                & " And QueryTime<=?)"
            End If
            CMD.Parameters.AddWithValue("@QTime1", str1)
            CMD.Parameters.AddWithValue("@QTime2", str2)

        End If
        CMD.CommandText = CMD.CommandText & " Order by QueryTime desc"

        Dim DA As New OleDbDataAdapter
        Dim DS As New DataSet
        Dim DT As New DataTable
        DA.SelectCommand = CMD
        DS.Tables.Clear()
        ' The grid binds to the first table of the filled DataSet.
        DA.Fill(DS)
        DT = DS.Tables(0)
        dgvData.DataSource = DT

        ' The search text must stay identical to the column list set above. This turns the same
        ' filtered query, with its parameters, into a count that matches the grid.
        CMD.CommandText = CMD.CommandText.Replace("ParkNo as 车场号, HandNo as 手持机号,QueryTime as 查询时间,Pmoney as 收费总额,PNums as 收费笔数,QTime1 as 开始时间,QTime2 as 截止时间", "count(*)")
        CMD.CommandText = CMD.CommandText.Replace(" Order by QueryTime desc", "")
        Dim mdr As OleDbDataReader
        mdr = CMD.ExecuteReader
        mdr.Read()
        ' The label ends in " 条", and export parses this text back into a number, so keep that
        ' format.
        lblNums.Text = mdr(0) & " 条"
        mdr.Close()
        Conn.Close()
        Dim asdTime2v As TimeSpan
        asdTime2.Value = Now
        asdTime2v = asdTime2.Value - asdTime1.Value
        lblTime.Text = Format(asdTime2v.TotalSeconds, "0.00") & " 秒"
        ' Export stays unavailable until a query has succeeded.
        cmdExport.Enabled = True
        Exit Sub
QueryFailed:
        ReportFailure(Me, "查询出错", Conn)
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ' Export requires a logged-in user.
        If isAdmin = False Then
            MsgBox("请首先登录系统，再执行操作。")
            Exit Sub
        End If

        If dgvData.RowCount = 0 Then Exit Sub

        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        ' The name must contain ".xls" in any letter case. Cancelling leaves FileName empty and
        ' exits here.
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower, ".xls") = 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor


        Dim STPath = Application.StartupPath

        On Error GoTo ExportFailed
        ' The template temp.xlsx from the startup folder is copied to the chosen name, and that
        ' copy is then opened and filled.
        FileCopy(STPath & "\temp.xlsx", cdSave.FileName)

        Dim asdTime1 As New DateTimePicker
        Dim asdTime2 As New DateTimePicker
        asdTime1.Value = Now

        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet
        xlApp = CreateObject("Excel.Application")
        xlBook = xlApp.Workbooks.Open(cdSave.FileName)

        xlApp.Visible = False
        xlSheet = xlBook.Worksheets("sheet1")

        xlSheet.Cells(1, 5) = "手持机查询某时段收费情况"
        xlSheet.Cells(3, 1) = "序号"
        xlSheet.Cells(3, 2) = "车场名称"
        xlSheet.Cells(3, 3) = "手持机号"
        xlSheet.Cells(3, 4) = "查询时间"
        xlSheet.Cells(3, 5) = "收费总额"
        xlSheet.Cells(3, 6) = "收费笔数"
        xlSheet.Cells(3, 7) = "开始时间"
        xlSheet.Cells(3, 8) = "截止时间"


        Dim Line1 As Integer = 0
        ' Grid row i-1 goes to sheet row i+3, below the header on row 3. Sheet column 1 holds a
        ' running serial, and grid column j-1 goes to sheet column j+1: grid row 0, column 0 lands
        ' in cell (4,2).
        For i As Integer = 1 To dgvData.RowCount
            Line1 = Line1 + 1
            For j As Integer = 0 To dgvData.ColumnCount
                If j = 0 Then
                    xlSheet.Cells(i + 3, j + 1) = Line1
                Else
                    xlSheet.Cells(i + 3, j + 1) = dgvData(j - 1, i - 1).Value.ToString
                End If
            Next
        Next

        Dim lineNums As Integer
        ' Cutting the last character off "12 条" leaves "12 ", which converts to 12, the row count
        ' used for borders and alignment.
        lineNums = Mid(lblNums.Text, 1, lblNums.Text.Length - 1)

        '显示设置
        With xlApp
            .Range(.Cells(1, 5), .Cells(1, 5)).Font.Bold = True
            .Range(.Cells(1, 5), .Cells(1, 5)).Font.Size = 18
            .Range(.Cells(3, 1), .Cells(3, 8)).Font.Bold = True
            ' Borders span the header row 3 through the last data row, columns A to H.
            .Range(.Cells(3, 1), .Cells(lineNums + 3, 8)).Borders.LineStyle = 1
            .Range("a1", "a1").ColumnWidth = 6
            .Range("b1", "b1").ColumnWidth = 20
            .Range("c1", "c1").ColumnWidth = 10
            .Range("d1", "d1").ColumnWidth = 18
            .Range("e1", "e1").ColumnWidth = 10
            .Range("f1", "f1").ColumnWidth = 10
            .Range("g1", "g1").ColumnWidth = 18
            .Range("h1", "h1").ColumnWidth = 18
            .Range(.Cells(1, 1), .Cells(lineNums + 3, 8)).HorizontalAlignment = 3
        End With

        ' Closing with True saves into the copied file, and Quit ends the Excel instance.
        xlBook.Close(True)
        xlApp.Quit()
        xlApp = Nothing

        asdTime2.Value = Now
        Dim ts As TimeSpan = asdTime2.Value - asdTime1.Value
        Me.Cursor = Cursors.Default
        MsgBox("数据导出到EXCEL成功！共耗时：" & Format(ts.TotalSeconds, "0.00") & "秒" & vbCrLf & "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        ' On failure the workbook is closed without saving before the error is reported.
        If xlBook IsNot Nothing Then xlBook.Close(False)
        If xlApp IsNot Nothing Then xlApp.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        ' Disposing closes the form and raises the Disposed handler above.
        Me.Dispose()
    End Sub

    Private Sub dgvData_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellContentClick
        If dgvData.RowCount = 0 Then Exit Sub
        ' Cells 2, 0 and 1 are QueryTime, ParkNo and HandNo, following the column order of the
        ' query's select list.
        txtTime.Text = dgvData.SelectedRows(0).Cells(2).Value.ToString
        txtPark.Text = dgvData.SelectedRows(0).Cells(0).Value.ToString
        txtHand.Text = dgvData.SelectedRows(0).Cells(1).Value.ToString
    End Sub

    Private Sub txtTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTime.TextChanged
        ' The delete menu is offered only after a record has been picked.
        If txtTime.Text = "" Then
            dgvData.ContextMenuStrip = Nothing
        Else
            dgvData.ContextMenuStrip = Cmenu
        End If
    End Sub

    Private Sub tsDelOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelOne.Click

        If MsgBox("确认要删除，车场：" & txtPark.Text & "，手持机：" & txtHand.Text & vbCrLf _
                  & "查询时间为：" & txtTime.Text & "的记录？" & vbCrLf _
                  & "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim Conn As New OleDbConnection
        Dim CMD As New OleDbCommand
        Dim STPath = Application.StartupPath
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & STPath & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        Conn.Open()
        CMD.Connection = Conn
        ' All rows matching the same time, park and handheld are removed together.
        CMD.CommandText = "Delete From QueryMoney where QueryTime=? And ParkNo=? And HandNo=?"
        CMD.Parameters.AddWithValue("@QueryTime", txtTime.Text)
        CMD.Parameters.AddWithValue("@ParkNo", txtPark.Text)
        CMD.Parameters.AddWithValue("@HandNo", txtHand.Text)

        CMD.ExecuteNonQuery()
        Conn.Close()
        Me.Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")

        ' The query reruns with the current filters to refresh the grid and the count.
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", Conn)
    End Sub

    Private Sub tsDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelAll.Click

        If MsgBox("确认要删除所有的记录？" & vbCrLf _
                  & "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim Conn As New OleDbConnection
        Dim CMD As New OleDbCommand
        Dim STPath = Application.StartupPath
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & STPath & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        Conn.Open()
        CMD.Connection = Conn
        ' Only the park and handheld selections filter this delete. The date range is ignored, so
        ' rows outside the displayed dates are deleted too.
        CMD.CommandText = "Delete From QueryMoney"
        If cmbPark.Text <> "全部" Then
            CMD.CommandText = CMD.CommandText & " Where ParkNo=?"
            CMD.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
        End If
        If cmbHand.Text <> "全部" Then
            If InStr(CMD.CommandText, "Where") <> 0 Then
                CMD.CommandText = CMD.CommandText & " And HandNo=?"
            Else
                CMD.CommandText = CMD.CommandText & " Where HandNo=?"
            End If
            CMD.Parameters.AddWithValue("@HandNo", cmbHand.Text)
        End If
        CMD.ExecuteNonQuery()
        Conn.Close()
        Me.Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")

        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", Conn)
    End Sub
End Class
