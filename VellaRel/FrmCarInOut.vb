' Queries, totals, exports and deletes vehicle entry and exit records held in the CarInOut table
' of the asdpark.mdb Access file in the program's start-up folder. The load handler fills the
' filter lists and sets a one-month default range. The query handler builds a parameterised SELECT
' from those filters, binds it to the grid, then reuses the same text as a Count(*) query and sums
' the fee column. Clicking a row copies it into the detail boxes, and the plate box then decides
' whether the grid's context menu is offered; both delete handlers refresh by re-running the
' query. Export writes the grid into a copy of a template workbook through Excel automation.
Imports System.Data.OleDb
Public Class frmCarInOut
    ''' <summary>
    ''' Set on load and cleared on dispose, so code holding this form can tell whether the instance
    ''' is still showing.
    ''' </summary>
    Public isOpen As Boolean = False

    Private Sub frmCarInOut_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        isOpen = False
    End Sub

    ''' <summary>
    ''' Fills the card type, vehicle type and park lists, each headed by 全部, which every handler
    ''' reads as no filter. Vehicle types come from SysInfo.E(0) to E(9), and parks from ParkName(1)
    ''' to ParkName(intParkNums), so park names start at index one.
    ''' </summary>
    Private Sub frmCarInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Me.isOpen = True
        Me.cmbCardType.Items.Clear()
        Me.cmbCardType.Items.Add("全部")
        ' cmbFrom is later put in front of txtCarNoS to build the full plate for the plate filter.
        Me.cmbFrom.Text = "京"
        Me.cmbCardType.Items.Add(SysInfo.strAA)
        Me.cmbCardType.Items.Add(SysInfo.strBD)
        ' 临时卡 is matched by its text in the query and delete handlers, where it stands for any
        ' card type other than strAA and strBD.
        Me.cmbCardType.Items.Add("临时卡")
        Me.cmbCardType.Text = "全部"
        '================================
        Me.cmbCarType.Items.Clear()
        Me.cmbCarType.Items.Add("全部")

        For i = 0 To 9
            Me.cmbCarType.Items.Add(SysInfo.E(i))
        Next
        Me.cmbCarType.Text = "全部"

        Me.cmbPark.Items.Clear()
        Me.cmbPark.Items.Add("全部")
        For i = 1 To SysInfo.intParkNums
            cmbPark.Items.Add(SysInfo.ParkName(i))
        Next i
        Me.cmbPark.Text = "全部"
        '=====================================
        ' 初始状态为查询1月内的数据
        '=====================================
        dtp2.Value = Now()
        ' AddMonths keeps the day of the month where it can, so a run on the 15th starts on the
        ' 15th of the previous month; the time of day held in dtp1 and dtp2 is never read, only
        ' their date parts.
        dtp1.Value = dtp2.Value.AddMonths(-1)
        ' dtp11 and dtp22 supply only the start and end time of day; their date is never read, so
        ' by default the range covers each bounding day from 00:00:00 to 23:59:59.
        dtp11.Value = "2000-01-01 00:00:00"
        dtp22.Value = "2000-01-01 23:59:59"
    End Sub

    ''' <summary>
    ''' Resets the totals and detail boxes before anything else, so a failed or refused query shows
    ''' no totals from the previous result.
    ''' </summary>
    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        dgvDuty.ContextMenuStrip = Nothing
        Me.lblTime.Text = "0.00 秒"
        Me.lblNums.Text = "0 条"
        Me.lblMoney.Text = "0.00 元"
        Me.cmdExport.Enabled = False
        ' Clearing the plate box also fires txtCarNo_TextChanged, which takes the context menu off
        ' the grid until a row is clicked again.
        Me.txtCarNo.Text = ""
        Me.txtCardType.Text = ""
        Me.txtInTime.Text = ""
        Me.txtOutTime.Text = ""
        Me.txtCardNo.Text = ""
        Me.txtMoney.Text = ""
        Me.txtParkNo.Text = ""
        Me.txtHandNo.Text = ""
        Me.txtLongT.Text = ""
        Me.txtLeftMoney.Text = ""
        txtCard.Text = Trim(txtCard.Text)
        ' An empty card number is refused before any database work when the single-card filter is
        ' on.
        If chkOneCard.Checked And txtCard.Text = "" Then
            MsgBox("请指定需要查询的停车卡号")
            Exit Sub
        End If

        '=====检查合法性===============
        If optOneTime.Checked Then
            ' Only the one-period option is checked here. Inside this block the local pickers dtp1
            ' and dtp2 shadow the form's fields, which is why the fields are reached through Me.
            ' The date of each field picker and the time of its time-of-day picker are joined into
            ' text and converted back to a date. For example, the same day from 08:00:00 to
            ' 08:45:00 gives 0.75 hours and is refused.
            Dim dtp1 As New DateTimePicker
            dtp1.Value = Me.dtp1.Value.Date & " " & Me.dtp11.Value.Hour & ":" & Me.dtp11.Value.Minute & ":" & Me.dtp11.Value.Second
            Dim dtp2 As New DateTimePicker
            dtp2.Value = Me.dtp2.Value.Date & " " & Me.dtp22.Value.Hour & ":" & Me.dtp22.Value.Minute & ":" & Me.dtp22.Value.Second
            Dim maxTS As TimeSpan = dtp2.Value - dtp1.Value
            If maxTS.TotalHours < 1 Then
                MsgBox("请指定合法的查询时间。截止时间要晚于开始时间1个小时以上。")
                Exit Sub
            End If
        End If

        ' From here on, any failure jumps to ErrHandle, which closes the connection and shows the
        ' error. The counters stay at their cleared values and export stays disabled.
        On Error GoTo ErrHandle
        ' dtp1y and dtp2y serve only as clocks for the elapsed time shown in lblTime.
        Dim dtp1y, dtp2y As New DateTimePicker
        Dim maxTSy As TimeSpan
        Dim OneAccess As OleDbDataAdapter
        Dim OneCommand As OleDbCommand
        Dim OneConnection As OleDbConnection
        Dim curPath As String

        '=====================================
        dtp1y.Value = Now()

        OneConnection = New OleDbConnection
        OneCommand = New OleDbCommand
        '=================================================
        ' 这里加载数据库路径，根据需要灵活修改
        '=================================================
        curPath = Application.StartupPath()
        OneConnection.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + curPath + "\\" + "asdpark.mdb")

        OneConnection.Open()
        OneCommand.Connection = OneConnection
        ' The order of this select list fixes the grid column indexes that the fee sum (6), the
        ' detail boxes (0 to 11) and the export loop rely on, and this exact list text is searched
        ' for later to turn the query into a count.
        OneCommand.CommandText = "Select CarNo as 车牌,InTime as 进车时间,OutTime as 出车时间,PMintues as 时长,CardType as 车型,CardNo as 停车卡,PMoney as 停车费,ParkNo as 车场号,HandNoIn as 进车手持机,HandNoOut as 出车手持机,leftmoney as 卡余额,DisDate as 卡有效期 From CarInOut"

        '==========================================
        '=== 【卡类型】处理============
        If Me.cmbCardType.Text <> "全部" Then
            ' 临时卡 with a specific vehicle type filters CardType by that vehicle type, while 临时卡
            ' alone excludes both named card types.
            If Me.cmbCardType.Text = "临时卡" Then
                If Me.cmbCarType.Text <> "全部" Then
                    OneCommand.CommandText &= " Where (CardType=?)"
                    OneCommand.Parameters.AddWithValue("?", cmbCarType.Text)
                Else
                    OneCommand.CommandText &= " Where (CardType<>? And cardType <>?)"
                    OneCommand.Parameters.AddWithValue("?", SysInfo.strAA)
                    OneCommand.Parameters.AddWithValue("?", SysInfo.strBD)
                End If
            Else
                OneCommand.CommandText &= " Where (CardType=?)"
                OneCommand.Parameters.AddWithValue("?", cmbCardType.Text)
            End If
        End If
        '=================================
        ' 【指定卡】
        '=================================
        If chkOneCard.Checked Then
            ' Each later filter checks for Where so that the first active filter opens the clause
            ' and the rest join it with And; the base select has no Where of its own.
            If InStr(OneCommand.CommandText, "Where") = 0 Then
                OneCommand.CommandText &= " Where (CardNo=?)"
            Else
                OneCommand.CommandText &= " And (CardNo=?)"
            End If
            OneCommand.Parameters.AddWithValue("?", txtCard.Text)
        End If

        '==========================
        ' 【指定车牌】
        If chkOneCar.Checked Then
            If InStr(OneCommand.CommandText, "Where") = 0 Then
                OneCommand.CommandText &= " Where (CarNo=?)"
            Else
                OneCommand.CommandText &= " And (CarNo=?)"
            End If
            ' The plate is matched as the prefix from cmbFrom joined to the typed remainder, e.g.
            ' 京 followed by the text in txtCarNoS.
            OneCommand.Parameters.AddWithValue("?", Me.cmbFrom.Text & Me.txtCarNoS.Text)
        End If

        ' Any option other than all times applies the range; optOnlyOut picks the exit time column
        ' and every other choice the entry time column.
        If Me.optAllTime.Checked = False Then
            '==========================
            ' 【指定进出时段】
            Dim t1 As String = Me.dtp1.Value.Year & "-" & Format(Me.dtp1.Value.Month, "00") & "-" & Format(Me.dtp1.Value.Day, "00") & " " & Format(Me.dtp11.Value.Hour, "00") & ":" & Format(Me.dtp11.Value.Minute, "00") & ":" & Format(Me.dtp11.Value.Second, "00")
            ' Both bounds are built as zero-padded yyyy-MM-dd HH:mm:ss text from the date pickers
            ' and the time-of-day pickers. Padding keeps text comparison in time order: 09:05:00
            ' sorts before 10:00:00, where unpadded 9:5:0 would not.
            Dim t2 As String = Me.dtp2.Value.Year & "-" & Format(Me.dtp2.Value.Month, "00") & "-" & Format(Me.dtp2.Value.Day, "00") & " " & Format(Me.dtp22.Value.Hour, "00") & ":" & Format(Me.dtp22.Value.Minute, "00") & ":" & Format(Me.dtp22.Value.Second, "00")
            If Me.optOnlyOut.Checked Then
                If InStr(OneCommand.CommandText, "Where") = 0 Then
                    OneCommand.CommandText = OneCommand.CommandText & " Where (outtime>=? And outtime <=?)"
                Else
                    OneCommand.CommandText = OneCommand.CommandText & " And (outtime>=? And outtime <=?)"
                End If
            Else
                If InStr(OneCommand.CommandText, "Where") = 0 Then
                    OneCommand.CommandText = OneCommand.CommandText & " Where (intime>=? And intime <=?)"
                Else
                    OneCommand.CommandText = OneCommand.CommandText & " And (intime>=? And intime <=?)"
                End If
            End If
            OneCommand.Parameters.AddWithValue("?", t1)
            OneCommand.Parameters.AddWithValue("?", t2)
        End If

        '================================
        ' 【车场名称】
        If (cmbPark.Text <> "全部") Then
            ' With a terminal chosen, the terminal column follows the view: the entry terminal
            ' when only entries or only-in records are asked for, the exit terminal otherwise.
            If cmbHand.Text <> "全部" Then
                If Me.optOnlyIn.Checked Or Me.chkOnlyIn.Checked Then
                    If InStr(OneCommand.CommandText, "Where") = 0 Then
                        OneCommand.CommandText = OneCommand.CommandText & " Where (ParkNo=?) And (HandNoIn=?)"
                    Else
                        OneCommand.CommandText = OneCommand.CommandText & " And (ParkNo=?) And (HandNoIn=?)"
                    End If
                Else
                    If InStr(OneCommand.CommandText, "Where") = 0 Then
                        OneCommand.CommandText = OneCommand.CommandText & " Where (ParkNo=?) And (HandNoOut=?)"
                    Else
                        OneCommand.CommandText = OneCommand.CommandText & " And (ParkNo=?) And (HandNoOut=?)"
                    End If
                End If
                OneCommand.Parameters.AddWithValue("?", cmbPark.Text)
                OneCommand.Parameters.AddWithValue("?", cmbHand.Text)
            Else
                If InStr(OneCommand.CommandText, "Where") = 0 Then
                    OneCommand.CommandText = OneCommand.CommandText & " Where (ParkNo=?)"
                Else
                    OneCommand.CommandText = OneCommand.CommandText & " And (ParkNo=?)"
                End If
                OneCommand.Parameters.AddWithValue("?", cmbPark.Text)
            End If
        End If

        ' The only-in filter keeps records whose OutTime holds the text N/A.
        If chkOnlyIn.Checked Then
            If InStr(OneCommand.CommandText, "Where") = 0 Then
                OneCommand.CommandText = OneCommand.CommandText & " Where (OutTime='N/A')"
            Else
                OneCommand.CommandText = OneCommand.CommandText & " And (OutTime='N/A')"
            End If
        End If

        '==========================
        ' 控制出来的顺序
        OneCommand.CommandText &= " Order By ID Desc"

        OneAccess = New OleDbDataAdapter
        Dim OneDataset As New DataSet
        Dim OneDatatable As New DataTable
        OneAccess.SelectCommand = OneCommand
        OneDataset.Tables.Clear()
        ' Fill runs the select on the already open connection and leaves it open for the count
        ' below.
        OneAccess.Fill(OneDataset)
        OneDatatable = OneDataset.Tables(0)
        Me.dgvDuty.DataSource = OneDatatable

        Dim dr As OleDbDataReader
        ' Swapping the select list for Count(*) and dropping the ordering keeps the same Where
        ' text and the same bound parameters, so the count follows the filters of the grid query.
        OneCommand.CommandText = OneCommand.CommandText.Replace("CarNo as 车牌,InTime as 进车时间,OutTime as 出车时间,PMintues as 时长,CardType as 车型,CardNo as 停车卡,PMoney as 停车费,ParkNo as 车场号,HandNoIn as 进车手持机,HandNoOut as 出车手持机,leftmoney as 卡余额,DisDate as 卡有效期", "Count(*)")
        OneCommand.CommandText = OneCommand.CommandText.Replace(" Order By ID Desc", "")

        dr = OneCommand.ExecuteReader
        dr.Read()
        ' The count is shown as, e.g., 123 条; export later parses this label back into a number.
        Me.lblNums.Text = dr(0) & " 条"
        dr.Close()
        OneConnection.Close()
        '======================================
        ' 统计收费金额
        Dim dTemp As Double = 0
        Dim i As Integer = 0
        ' The fee total is summed row by row from grid column 6, the PMoney column. Val reads the
        ' leading number of each cell and gives 0 for text that does not start with one, so cells
        ' 5, 12.5 and blank total 17.50 元.
        For i = 1 To dgvDuty.RowCount
            dTemp = dTemp + Val(dgvDuty.Item(6, i - 1).Value.ToString)
        Next i
        Me.lblMoney.Text = Format(dTemp, "0.00") & " 元"
        '=================================
        dtp2y.Value = Now()
        maxTSy = dtp2y.Value - dtp1y.Value
        Me.lblTime.Text = Format(maxTSy.TotalSeconds, "0.00") & " 秒"
        ' Export is enabled only after a query completes, so it writes the result that was just
        ' shown.
        Me.cmdExport.Enabled = True

        Exit Sub
ErrHandle:
        ' A failure can come before or after the connection opens, so it is closed only when it is
        ' not already closed.
        If OneConnection.State <> ConnectionState.Closed Then OneConnection.Close()
        ReportFailure(Me, "查询出错", Nothing)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies the selected row into the detail boxes by the column positions fixed in the query's
    ''' select list, or clears them all when no row is selected.
    ''' </summary>
    Private Sub dgvDuty_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDuty.CellClick
        If dgvDuty.SelectedRows.Count = 0 Then
            Me.txtCarNo.Text = ""
            Me.txtInTime.Text = ""
            Me.txtOutTime.Text = ""
            Me.txtCardType.Text = ""
            Me.txtCardNo.Text = ""
            Me.txtMoney.Text = ""
            Me.txtParkNo.Text = ""
            Me.txtHandNo.Text = ""
            Me.txtLongT.Text = ""
            Me.txtLeftMoney.Text = ""
            Me.txtDisDate.Text = ""
            ' With no record selected, the context menu is also removed.
            dgvDuty.ContextMenuStrip = Nothing
            Exit Sub
        End If
        Me.txtCarNo.Text = dgvDuty.SelectedRows(0).Cells(0).Value.ToString
        Me.txtInTime.Text = dgvDuty.SelectedRows(0).Cells(1).Value.ToString
        Me.txtOutTime.Text = dgvDuty.SelectedRows(0).Cells(2).Value.ToString
        Me.txtLongT.Text = dgvDuty.SelectedRows(0).Cells(3).Value.ToString
        Me.txtCardType.Text = dgvDuty.SelectedRows(0).Cells(4).Value.ToString
        Me.txtCardNo.Text = dgvDuty.SelectedRows(0).Cells(5).Value.ToString
        Me.txtMoney.Text = dgvDuty.SelectedRows(0).Cells(6).Value.ToString
        Me.txtParkNo.Text = dgvDuty.SelectedRows(0).Cells(7).Value.ToString
        Me.txtHandNo.Text = dgvDuty.SelectedRows(0).Cells(8).Value.ToString & "/" & IIf(dgvDuty.SelectedRows(0).Cells(9).Value.ToString = "", "**", dgvDuty.SelectedRows(0).Cells(9).Value.ToString)
        ' The card balance is formatted to two decimals, so 12.5 shows as 12.50元 and a blank cell
        ' as 0.00元.
        Me.txtLeftMoney.Text = Format(Val(dgvDuty.SelectedRows(0).Cells(10).Value.ToString), "0.00") & "元"
        Me.txtDisDate.Text = dgvDuty.SelectedRows(0).Cells(11).Value.ToString
    End Sub

    ''' <summary>
    ''' Export needs isAdmin and a non-empty grid, then copies temp.xlsx from the start-up folder to
    ''' the chosen path and fills that copy through Excel, so the template's own formatting is kept.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        If isAdmin = False Then
            MsgBox("请首先登录系统，再执行操作。")
            Exit Sub
        End If
        If dgvDuty.RowCount = 0 Then
            Exit Sub
        End If
        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        ' A cancelled dialog leaves FileName empty; a name without .xls in it is refused as well.
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower, ".xls") = 0 Then
            Exit Sub
        End If

        Dim curPath As String
        curPath = Application.StartupPath()
        ' From here any failure jumps to ExportFailed, which closes the workbook unsaved and quits
        ' Excel when they were created.
        On Error GoTo ExportFailed
        FileCopy(curPath & "\" & "temp.xlsx", Me.cdSave.FileName)

        '====================================
        Dim i, j, n As Integer
        Dim dtp1y, dtp2y As New DateTimePicker

        Dim maxTSy As TimeSpan

        Dim oExcel As Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        ' 本日：开始年 & "-" & 开始月 & "-" & 开始日 & " " & 开始小时 & ":" & 开始分钟 & ":" & 开始秒
        ' 截止：截止年 & "-" & 截止月 & "-" & 截止日 & " " & 截止小时 & ":" & 截止分钟 & ":" & 截止秒
        ' 第3行：开始时间，第2列：本日时间 ；截止时间：第9列：截止时间
        ' 第4行：数据条目：第2列：查询到的数据条目；总费用：第9列：费用总值
        ' 空一行，第6行为列标头，开始数据，第7行开始为个体数据 ，第六列头，A列序号
        '=====================================
        dtp1y.Value = Now()

        oExcel = CreateObject("Excel.Application")
        ' The workbook opened is the fresh copy, so saving on close writes straight into the
        ' user's file.
        oBook = oExcel.Workbooks.Open(cdSave.FileName)

        oExcel.Visible = False
        ' The template must contain a sheet named sheet1.
        oSheet = oBook.Worksheets("sheet1")

        oSheet.Cells(1, 6) = "进出车辆数据信息"
        oSheet.Cells(3, 1) = "开始时间"
        ' The leading apostrophe makes Excel keep the start time as text instead of converting it;
        ' seconds are left out here, unlike in the query bounds.
        oSheet.Cells(3, 2) = "'" & Format(Me.dtp1.Value.Year, "") & "-" & Format(Me.dtp1.Value.Month, "00") & "-" & Format(Me.dtp1.Value.Day, "00") & " " & Format(Me.dtp11.Value.Hour, "00") & ":" & Format(Me.dtp11.Value.Minute, "00")
        oSheet.Cells(3, 8) = "截止时间"
        oSheet.Cells(3, 9) = "'" & Format(Me.dtp2.Value.Year, "") & "-" & Format(Me.dtp2.Value.Month, "00") & "-" & Format(Me.dtp2.Value.Day, "00") & " " & Format(Me.dtp22.Value.Hour, "00") & ":" & Format(Me.dtp22.Value.Minute, "00")

        oSheet.Cells(4, 1) = "数据总数"
        oSheet.Cells(4, 2) = Me.lblNums.Text
        oSheet.Cells(4, 8) = "总收费金额"
        oSheet.Cells(4, 9) = Me.lblMoney.Text

        oSheet.Cells(6, 1) = "序号"
        oSheet.Cells(6, 2) = "车牌"
        oSheet.Cells(6, 3) = "进车时间"
        oSheet.Cells(6, 4) = "出车时间"
        oSheet.Cells(6, 5) = "停车分钟"
        oSheet.Cells(6, 6) = "车型"
        oSheet.Cells(6, 7) = "停车卡"
        oSheet.Cells(6, 8) = "停车费"
        oSheet.Cells(6, 9) = "车场名称"
        oSheet.Cells(6, 10) = "进车手持机"
        oSheet.Cells(6, 11) = "出车手持机"
        oSheet.Cells(6, 12) = "卡余额"

        '=====================
        j = 0
        ' Grid row i goes to sheet row i + 6, so the first record lands on row 7 under the headers
        ' on row 6. Sheet column 1 gets the running number j, and sheet column n + 1 gets grid
        ' column n - 1, so grid column 0 lands under the 车牌 header in column 2.
        For i = 1 To dgvDuty.RowCount
            j = j + 1
            For n = 0 To dgvDuty.ColumnCount
                If n = 0 Then
                    oSheet.Cells(i + 6, n + 1) = j
                Else
                    oSheet.Cells(i + 6, n + 1) = dgvDuty.Item(n - 1, i - 1).Value.ToString
                End If
            Next n
        Next i

        ' n is reused for the record count parsed from lblNums by dropping its last character,
        ' e.g. 123 条 becomes 123 with a trailing space, which converts to 123; borders and
        ' centring then cover rows 6 to n + 6.
        n = Mid(Me.lblNums.Text, 1, Me.lblNums.Text.Length - 1)
        '对表格整体进行处理
        With oExcel
            '标题设定
            .Range(.Cells(1, 6), .Cells(1, 6)).Font.Bold = True
            .Range(.Cells(1, 6), .Cells(1, 6)).Font.Size = 24
            ' 第6行列标题采用粗体
            .Range(.Cells(6, 1), .Cells(6, 12)).Font.Bold = True
            ' 加入边框
            .Range(.Cells(6, 1), .Cells(n + 6, 12)).Borders.LineStyle = 1
            ' 设定整体的列宽
            .Range("a1", "a1").ColumnWidth = 8
            .Range("b1", "b1").ColumnWidth = 10
            .Range("c1", "c1").ColumnWidth = 16
            .Range("d1", "d1").ColumnWidth = 16
            .Range("e1", "e1").ColumnWidth = 10
            .Range("f1", "f1").ColumnWidth = 10
            .Range("g1", "g1").ColumnWidth = 10
            .Range("h1", "h1").ColumnWidth = 10
            .Range("i1", "i1").ColumnWidth = 26
            .Range("j1", "j1").ColumnWidth = 11
            .Range("k1", "k1").ColumnWidth = 11
            .Range("l1", "l1").ColumnWidth = 12
            ' 水平整体布局Center
            .Range(.Cells(1, 1), .Cells(n + 6, 12)).HorizontalAlignment = 3
            ' 日期左对齐标记
            .Range(.Cells(3, 2), .Cells(3, 2)).HorizontalAlignment = 1
            .Range(.Cells(3, 8), .Cells(3, 8)).HorizontalAlignment = 1
        End With

        ' Closing with True saves the filled copy, and Quit closes the Excel instance started
        ' above.
        oBook.Close(True)
        oExcel.Quit()
        oExcel = Nothing

        ' The elapsed time runs from just before Excel was started to after it quit.
        dtp2y.Value = Now()
        maxTSy = dtp2y.Value - dtp1y.Value
        MsgBox("数据导出到EXCEL成功！" & "共耗时：" & Format(maxTSy.TotalSeconds, "0.00") & "秒" & vbCrLf & "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        If oBook IsNot Nothing Then oBook.Close(False)
        If oExcel IsNot Nothing Then oExcel.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    Private Sub dgvDuty_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDuty.CellContentClick
    End Sub

    ''' <summary>
    ''' The grid's context menu Cmenu is offered only while a plate is shown in the detail boxes and
    ''' isAdmin is set; every change to the plate box checks this again.
    ''' </summary>
    Private Sub txtCarNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarNo.TextChanged
        Me.dgvDuty.ContextMenuStrip = IIf(txtCarNo.Text = "", Nothing, Cmenu)
        If isAdmin = False Then
            dgvDuty.ContextMenuStrip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Deletes the record shown in the detail boxes, matching it by plate and entry time, or by
    ''' plate and exit time when the entry time is empty, then refreshes by re-running the query.
    ''' </summary>
    Private Sub tsDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelOne.Click
        ' An empty plate box means no record is shown, so nothing is deleted.
        If txtCarNo.Text = "" Then Exit Sub
        If MsgBox("确认要删除，车牌号为：" & txtCarNo.Text & ",进出时间为：" & txtInTime.Text & "记录？" & vbCrLf & "本操作不可还原，请慎重操作。", vbYesNo + vbDefaultButton2, "删除数据") = vbNo Then Exit Sub

        Dim OneConnection As OleDbConnection
        Dim OneCommand As OleDbCommand
        Dim curPath As String
        Me.Cursor = Cursors.WaitCursor
        OneConnection = New OleDbConnection
        OneCommand = New OleDbCommand
        '=================================================
        ' 这里加载数据库路径，根据需要灵活修改
        '=================================================
        curPath = Application.StartupPath()
        OneConnection.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + curPath + "\\" + "asdpark.mdb")

        On Error GoTo DeleteFailed
        OneConnection.Open()
        OneCommand.Connection = OneConnection

        OneCommand.CommandText = "Delete From CarInOut where CarNo=? And InTime=?"
        OneCommand.Parameters.AddWithValue("?", txtCarNo.Text)
        OneCommand.Parameters.AddWithValue("?", txtInTime.Text)
        ' The exit time takes the second parameter's place, so the two markers still line up with
        ' the two values in order.
        If txtInTime.Text = "" Then
            OneCommand.CommandText = "Delete From CarInOut where CarNo=? And OutTime=?"
            OneCommand.Parameters(1).Value = txtOutTime.Text
        End If

        OneCommand.ExecuteNonQuery()
        OneConnection.Close()
        Me.Cursor = Cursors.Default
        MsgBox("删除成功。点击确定按钮刷新显示。")
        ' Re-running the query with the current filters refreshes the grid and clears the detail
        ' boxes.
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", OneConnection)
    End Sub

    ''' <summary>
    ''' Deletes every record matching the current filters, building the same Where clauses as the
    ''' query in the same parameter order. With every list at 全部, no box ticked and all times
    ''' chosen, the statement has no Where and empties the table.
    ''' </summary>
    Private Sub tsDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDelAll.Click

        ' A shown record is still required before the delete can run, even though the statement
        ' does not use it.
        If txtCarNo.Text = "" Then Exit Sub
        If MsgBox("本操作将删除全部符合条件的数据，确认删除？" & vbCrLf & "本操作不可还原，请慎重操作。", vbYesNo + vbDefaultButton2, "删除数据") = vbNo Then Exit Sub

        Dim OneConnection As OleDbConnection
        Dim OneCommand As OleDbCommand
        Dim curPath As String
        OneConnection = New OleDbConnection
        OneCommand = New OleDbCommand
        '=================================================
        ' 这里加载数据库路径，根据需要灵活修改
        '=================================================
        curPath = Application.StartupPath()
        OneConnection.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + curPath + "\\" + "asdpark.mdb")
        On Error GoTo DeleteFailed
        OneConnection.Open()
        OneCommand.Connection = OneConnection
        OneCommand.CommandText = "Delete From CarInOut"
        '==========================
        ' The card type filter follows the query: 临时卡 with a vehicle type matches that type, and
        ' 临时卡 alone matches every record of neither named card type.
        If Me.cmbCardType.Text <> "全部" Then
            If Me.cmbCardType.Text = "临时卡" And Me.cmbCarType.Text = "全部" Then
                OneCommand.CommandText &= " Where (CardType<>? And cardType <>?)"
                OneCommand.Parameters.AddWithValue("?", SysInfo.strAA)
                OneCommand.Parameters.AddWithValue("?", SysInfo.strBD)
            Else
                OneCommand.CommandText &= " Where (CardType=?)"
                OneCommand.Parameters.AddWithValue("?", IIf(Me.cmbCardType.Text = "临时卡", cmbCarType.Text, cmbCardType.Text))
            End If
        End If

        '==============================
        If chkOneCard.Checked Then
            If InStr(OneCommand.CommandText, "Where") = 0 Then
                OneCommand.CommandText &= " Where (CardNo=?)"
            Else
                OneCommand.CommandText &= " And (CardNo=?)"
            End If
            OneCommand.Parameters.AddWithValue("?", txtCard.Text)
        End If
        '==================================


        If chkOneCar.Checked Then
            If InStr(OneCommand.CommandText, "Where") = 0 Then
                OneCommand.CommandText &= " Where (CarNo=?)"
            Else
                OneCommand.CommandText &= " And (CarNo=?)"
            End If
            OneCommand.Parameters.AddWithValue("?", Me.cmbFrom.Text & Me.txtCarNoS.Text)
        End If

        If Me.optAllTime.Checked = False Then

            Dim t1 As String = Me.dtp1.Value.Year & "-" & Format(Me.dtp1.Value.Month, "00") & "-" & Format(Me.dtp1.Value.Day, "00") & " " & Format(Me.dtp11.Value.Hour, "00") & ":" & Format(Me.dtp11.Value.Minute, "00") & ":" & Format(Me.dtp11.Value.Second, "00")
            Dim t2 As String = Me.dtp2.Value.Year & "-" & Format(Me.dtp2.Value.Month, "00") & "-" & Format(Me.dtp2.Value.Day, "00") & " " & Format(Me.dtp22.Value.Hour, "00") & ":" & Format(Me.dtp22.Value.Minute, "00") & ":" & Format(Me.dtp22.Value.Second, "00")


            If Me.optOnlyOut.Checked Then
                If InStr(OneCommand.CommandText, "Where") = 0 Then
                    OneCommand.CommandText = OneCommand.CommandText & " Where (outtime>=? And outtime <=?)"
                Else
                    OneCommand.CommandText = OneCommand.CommandText & " And (outtime>=? And outtime <=?)"
                End If
            Else
                If InStr(OneCommand.CommandText, "Where") = 0 Then
                    OneCommand.CommandText = OneCommand.CommandText & " Where (intime>=? And intime <=?)"
                Else
                    OneCommand.CommandText = OneCommand.CommandText & " And (intime>=? And intime <=?)"
                End If
            End If
            OneCommand.Parameters.AddWithValue("?", t1)
            OneCommand.Parameters.AddWithValue("?", t2)
        End If
        '====================================================================

        If Me.cmbPark.Text <> "全部" Then
            If Me.cmbHand.Text <> "全部" Then
                ' The terminal is matched in the column that the query uses: the entry terminal
                ' for the entry and only-in views, and the exit terminal otherwise.
                Dim strHandColumn As String = IIf(Me.optOnlyIn.Checked Or Me.chkOnlyIn.Checked, "HandNoIn", "HandNoOut")
                If InStr(OneCommand.CommandText, "Where") = 0 Then
                    OneCommand.CommandText = OneCommand.CommandText & " Where (ParkNo=?) And (" & strHandColumn & "=?)"
                Else
                    OneCommand.CommandText = OneCommand.CommandText & " And (ParkNo=?) And (" & strHandColumn & "=?)"
                End If
                OneCommand.Parameters.AddWithValue("?", cmbPark.Text)
                OneCommand.Parameters.AddWithValue("?", cmbHand.Text)
            Else
                If InStr(OneCommand.CommandText, "Where") = 0 Then
                    OneCommand.CommandText = OneCommand.CommandText & " Where (ParkNo=?)"
                Else
                    OneCommand.CommandText = OneCommand.CommandText & " And (ParkNo=?)"
                End If
                OneCommand.Parameters.AddWithValue("?", cmbPark.Text)
            End If
        End If
        '=================================================================================
        If Me.chkOnlyIn.Checked Then
            If InStr(OneCommand.CommandText, "Where") = 0 Then
                OneCommand.CommandText = OneCommand.CommandText & " Where (OutTime='N/A')"
            Else
                OneCommand.CommandText = OneCommand.CommandText & " And (OutTime='N/A')"
            End If
        End If


        ' The refresh that follows shows what is left under the same filters.
        OneCommand.ExecuteNonQuery()
        OneConnection.Close()
        MsgBox("删除成功。点击确定按钮刷新显示。")
        cmdQuery_Click(sender, e)
        Exit Sub
DeleteFailed:
        ReportFailure(Me, "删除出错", OneConnection)
    End Sub

    ''' <summary>
    ''' Rebuilds the terminal list for the chosen park from the distinct entry and exit terminal
    ''' numbers found in its records, headed by 全部.
    ''' </summary>
    Private Sub cmbPark_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPark.SelectedIndexChanged
        ' No park or 全部 leaves only 全部 in the list, so a terminal cannot be chosen without a park.
        If Me.cmbPark.Text = "" Or Me.cmbPark.Text = "全部" Then
            Me.cmbHand.Items.Clear()
            Me.cmbHand.Items.Add("全部")
            Me.cmbHand.Text = "全部"
            Exit Sub
        End If
        Dim OneConnection As OleDbConnection
        Dim OneCommand As OleDbCommand
        Dim dr As OleDbDataReader
        Dim curPath As String


        OneConnection = New OleDbConnection
        OneCommand = New OleDbCommand
        '=================================================
        ' 这里加载数据库路径，根据需要灵活修改
        '=================================================
        curPath = Application.StartupPath
        OneConnection.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & curPath & "\\" & "asdpark.mdb")
        OneConnection.Open()
        OneCommand.Connection = OneConnection
        OneCommand.CommandText = "Select distinct HandNoIn from carinout where ParkNo=?"
        OneCommand.Parameters.AddWithValue("?", cmbPark.Text)
        dr = OneCommand.ExecuteReader()

        cmbHand.Items.Clear()
        cmbHand.Items.Add("全部")
        While dr.Read
            cmbHand.Items.Add(dr(0).ToString)
        End While
        dr.Close()

        ' The ParkNo parameter added above is still bound and is reused by the second select.
        OneCommand.CommandText = "Select distinct HandNoOut from carinout where ParkNo=?"
        dr = OneCommand.ExecuteReader()

        Dim i As Integer = 0
        Dim breaked As Boolean = False
        ' Exit terminals are added only when not already listed, found by a linear search over the
        ' list so far; entries 1, 2 and exits 2, 3 give 全部, 1, 2, 3.
        While dr.Read
            breaked = False
            For i = 1 To cmbHand.Items.Count
                If cmbHand.Items(i - 1).ToString = dr(0).ToString Then
                    breaked = True
                    Exit For
                End If
            Next
            If breaked = False Then
                cmbHand.Items.Add(dr(0).ToString)
            End If

        End While
        dr.Close()
        OneConnection.Close()
        ' Resetting to 全部 means a park change never keeps a terminal chosen for another park.
        cmbHand.Text = "全部"
    End Sub

    ''' <summary>
    ''' The vehicle type filter applies only to 临时卡, so it is enabled just for that choice and reset
    ''' to 全部 on every change.
    ''' </summary>
    Private Sub cmbCardType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCardType.SelectedIndexChanged
        If Me.cmbCardType.Text = "临时卡" Then
            Me.cmbCarType.Enabled = True
            Me.cmbCarType.Text = "全部"
        Else
            Me.cmbCarType.Enabled = False
            Me.cmbCarType.Text = "全部"
        End If
    End Sub

    ''' <summary>
    ''' Holds the form at a fixed size of 1123 by 680 whenever it is resized while not minimized.
    ''' </summary>
    Private Sub frmCarInOut_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        Me.Height = 680
        Me.Width = 1123
    End Sub
End Class
