Imports Microsoft.Office.Interop

Public Class frmQueryCarTime

    ''' <summary>
    ''' Set True on Load and False on Disposed; it is public, so code outside the form can read
    ''' whether this instance is live.
    ''' </summary>
    Public isOpen As Boolean = False

    ''' <summary>
    ''' cmdQuit calls Dispose directly, so the flag is reset here rather than in a closing handler.
    ''' </summary>
    Private Sub frmQueryCarTime_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        isOpen = False
    End Sub

    Private Sub frmQueryCarTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        isOpen = True

        cmbPark.Items.Clear()
        ' "全部" is the no-filter sentinel: the query, delete-all and hand-list code all compare
        ' combo text against it. Parks are then added from index 1 up to SysInfo.intParkNums.
        cmbPark.Items.Add("全部")
        For i = 1 To SysInfo.intParkNums
            cmbPark.Items.Add(SysInfo.ParkName(i))
        Next
        cmbPark.Text = "全部"

        dtp2.Value = Now
        ' With whole-day bounds this gives seven days: if dtp2 is the 10th, dtp1 is the 4th, and
        ' the filter runs from the 4th 00:00:00 to the 10th 23:59:59.
        dtp1.Value = dtp2.Value.AddDays(-6)  '默认为7天。

    End Sub

    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click

        ' Compares the full picker values, time of day included, although the filter built below
        ' uses only their dates.
        If optAllTime.Checked = False Then
            If dtp1.Value > dtp2.Value Then
                MsgBox("截止时间不能晚于开始时间。")
                Exit Sub
            End If
        End If
        Dim sConn As New OleDb.OleDbConnection()
        Dim sComm As New OleDb.OleDbCommand()
        Dim sPath As String = Application.StartupPath

        ' These pickers serve only as holders for the start and end times of the elapsed-time
        ' display.
        Dim tmStart, tmEnd As New DateTimePicker
        tmStart.Value = Now

        sConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + sPath + "\\asdpark.mdb"
        ' Any error from opening, filling or counting jumps to QueryFailed, which passes the
        ' connection to ReportFailure.
        On Error GoTo QueryFailed
        sConn.Open()
        sComm.Connection = sConn
        sComm.CommandText = "Select ParkNo as 车场号, HandNo as 手持机号,QueryTime as 查询时间,CarNo as 被查车牌,QGetTime as 刷卡时间,DataType as 刷卡类型 from QueryCarTime"
        ' Jet OleDb binds "?" placeholders by position, not by name, so the park parameter must be
        ' added before the hand parameter to match their order in the text.
        If cmbPark.Text <> "全部" Then
            sComm.CommandText = sComm.CommandText & " Where ParkNo=?"
            sComm.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
        End If

        If cmbHand.Text <> "全部" Then
            ' The presence of "Where" decides whether the next condition is joined with And or
            ' starts the clause.
            If InStr(sComm.CommandText, "Where") <> 0 Then
                sComm.CommandText = sComm.CommandText & " And HandNo=?"
            Else
                sComm.CommandText = sComm.CommandText & " Where HandNo=?"
            End If
            sComm.Parameters.AddWithValue("@HandNo", cmbHand.Text)
        End If

        If optAllTime.Checked = False Then
            Dim strTime1, strTime2 As String
            ' The range covers whole days, from the first day at 00:00:00 through the last day at
            ' 23:59:59, written as year-MM-dd with the month and day zero-padded.
            strTime1 = dtp1.Value.Year & "-" & Format(dtp1.Value.Month, "00") & "-" & Format(dtp1.Value.Day, "00") & " 00:00:00"
            strTime2 = dtp2.Value.Year & "-" & Format(dtp2.Value.Month, "00") & "-" & Format(dtp2.Value.Day, "00") & " 23:59:59"

            ' The date bounds go into the SQL as quoted literals rather than parameters, so the
            ' positional order of ParkNo and HandNo is unaffected.
            If InStr(sComm.CommandText, "Where") <> 0 Then
                sComm.CommandText = sComm.CommandText & " And (QueryTime>='" & strTime1 & "' And QueryTime<='" & strTime2 & "')"
            Else
                sComm.CommandText = sComm.CommandText & " Where (QueryTime>='" & strTime1 & "' And QueryTime<='" & strTime2 & "')"
            End If
        End If

        sComm.CommandText = sComm.CommandText & " Order by QueryTime desc"
        Dim sAde As New OleDb.OleDbDataAdapter()
        Dim sDs As New DataSet()
        Dim sDt As New DataTable()

        sAde.SelectCommand = sComm

        sDs.Tables.Clear()
        sAde.Fill(sDs)
        ' Fill creates the result table in the empty DataSet, so it is always at index 0.
        sDt = sDs.Tables(0)
        dgvData.DataSource = sDt

        ' 统计下一共有多少条符合条件的记录。
        sComm.CommandText = sComm.CommandText.Replace("ParkNo as 车场号, HandNo as 手持机号,QueryTime as 查询时间,CarNo as 被查车牌,QGetTime as 刷卡时间,DataType as 刷卡类型", "count(*)")
        ' The ordering clause is stripped for the aggregate count.
        sComm.CommandText = sComm.CommandText.Replace(" Order by QueryTime desc", "")
        Dim sDR As OleDb.OleDbDataReader = sComm.ExecuteReader
        sDR.Read()
        ' The export code parses this count back out of the label text.
        lblNums.Text = sDR(0) & " 条"
        sDR.Close()

        sConn.Close()
        tmEnd.Value = Now
        Dim spendTime As New TimeSpan
        spendTime = tmEnd.Value - tmStart.Value
        lblTime.Text = Format(spendTime.TotalSeconds, "0.00") & " 秒"
        ' Export becomes available only after a query has completed.
        cmdExport.Enabled = True
        Exit Sub
QueryFailed:
        ReportFailure(Me, "查询出错", sConn)
    End Sub

    Private Sub cmbPark_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPark.SelectedIndexChanged
        ' An empty park or "全部" leaves the hand list holding only the sentinel.
        If cmbPark.Text = "" Or cmbPark.Text = "全部" Then
            cmbHand.Items.Clear()
            cmbHand.Items.Add("全部")
            cmbHand.Text = "全部"
        Else
            Dim sConn As New OleDb.OleDbConnection()
            Dim sComm As New OleDb.OleDbCommand()
            Dim sPath As String = Application.StartupPath

            sConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + sPath + "\\asdpark.mdb"
            sConn.Open()
            sComm.Connection = sConn
            ' The hand list comes from recorded rows, so a hand appears only if it has at least
            ' one record for that park.
            sComm.CommandText = "Select distinct HandNo from QueryCarTime where ParkNo=?"
            sComm.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
            Dim sDR As OleDb.OleDbDataReader = sComm.ExecuteReader
            cmbHand.Items.Clear()
            cmbHand.Items.Add("全部")
            Do While sDR.Read()
                cmbHand.Items.Add(sDR(0).ToString)
            Loop
            sDR.Close()
            sConn.Close()

            ' Resetting to "全部" after every park change stops a hand chosen under another park
            ' from being applied as a filter.
            cmbHand.Text = "全部"

        End If
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ' isAdmin must be True, meaning the user has logged in, before anything is exported.
        If isAdmin = False Then
            MsgBox("请首先登录系统，再执行操作。")
            Exit Sub
        End If
        If dgvData.RowCount = 0 Then Exit Sub
        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        ' A cancelled dialog leaves FileName empty. Otherwise the name must contain ".xls"
        ' somewhere, in any letter case.
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower, ".xls") = 0 Then Exit Sub
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim sPath As String = Application.StartupPath
        On Error GoTo ExportFailed
        ' The template temp.xlsx is copied to the chosen path and then opened there, so its
        ' formatting carries into the output.
        FileSystem.FileCopy(sPath & "\temp.xlsx", cdSave.FileName)  '复制文件，增加EXCEL模板下载功能。

        Dim dtp1, dtp2 As New DateTimePicker
        dtp1.Value = Now
        Dim objExcel As Excel.Application = CreateObject("Excel.Application")
        Dim objDoc As Excel.Workbook = objExcel.Workbooks.Open(cdSave.FileName)
        objExcel.Visible = False
        Dim objSheet As Excel.Worksheet = objDoc.Worksheets("sheet1")
        ' Layout: title in row 1, column 4; headers in row 3; data from row 4 onward.
        objSheet.Cells(1, 4) = "手持机查询某车最近一次刷卡记录"
        objSheet.Cells(3, 1) = "序号"
        objSheet.Cells(3, 2) = "车场名称"
        objSheet.Cells(3, 3) = "手持机号"
        objSheet.Cells(3, 4) = "查询时间"
        objSheet.Cells(3, 5) = "被查车牌"
        objSheet.Cells(3, 6) = "刷卡时间"
        objSheet.Cells(3, 7) = "刷卡类型"
        Dim intNo As Integer = 0
        For i = 1 To dgvData.RowCount
            intNo = intNo + 1
            ' j runs one past the grid's last column because sheet column 1 holds the serial
            ' number. Grid cell (column j-1, row i-1) lands at sheet (i+3, j+1), so grid row 0,
            ' column 0 (park) goes to cell (4,2).
            For j = 0 To dgvData.ColumnCount
                If j = 0 Then
                    objSheet.Cells(i + 3, j + 1) = intNo  '序号
                Else
                    objSheet.Cells(i + 3, j + 1) = dgvData.Item(j - 1, i - 1).Value.ToString
                End If
            Next
        Next


        Dim intNums As Integer
        ' Drops the label's last character, 条, and converts the rest, such as "123 ", to an
        ' Integer. The border and alignment ranges then run through row intNums+3.
        intNums = Mid(lblNums.Text, 1, lblNums.Text.Length - 1)
        With objExcel
            .Range(.Cells(1, 4), .Cells(1, 4)).Font.Bold = True
            .Range(.Cells(1, 4), .Cells(1, 4)).Font.Size = 18

            .Range(.Cells(3, 1), .Cells(3, 7)).Font.Bold = True
            .Range(.Cells(3, 1), .Cells(intNums + 3, 7)).Borders.LineStyle = 1
            .Range("a1", "a1").ColumnWidth = 6
            .Range("b1", "b1").ColumnWidth = 20
            .Range("c1", "c1").ColumnWidth = 10
            .Range("d1", "d1").ColumnWidth = 18
            .Range("e1", "e1").ColumnWidth = 18
            .Range("f1", "f1").ColumnWidth = 18
            .Range("g1", "g1").ColumnWidth = 10
            .Range("h1", "h1").ColumnWidth = 10
            .Range("i1", "i1").ColumnWidth = 10

            .Range(.Cells(1, 1), .Cells(intNums + 3, 7)).HorizontalAlignment = 3

        End With
        ' True saves the workbook before Excel quits.
        objDoc.Close(True)
        objExcel.Quit()
        objExcel = Nothing

        dtp2.Value = Now

        Dim spendTime As New TimeSpan
        spendTime = dtp2.Value - dtp1.Value
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox("数据导出到EXCEL成功！共耗时：" & Format(spendTime.TotalSeconds, "0.00") & "秒" & vbCrLf & "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        ' On failure the workbook closes unsaved, but the template copy made earlier stays at the
        ' chosen path.
        If objDoc IsNot Nothing Then objDoc.Close(False)
        If objExcel IsNot Nothing Then objExcel.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Dispose()
    End Sub

    Private Sub frmQueryCarTime_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The form keeps a fixed size whenever it is not minimized.
        If WindowState <> FormWindowState.Minimized Then
            Me.Height = 546
            Me.Width = 792
        End If
    End Sub

    Private Sub tsDelOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelOne.Click
        If MsgBox("确认要删除，车场：" & txtPark.Text & "，手持机：" & txtHand.Text & vbCrLf & "查询时间为：" & txtTime.Text & "的记录？" & vbCrLf & "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then Exit Sub
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim sConn As New OleDb.OleDbConnection()
        Dim sComm As New OleDb.OleDbCommand()
        Dim sPath As String = Application.StartupPath

        sConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + sPath + "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        sConn.Open()
        sComm.Connection = sConn
        ' The row is matched by its QueryTime text plus park and hand from the text boxes. Every
        ' row sharing those three values is deleted.
        sComm.CommandText = "Delete From QueryCarTime where QueryTime='" & txtTime.Text & "' And ParkNo=? And HandNo=?"
        sComm.Parameters.AddWithValue("@ParkNo", txtPark.Text)
        sComm.Parameters.AddWithValue("@HandNo", txtHand.Text)
        sComm.ExecuteNonQuery()
        sConn.Close()

        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", sConn)
    End Sub

    Private Sub dgvData_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellContentClick

        If dgvData.RowCount = 0 Then
            txtTime.Text = ""
            Exit Sub
        End If

        ' Cell indexes follow the SELECT order: 0 park, 1 hand, 2 query time. Values are taken
        ' from the first selected row, not from the clicked cell's row.
        txtTime.Text = dgvData.SelectedRows(0).Cells(2).Value.ToString
        txtPark.Text = dgvData.SelectedRows(0).Cells(0).Value.ToString
        txtHand.Text = dgvData.SelectedRows(0).Cells(1).Value.ToString
    End Sub

    Private Sub txtTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTime.TextChanged
        ' The delete context menu is offered only once a row's time has been picked.
        If txtTime.Text = "" Then
            dgvData.ContextMenuStrip = Nothing
        Else
            dgvData.ContextMenuStrip = Cmenu
        End If
    End Sub

    Private Sub tsDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelAll.Click
        If MsgBox("确认要删除所有的记录？" & vbCrLf & "本操作不可还原，请慎重操作。", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "删除数据") = MsgBoxResult.No Then Exit Sub
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim sConn As New OleDb.OleDbConnection()
        Dim sComm As New OleDb.OleDbCommand()
        Dim sPath As String = Application.StartupPath

        sConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + sPath + "\\asdpark.mdb"
        On Error GoTo DeleteFailed
        sConn.Open()
        sComm.Connection = sConn
        sComm.CommandText = "Delete From QueryCarTime"
        ' Only the current park and hand filters apply, not the date range; with both set to "全部"
        ' the whole table is emptied.
        If cmbPark.Text <> "全部" Then
            sComm.CommandText = sComm.CommandText & " Where ParkNo=?"
            sComm.Parameters.AddWithValue("@ParkNo", cmbPark.Text)
        End If

        If cmbHand.Text <> "全部" Then
            If InStr(sComm.CommandText, "Where") <> 0 Then
                sComm.CommandText = sComm.CommandText & " And HandNo=?"
            Else
                sComm.CommandText = sComm.CommandText & " Where HandNo=?"
            End If
            sComm.Parameters.AddWithValue("@HandNo", cmbHand.Text)
        End If

        sComm.ExecuteNonQuery()
        sConn.Close()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", sConn)
    End Sub
End Class
