' Lists, exports and deletes rows of the NoCheck table in the Access database asdpark.mdb in the
' startup folder. Loading fills the park list, and picking a park fills the handheld list with
' that park's distinct HandNo values. Query builds a parameterized SELECT from the park, handheld
' and optional day-range filters, binds it to the grid, then reruns the same command as count(*)
' for the total label. Export copies a template workbook and fills it through Excel automation,
' sizing its borders from that count label. A clicked row's keys land in the text boxes, which
' enable the context menu whose single-row and filtered deletes both rerun the query.
Imports System.Data.OleDb
Public Class frmNoCheck
    ''' <summary>
    ''' Set True on Load and False on Disposed, so it tells whether this instance is loaded and not
    ''' yet disposed.
    ''' </summary>
    Public isOpen As Boolean = False

    Private Sub frmNoCheck_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        isOpen = False
    End Sub

    Private Sub frmNoCheck_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        isOpen = True

        cmbPark.Items.Clear()
        cmbPark.Items.Add("全部")
        Dim i As Integer = 0
        ' Park names are read from index 1 through intParkNums, after the leading "all" entry.
        For i = 1 To SysInfo.intParkNums
            cmbPark.Items.Add(SysInfo.ParkName(i))
        Next
        cmbPark.Text = "全部"
        dtp2.Value = Now()
        ' Default range is seven calendar days ending today, since today and the six days before
        ' are both included.
        dtp1.Value = dtp2.Value.AddDays(-6)
    End Sub

    Private Sub cmbPark_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPark.SelectedIndexChanged
        ' An empty or "all" park leaves the handheld list with only its "all" entry, because
        ' handheld numbers are only listed per park.
        If cmbPark.Text = "" Or cmbPark.Text = "全部" Then
            cmbHand.Items.Clear()
            cmbHand.Items.Add("全部")
            cmbHand.Text = "全部"

            Exit Sub
        End If

        Dim Cmd As New OleDbCommand
        Dim Conn As New OleDbConnection
        Dim Reader As OleDbDataReader
        Dim strPath As String

        strPath = Application.StartupPath
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPath & "\\asdpark.mdb"
        Conn.Open()

        Cmd.Connection = Conn
        Cmd.CommandText = "Select distinct HandNo from NoCheck where ParkNo=?"
        ' OLE DB uses positional "?" markers, so this single value binds to ParkNo.
        Cmd.Parameters.AddWithValue("?", cmbPark.Text)
        Reader = Cmd.ExecuteReader
        cmbHand.Items.Clear()
        cmbHand.Items.Add("全部")
        While (Reader.Read())
            cmbHand.Items.Add(Reader(0).ToString)
        End While
        Reader.Close()
        Conn.Close()
        cmbHand.Text = "全部"
    End Sub

    Private Sub cmdQuery_Click(sender As System.Object, e As System.EventArgs) Handles cmdQuery.Click
        If optAllTime.Checked = False Then
            ' The dates are only compared when a range is in use; with the all-time option on,
            ' both pickers are ignored.
            If dtp1.Value > dtp2.Value Then
                MsgBox("截止时间不能晚于开始时间。")

                Exit Sub
            End If
        End If

        Dim Cmd As New OleDbCommand
        Dim Conn As New OleDbConnection
        Dim Reader As OleDbDataReader
        Dim strPath As String, DA As OleDbDataAdapter, DS As DataSet, DT As DataTable
        Dim tsTime As TimeSpan
        ' The pickers are never shown; they only hold the start and end timestamps for the
        ' elapsed-time label.
        Dim dtpBeg As New DateTimePicker, dtpEnd As New DateTimePicker

        strPath = Application.StartupPath
        dtpBeg.Value = Now()
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPath & "\\asdpark.mdb"
        ' From here any runtime error jumps to QueryFailed, which hands the connection to
        ' ReportFailure.
        On Error GoTo QueryFailed
        Conn.Open()

        Cmd.Connection = Conn
        Cmd.CommandText = "Select ParkNo as 车场号, HandNo as 手持机号,QueryTime as 查询时间,Nums as 未刷卡次数 from NoCheck"
        If cmbPark.Text <> "全部" Then
            Cmd.CommandText = Cmd.CommandText & " Where ParkNo=?"
            Cmd.Parameters.AddWithValue("?", cmbPark.Text)
        End If
        If cmbHand.Text <> "全部" Then
            ' Checking for "Where" decides whether this filter starts the clause or joins an
            ' existing one. Each parameter is added in the same order as its "?" because binding
            ' is positional.
            If InStr(Cmd.CommandText, "Where") <> 0 Then
                Cmd.CommandText = Cmd.CommandText & " And HandNo=?"
            Else
                Cmd.CommandText = Cmd.CommandText & " Where HandNo=?"
            End If
            Cmd.Parameters.AddWithValue("?", cmbHand.Text)
        End If
        If optAllTime.Checked = False Then
            Dim strTime1 As String, strTime2 As String

            ' The range covers whole days: the first day from 00:00:00 to the last day at
            ' 23:59:59, passed as text in year-month-day form.
            strTime1 = dtp1.Value.Year & "-" & Format(dtp1.Value.Month, "00") & "-" & Format(dtp1.Value.Day, "00") & " 00:00:00"
            strTime2 = dtp2.Value.Year & "-" & Format(dtp2.Value.Month, "00") & "-" & Format(dtp2.Value.Day, "00") & " 23:59:59"

            If InStr(Cmd.CommandText, "Where") <> 0 Then
                Cmd.CommandText = Cmd.CommandText & " And (QueryTime>=? And QueryTime<=?)"
            Else
                Cmd.CommandText = Cmd.CommandText & " Where (QueryTime>=? And QueryTime<=?)"
            End If
            Cmd.Parameters.AddWithValue("?", strTime1)
            Cmd.Parameters.AddWithValue("?", strTime2)
        End If
        Cmd.CommandText = Cmd.CommandText & " Order by QueryTime desc"

        DA = New OleDbDataAdapter
        DS = New DataSet
        DT = New DataTable

        DA.SelectCommand = Cmd
        DS.Tables.Clear()
        DA.Fill(DS)
        DT = DS.Tables(0)
        dgvData.DataSource = DT
        ' The column list is swapped for count(*) while the Where clause and parameters stay, so
        ' the count uses the same filters as the grid. Order by is dropped because the count
        ' returns one row.
        Cmd.CommandText = Cmd.CommandText.Replace("ParkNo as 车场号, HandNo as 手持机号,QueryTime as 查询时间,Nums as 未刷卡次数", "count(*)")
        Cmd.CommandText = Cmd.CommandText.Replace(" Order by QueryTime desc", "")
        Reader = Cmd.ExecuteReader
        Reader.Read()
        ' The label ends with one character after the number; export later strips that character
        ' to recover the row count.
        lblNums.Text = Reader(0) & " 条"
        Reader.Close()
        Conn.Close()
        dtpEnd.Value = Now()
        tsTime = dtpEnd.Value - dtpBeg.Value
        lblTime.Text = Format(tsTime.TotalSeconds, "0.00") & " 秒"
        ' Export is only enabled after a query has succeeded.
        cmdExport.Enabled = True
        Exit Sub
QueryFailed:
        ReportFailure(Me, "查询出错", Conn)
    End Sub

    Private Sub cmdExport_Click(sender As System.Object, e As System.EventArgs) Handles cmdExport.Click
        If isAdmin = False Then
            MsgBox("请首先登录系统，再执行操作。")

            Exit Sub
        End If
        If dgvData.RowCount = 0 Then
            Exit Sub
        End If

        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        ' Cancelling leaves the name empty; a name without ".xls" is also rejected.
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower, ".xls") = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim strPath As String

        strPath = Application.StartupPath
        On Error GoTo ExportFailed
        ' The template temp.xlsx in the startup folder is copied to the chosen path, and that copy
        ' is opened and filled, so its layout and a sheet named "sheet1" come from the template.
        FileCopy(strPath & "\temp.xlsx", cdSave.FileName)

        Dim dtpBeg As New DateTimePicker, dtpEnd As New DateTimePicker

        dtpBeg.Value = Now()
        Dim myExcel As Microsoft.Office.Interop.Excel.Application
        Dim workBooks As Microsoft.Office.Interop.Excel.Workbook
        Dim workSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim Count As Integer = 0
        myExcel = CreateObject("Excel.Application")
        workBooks = myExcel.Workbooks.Open(cdSave.FileName)
        myExcel.Visible = False
        workSheet = workBooks.Worksheets("sheet1")

        workSheet.Cells(1, 3) = "进出车未刷卡次数"

        workSheet.Cells(3, 1) = "序号"
        workSheet.Cells(3, 2) = "车场名称"
        workSheet.Cells(3, 3) = "手持机号"
        workSheet.Cells(3, 4) = "查询时间"
        workSheet.Cells(3, 5) = "未刷卡次数"

        Dim i As Integer
        Dim j As Integer
        Dim intRows As Integer

        Count = 0
        For i = 1 To dgvData.RowCount
            Count = Count + 1
            ' Column 0 holds a running serial number, and columns 1 and up take grid columns j-1,
            ' so the sheet shows serial, park, handheld, time and count in data rows starting at
            ' row 4.
            For j = 0 To dgvData.ColumnCount
                If j = 0 Then
                    workSheet.Cells(i + 3, j + 1) = Count
                Else
                    workSheet.Cells(i + 3, j + 1) = dgvData.Item(j - 1, i - 1).Value.ToString
                End If
            Next
        Next

        ' Removing the last character of a label such as "25 条" leaves "25 ", which converts to
        ' 25. Borders and alignment then span rows 3 through 28.
        intRows = Mid(lblNums.Text, 1, lblNums.Text.Length - 1)

        With myExcel
            .Range(.Cells(1, 3), .Cells(1, 3)).Font.Bold = True
            .Range(.Cells(1, 3), .Cells(1, 3)).Font.Size = 18

            .Range(.Cells(3, 1), .Cells(3, 5)).Font.Bold = True
            .Range(.Cells(3, 1), .Cells(intRows + 3, 5)).Borders.LineStyle = 1
            .Range("a1", "a1").ColumnWidth = 6
            .Range("b1", "b1").ColumnWidth = 20
            .Range("c1", "c1").ColumnWidth = 10
            .Range("d1", "d1").ColumnWidth = 18
            .Range("e1", "e1").ColumnWidth = 18

            .Range(.Cells(1, 1), .Cells(intRows + 3, 5)).HorizontalAlignment = 3
        End With
        workBooks.Close(True)  '关闭工作薄
        myExcel.Quit()          '关闭应用程序
        myExcel = Nothing      '释放.net资源
        dtpEnd.Value = Now()
        Dim tsTime As TimeSpan
        tsTime = dtpEnd.Value - dtpBeg.Value
        Cursor = Cursors.Default

        MsgBox("数据导出到EXCEL成功！共耗时：" & Format(tsTime.TotalSeconds, "0.00") & "秒" & vbNewLine & _
               "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        ' Either object may still be Nothing if the failure came first. The workbook is closed
        ' without saving.
        If workBooks IsNot Nothing Then workBooks.Close(False)
        If myExcel IsNot Nothing Then myExcel.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    Private Sub dgvData_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellContentClick
        If dgvData.RowCount = 0 Then
            txtTime.Text = ""

            Exit Sub
        End If
        ' SelectedRows(0) is read, and the cell indexes follow the query's column order: 0 park, 1
        ' handheld, 2 time.
        txtTime.Text = dgvData.SelectedRows(0).Cells(2).Value.ToString
        txtPark.Text = dgvData.SelectedRows(0).Cells(0).Value.ToString
        txtHand.Text = dgvData.SelectedRows(0).Cells(1).Value.ToString
    End Sub

    Private Sub tsDelOne_Click(sender As System.Object, e As System.EventArgs) Handles tsDelOne.Click
        If MsgBox("确认要删除，车场：" & txtPark.Text & "，手持机：" & txtHand.Text & vbNewLine & _
                  "查询时间为：" & txtTime.Text & "的记录？" & vbNewLine & _
                  "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim strPath As String

        strPath = Application.StartupPath
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPath & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        Conn.Open()

        Cmd.Connection = Conn
        ' All three values must match, so every row sharing that time, park and handheld is
        ' removed together.
        Cmd.CommandText = "Delete From NoCheck where QueryTime=? And ParkNo=?" & " And HandNo=?"
        Cmd.Parameters.AddWithValue("?", txtTime.Text)
        Cmd.Parameters.AddWithValue("?", txtPark.Text)
        Cmd.Parameters.AddWithValue("?", txtHand.Text)
        Cmd.ExecuteNonQuery()
        Conn.Close()

        Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        ' Reruns the query with the current filters so the grid no longer shows the deleted rows.
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", Conn)
    End Sub

    Private Sub txtTime_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTime.TextChanged
        If txtTime.Text = "" Then
            ' The delete menu only appears after a row's values have been copied into the text
            ' boxes.
            dgvData.ContextMenuStrip = Nothing

            Exit Sub
        End If
        dgvData.ContextMenuStrip = Cmenu
    End Sub

    Private Sub tsDelAll_Click(sender As System.Object, e As System.EventArgs) Handles tsDelAll.Click
        If MsgBox("确认要删除所有的记录？" & vbNewLine & _
                  "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim strPath As String

        strPath = Application.StartupPath
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strPath & "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        Conn.Open()

        Cmd.Connection = Conn
        ' Only the park and handheld selections narrow the delete; the date range and all-time
        ' option are not applied, so with both set to "all" the whole table is emptied.
        Cmd.CommandText = "Delete From Nocheck"
        If cmbPark.Text <> "全部" Then
            Cmd.CommandText = Cmd.CommandText & " Where ParkNo=?"
            Cmd.Parameters.AddWithValue("?", cmbPark.Text)
        End If
        If cmbHand.Text <> "全部" Then
            If InStr(Cmd.CommandText, "Where") <> 0 Then
                Cmd.CommandText = Cmd.CommandText & " And HandNo=?"
            Else
                Cmd.CommandText = Cmd.CommandText & " Where HandNo=?"
            End If
            Cmd.Parameters.AddWithValue("?", cmbHand.Text)
        End If
        Cmd.ExecuteNonQuery()
        Conn.Close()

        Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", Conn)
    End Sub
    Private Sub cmdQuit_Click(sender As System.Object, e As System.EventArgs) Handles cmdQuit.Click
        ' Disposing raises Disposed, which clears isOpen.
        Me.Dispose()
    End Sub
End Class
