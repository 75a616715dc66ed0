' Lets a user browse, count, export and delete duty check-in records from the DutyInOut table of
' an Access database kept in the application's startup folder. On load, GetFormIni fills the card
' list with distinct card numbers. cmdQuery_Click then builds a SELECT from the card and
' time-range options, binds the result to the grid and writes the count of the same rows into
' lblNums. Clicking a row copies its five cells into text boxes, which the single-record delete
' uses as its key, while the bulk delete rebuilds the query's filter. Export fills a copy of a
' template workbook through Excel automation and reads its row count back from lblNums, so a query
' must run first.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Public Class frmDutyInOut
    ''' <summary>
    ''' Set True when the form loads and False once it is disposed, including the dispose that
    ''' follows a failed GetFormIni.
    ''' </summary>
    Public isOpen As Boolean = False
    ''' <summary>
    ''' Shared by GetFormIni and cmdQuery_Click and opened and closed within each call; its
    ''' connection string is set only in GetFormIni, so queries rely on a successful load.
    ''' </summary>
    Dim cn_Duty As New OleDb.OleDbConnection()
    Dim cmd As New OleDb.OleDbCommand()
    Dim dr As OleDbDataReader

    Private Sub frmDutyInOut_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        isOpen = False
    End Sub

    Private Sub frmDutyInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bOK As Boolean
        isOpen = True
        bOK = GetFormIni()
        If bOK = False Then
            MsgBox("无法打开数据库文件，请联系系统管理员")
            ' A failed load disposes the form at once, which also runs the Disposed handler and
            ' clears isOpen.
            Me.Dispose()
        End If
    End Sub

    Public Function GetFormIni() As Boolean
        GetFormIni = False
        ' An error, such as a missing database file, closes the connection and returns False.
        On Error GoTo ExitHere

        dtp2.Value = Now()                      '初始化截止时间为当前时间  初始化开始时间为1个月前
        dtp1.Value = dtp2.Value.AddMonths(-1)

        Dim strCurPath As String
        strCurPath = Application.StartupPath

        cn_Duty.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strCurPath & "\\asdpark.mdb"
        cn_Duty.Open()
        cmd.Connection = cn_Duty
        ' Distinct and ordered, so each card number appears once in ascending order; an empty
        ' table leaves the list empty.
        cmd.CommandText = "Select distinct DutyCardNo From DutyInOut order by DutyCardNo"
        dr = cmd.ExecuteReader
        cmbCardList.Items.Clear()
        Do While dr.Read = True
            cmbCardList.Items.Add(dr.GetValue(0))
        Loop
        dr.Close()
        cn_Duty.Close()

        GetFormIni = True
        Exit Function
ExitHere:
        cn_Duty.Close()
        Err.Clear()
    End Function


    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllCard.CheckedChanged
        cmbCardList.Enabled = Not optAllCard.Checked
    End Sub

    Private Sub optAllTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllTime.CheckedChanged
        dtp1.Enabled = Not optAllTime.Checked
        dtp2.Enabled = Not optAllTime.Checked
    End Sub

    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        Dim da As OleDbDataAdapter
        Dim dr As OleDbDataReader
        Dim ds As DataSet
        Dim dt As DataTable '定义一个数据表，用于承载从Command对象向DataSet填充的数据
        Dim dtpBegin, dtpEnd As New DateTimePicker
        Dim strBegin, strEnd As String
        Dim tspUse As TimeSpan
        dtpBegin.Value = Now()              '用于记录查询开始时间
        cmdExport.Enabled = False
        txtDutyCardNo.Text = ""
        txtDutyInTime.Text = ""              '每次查询之前先清空信息显示
        txtDutyOutTime.Text = ""
        txtParkNo.Text = ""
        txtHandNo.Text = ""
        ' Only the one-card option needs a card; with the all-cards option the list is disabled
        ' and not used in the filter.
        If optOneCard.Checked And cmbCardList.Text = "" Then
            MsgBox("请指定需要查询的考勤卡编号")
            Exit Sub
        End If
        If optOneTime.Checked Then                                                         '如果指定时间段，则截止时间要晚于开始时间1天以上
            ' Example: with dtp1 at 10:00 on some day, dtp2 must be 10:00 the next day or later;
            ' the one-month gap set in GetFormIni passes.
            If dtp2.Value < dtp1.Value.AddDays(1) Then
                MsgBox("请指定合法的查询时间。截止日期要晚于开始日期1天以上。")
                Exit Sub
            End If
        End If
        ' Any error jumps to ExitHere, which closes the connection and shows the error.
        ' cmdExport stays disabled because it was disabled above.
        On Error GoTo ExitHere
        cn_Duty.Open()                                                                    '根据用户指定的查询条件，确定查询语句
        ' cmd is reused across queries, so parameters from an earlier run are cleared before any
        ' are added.
        cmd.Parameters.Clear()
        cmd.CommandText = "Select DutyCardNo as 考勤卡编号,DutyInTime as 上班时间,DutyOutTime as 下班时间,ParkNo as 车场编号,HandNo as 手持机编号 From DutyInOut"
        If optAllCard.Checked = False Then
            cmd.CommandText = cmd.CommandText & " Where (DutyCardNo=?)"
            cmd.Parameters.AddWithValue("@DutyCardNo", cmbCardList.SelectedItem)
        End If
        If optOneTime.Checked Then
            ' The range covers whole days, from midnight of dtp1's date to 23:59 of dtp2's date,
            ' with month and day zero-padded (month 3 becomes 03), and it is inserted as string
            ' literals.
            strBegin = dtp1.Value.Year & "-" & Format(dtp1.Value.Month, "00") & "-" & Format(dtp1.Value.Day, "00") & " 00:00"
            strEnd = dtp2.Value.Year & "-" & Format(dtp2.Value.Month, "00") & "-" & Format(dtp2.Value.Day, "00") & " 23:59"
            ' The time condition is joined with Where or And, depending on whether the card filter
            ' already added a Where clause.
            If InStr(cmd.CommandText, "Where") = 0 Then
                cmd.CommandText = cmd.CommandText & " Where (DutyInTime>='" & strBegin & "' and DutyInTime <='" & strEnd & "')"
            Else
                cmd.CommandText = cmd.CommandText & " And (DutyInTime>='" & strBegin & "' and DutyInTime <='" & strEnd & "')"
            End If
        End If

        da = New OleDbDataAdapter
        ds = New DataSet
        dt = New DataTable
        da.SelectCommand = cmd
        ds.Tables.Clear()
        ' cn_Duty is already open, so Fill uses it; the result lands in the DataSet's first table,
        ' which becomes the grid source.
        da.Fill(ds)
        dt = ds.Tables(0)
        dgvDuty.DataSource = dt

        ' Swapping the column list for Count(*) keeps the same Where clause and parameters, so the
        ' count matches the rows just loaded into the grid.
        cmd.CommandText = cmd.CommandText.Replace( _
            "DutyCardNo as 考勤卡编号,DutyInTime as 上班时间,DutyOutTime as 下班时间,ParkNo as 车场编号,HandNo as 手持机编号", _
            "Count(*)")
        dr = cmd.ExecuteReader
        dr.Read()
        ' The label holds the count, a space and one unit character; cmdExport_Click strips that
        ' last character to read the number back.
        lblNums.Text = dr.Item(0) & " 条"
        dr.Close()

        cn_Duty.Close()
        dtpEnd.Value = Now()                                                              '结束时间
        tspUse = dtpEnd.Value - dtpBegin.Value                                            '计算用时（秒）
        lblTime.Text = Format(tspUse.TotalSeconds, "0.00") & " 秒"
        ' Export is enabled only after a complete query, since it reads both the grid and lblNums.
        cmdExport.Enabled = True
        Exit Sub

ExitHere:
        If cn_Duty.State = ConnectionState.Closed Then
        Else
            cn_Duty.Close()
        End If
        ReportFailure(Me, "查询出错", Nothing)
        Err.Clear()
    End Sub

    Private Sub dgvDuty_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDuty.CellClick
        ' With no selected row the detail boxes are cleared, which also removes the context menu
        ' through txtDutyCardNo_TextChanged.
        If dgvDuty.SelectedRows.Count = 0 Then
            txtDutyCardNo.Text = ""
            txtDutyInTime.Text = ""
            txtDutyOutTime.Text = ""
            txtParkNo.Text = ""
            txtHandNo.Text = ""
        Else
            ' Cells 0 to 4 follow the column order of the SELECT in cmdQuery_Click; txtDutyCardNo
            ' and txtDutyInTime later form the delete key.
            txtDutyCardNo.Text = dgvDuty.SelectedRows(0).Cells(0).Value.ToString
            txtDutyInTime.Text = dgvDuty.SelectedRows(0).Cells(1).Value.ToString
            txtDutyOutTime.Text = dgvDuty.SelectedRows(0).Cells(2).Value.ToString
            txtParkNo.Text = dgvDuty.SelectedRows(0).Cells(3).Value.ToString
            txtHandNo.Text = dgvDuty.SelectedRows(0).Cells(4).Value.ToString
        End If
    End Sub

    Private Sub dgvDuty_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDuty.CellContentClick

    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Dim i, j, k, m As Integer
        Dim strFileName As String
        Dim tspUse As TimeSpan
        Dim dtpBegin, dtpEnd As New Windows.Forms.DateTimePicker
        If modSys.isAdmin = False Then
            MsgBox("请首先登录系统，再执行操作。")
            Exit Sub
        End If
        If dgvDuty.RowCount = 0 Then Exit Sub
        ' Clearing FileName first means a cancelled dialog leaves it empty, and the check below
        ' treats that as a cancel.
        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        ' The chosen name must also contain .xls somewhere, compared in lower case.
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower, ".xls") = 0 Then Exit Sub
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        strFileName = Application.StartupPath
        On Error GoTo ExportFailed
        ' The workbook is a copy of temp.xlsx from the startup folder, so sheet1 and its starting
        ' layout come from that template; a missing template jumps to ExportFailed.
        FileCopy(strFileName & "\temp.xlsx", cdSave.FileName)
        dtpBegin.Value = Now()

        Dim exlapp As Excel.Application
        Dim exlbook As Excel.Workbook
        Dim exlsheet As Excel.Worksheet
        exlapp = CreateObject("Excel.Application")
        exlbook = exlapp.Workbooks.Open(cdSave.FileName)
        exlapp.Visible = False
        exlsheet = exlbook.Worksheets("sheet1")

        exlsheet.Cells(1, 4) = "值班考勤记录表"
        exlsheet.Cells(3, 1) = "序号"
        exlsheet.Cells(3, 2) = "考勤卡"
        exlsheet.Cells(3, 3) = "上班时间"
        exlsheet.Cells(3, 4) = "下班时间"
        exlsheet.Cells(3, 5) = "车场编号"
        exlsheet.Cells(3, 6) = "手持机编号"
        m = 0
        ' Grid row i-1 goes to sheet row i+3, below the header in row 3. Column 1 holds the
        ' running number m, and grid column j-1 goes to sheet column j+1, so the first grid cell
        ' lands in row 4, column 2.
        For i = 1 To dgvDuty.RowCount
            m = m + 1
            For j = 0 To dgvDuty.ColumnCount
                If j = 0 Then
                    exlsheet.Cells(i + 3, 1) = m
                Else
                    exlsheet.Cells(i + 3, j + 1) = dgvDuty.Item(j - 1, i - 1).Value.ToString
                End If
            Next
        Next
        ' k is parsed back from lblNums, e.g. "25 条" loses its last character and gives 25, and it
        ' sets the last row that gets borders and alignment at k+3.
        k = CInt(Mid(lblNums.Text, 1, lblNums.Text.Length - 1))
        With exlapp
            .Range(.Cells(1, 4), .Cells(1, 4)).Font.Bold = True                  '表头设置（大小、粗体）
            .Range(.Cells(1, 4), .Cells(1, 4)).Font.Size = 24
            .Range(.Cells(3, 1), .Cells(3, 11)).Font.Bold = True
            .Range(.Cells(3, 1), .Cells(k + 3, 6)).Borders.LineStyle = 1         '给表格加边线
            .Range("a1", "a1").ColumnWidth = 8                                   '设置宽度
            .Range("b1", "b1").ColumnWidth = 10
            .Range("c1", "c1").ColumnWidth = 16
            .Range("d1", "d1").ColumnWidth = 16
            .Range("e1", "e1").ColumnWidth = 28
            .Range("f1", "f1").ColumnWidth = 12
            .Range(.Cells(1, 1), .Cells(k + 3, 6)).HorizontalAlignment = 3       '数据居中
        End With

        ' Closing with True saves into the copied file before Excel quits.
        exlbook.Close(True)
        exlapp.Quit()
        exlapp = Nothing

        dtpEnd.Value = Now()                                                              '结束时间
        tspUse = dtpEnd.Value - dtpBegin.Value                                            '计算用时（秒）
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox("数据导出到EXCEL成功！共耗时：" & Format(tspUse.TotalSeconds, "0.00") & "秒" & vbCrLf & _
               "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        If exlbook IsNot Nothing Then exlbook.Close(False)
        If exlapp IsNot Nothing Then exlapp.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    Private Sub txtDutyCardNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDutyCardNo.TextChanged
        ' The context menu with the delete actions appears only while a record is shown and,
        ' below, only when modSys.isAdmin is set.
        dgvDuty.ContextMenuStrip = IIf(txtDutyCardNo.Text = "", Nothing, Cmenu)
        If modSys.isAdmin = False Then
            dgvDuty.ContextMenuStrip = Nothing
        End If
    End Sub

    Private Sub tsDelOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsDelOne.Click
        Dim strFileName As String
        Dim cn_Del As OleDb.OleDbConnection
        Dim cmdDel As OleDb.OleDbCommand

        ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
        If MsgBox("确认要删除，财务卡号为：" & txtDutyCardNo.Text & ",上班时间为：" & txtDutyInTime.Text & "记录？" & _
                  vbCrLf & "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' A separate connection is opened here, with the same database path as GetFormIni.
        cn_Del = New OleDb.OleDbConnection()
        cmdDel = New OleDb.OleDbCommand()
        strFileName = Application.StartupPath
        cn_Del.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strFileName & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        cn_Del.Open()
        cmdDel.Connection = cn_Del
        ' The card number and check-in time of the clicked row identify the record, and every row
        ' matching both is removed.
        cmdDel.CommandText = "Delete From DutyInOut where DutyCardNo=? And DutyInTime=?"
        cmdDel.Parameters.AddWithValue("@DutyCardNo", txtDutyCardNo.Text)
        cmdDel.Parameters.AddWithValue("@DutyInTime", txtDutyInTime.Text)
        cmdDel.ExecuteNonQuery()
        cn_Del.Close()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        ' Re-running the query refreshes the grid and count with the current filter options.
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", cn_Del)
    End Sub

    Private Sub tsDelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsDelAll.Click
        Dim strFileName As String
        Dim strBegin, strEnd As String
        Dim cn_Del As OleDb.OleDbConnection
        Dim cmdDel As OleDb.OleDbCommand

        If MsgBox("本操作将删除全部符合条件的数据，确认删除？" & _
                  vbCrLf & "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        cn_Del = New OleDb.OleDbConnection()
        cmdDel = New OleDb.OleDbCommand()
        strFileName = Application.StartupPath
        cn_Del.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strFileName & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        cn_Del.Open()
        cmdDel.Connection = cn_Del
        ' The filter is built the same way as in cmdQuery_Click, so with unchanged options it
        ' removes the rows the last query matched; with all cards and all time selected there is
        ' no Where and the whole table is emptied.
        cmdDel.CommandText = "Delete From DutyInOut"
        If optAllCard.Checked = False Then
            cmdDel.CommandText = cmdDel.CommandText & " Where (DutyCardNo=?)"
            cmdDel.Parameters.AddWithValue("@DutyCardNo", cmbCardList.SelectedItem)
        End If
        If optOneTime.Checked Then
            strBegin = dtp1.Value.Year & "-" & Format(dtp1.Value.Month, "00") & "-" & Format(dtp1.Value.Day, "00") & " 00:00"
            strEnd = dtp2.Value.Year & "-" & Format(dtp2.Value.Month, "00") & "-" & Format(dtp2.Value.Day, "00") & " 23:59"
            If InStr(cmdDel.CommandText, "Where") = 0 Then
                cmdDel.CommandText = cmdDel.CommandText & " Where (DutyInTime>='" & strBegin & "' and DutyInTime <='" & strEnd & "')"
            Else
                cmdDel.CommandText = cmdDel.CommandText & " And (DutyInTime>='" & strBegin & "' and DutyInTime <='" & strEnd & "')"
            End If
        End If
        cmdDel.ExecuteNonQuery()
        cn_Del.Close()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", cn_Del)
    End Sub

    Private Sub frmDutyInOut_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize outside the minimized state snaps the form back to its fixed size.
        If Me.WindowState = FormWindowState.Minimized Then        '若最小化，则不再变化
        Else
            Me.Height = 534
            Me.Width = 1036
        End If
    End Sub
End Class
