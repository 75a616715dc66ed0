''' <summary>
''' Shows, for a chosen date range, the PMoney total for each park on each day, read from a Jet
''' database. The results go into a list view and into one chart series per park, followed by a
''' grand-total row, and can then be exported to an Excel workbook copied from a template. Load
''' creates the columns and series in SysInfo park order, and both handlers rely on it: park i sits
''' in subitem 1+i and in series i-1. The query disables export at its start and re-enables it only
''' when it completes. Export reads the list view text, not the database.
''' </summary>
Public Class frmEveryDay

    Public isOpen As Boolean = False

    Private Sub frmEveryDay_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        isOpen = False
    End Sub


    Private Sub frmEveryDay_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        isOpen = True
        ' Clearing first keeps a second load from duplicating columns and series.
        lvPark.Columns.Clear()
        chrPark.Series.Clear()
        lvPark.Columns.Add("ID", 60, HorizontalAlignment.Center)
        lvPark.Columns.Add("日期", 100, HorizontalAlignment.Center)
        Dim i As Integer = 0
        For i = 1 To SysInfo.intParkNums
            lvPark.Columns.Add(SysInfo.ParkName(i), 100, HorizontalAlignment.Center)
            chrPark.Series.Add(SysInfo.ParkName(i))
        Next
        ' The default range is seven days inclusive, from six days ago through today.
        dtpTime2.Value = Now.Date
        dtpTime1.Value = dtpTime2.Value.AddDays(-6)
    End Sub

    Private Sub cmdIti_Click(sender As System.Object, e As System.EventArgs) Handles cmdIti.Click

        Dim cmd As OleDb.OleDbCommand
        Dim conn As OleDb.OleDbConnection
        Dim odrdParkValue As OleDb.OleDbDataReader
        Dim strBasePath As String
        Dim dblParkMoney() As Double
        Dim dblTempValue() As Double
        Dim dblTemp As Double
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim strTempDate As String
        Dim dtpTime As New DateTimePicker
        Dim dtpResult As New DateTimePicker

        dtpTime.Value = Now
        lblNums.Text = "0 条"
        lblTime.Text = "0.00 秒"
        cmdExport.Enabled = False

        ' The start must not be after the end, nor more than 31 days before it. With equal times,
        ' an end of 31 Jan accepts a start of 31 Dec but rejects 30 Dec.
        If dtpTime1.Value > dtpTime2.Value Or dtpTime1.Value < dtpTime2.Value.AddDays(-31) Then
            MsgBox("截止日期必须晚于开始日期,且间隔在31天之内，请重新设置日期范围。")
            Exit Sub
        End If

        conn = New OleDb.OleDbConnection
        cmd = New OleDb.OleDbCommand
        strBasePath = Application.StartupPath
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + strBasePath + "\\asdpark.mdb"
        ' From here on, any error jumps to QueryFailed, which passes the connection to
        ' ReportFailure.
        On Error GoTo QueryFailed
        conn.Open()
        cmd.Connection = conn

        i = 0
        ' The current day is carried as text. CDate converts it back for the loop test against the
        ' end date.
        strTempDate = dtpTime1.Value
        lvPark.Items.Clear()
        For i = 1 To SysInfo.intParkNums
            chrPark.Series(i - 1).Points.Clear()
        Next
        ' Parks are indexed from 1, so element 0 of each array is unused.
        ReDim dblParkMoney(SysInfo.intParkNums)
        ReDim dblTempValue(SysInfo.intParkNums)

        Do While CDate(strTempDate) <= dtpTime2.Value

            For i = 1 To SysInfo.intParkNums
                ' OleDb parameters are positional, so the AddWithValue calls below must follow the
                ' order of the ? markers.
                cmd.CommandText = "Select PMoney From CarInOut where " + _
                    "(OutTime>=?" + " And " + _
                    "OutTime <=?) And ParkNo=?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@TimeFrom", strTempDate + " 00:00")
                cmd.Parameters.AddWithValue("@TimeTo", strTempDate + " 24:00")
                cmd.Parameters.AddWithValue("@ParkNo", SysInfo.ParkName(i))
                odrdParkValue = cmd.ExecuteReader
                ' The sum is reset for each park-day, so a park with no matching rows records 0.
                dblTemp = 0.0
                Do While odrdParkValue.Read
                    dblTemp = dblTemp + odrdParkValue(0)
                Loop
                odrdParkValue.Close()
                dblParkMoney(i) = dblTemp
            Next

            ' Each day becomes one row whose ID is a running count formatted to two digits, so 1
            ' becomes "01".
            lvPark.Items.Add(Format(lvPark.Items.Count + 1, "00"))
            lvPark.Items(lvPark.Items.Count - 1).SubItems.Add(strTempDate)
            For i = 1 To SysInfo.intParkNums
                lvPark.Items(lvPark.Items.Count - 1).SubItems.Add(dblParkMoney(i))

            Next
            ' The day is advanced by loading the text into a fresh picker, adding one day and
            ' storing it back as text.
            dtpResult = New DateTimePicker
            dtpResult.Value = strTempDate
            dtpResult.Value = dtpResult.Value.AddDays(1)
            strTempDate = dtpResult.Value

        Loop
        ' ReDim re-zeroes the totals before they are summed.
        ReDim dblTempValue(SysInfo.intParkNums)
        j = 0
        For j = 1 To SysInfo.intParkNums
            For i = 1 To lvPark.Items.Count
                ' Totals are rebuilt from the list text with Val. Three days showing 10, 0 and 5.5
                ' give 15.5, shown below as 15.50.
                dblTempValue(j) = dblTempValue(j) + Val(lvPark.Items(i - 1).SubItems(1 + j).Text)
            Next
        Next

        ' The total row continues the ID numbering and puts "合计" in the date column.
        lvPark.Items.Add(Format(lvPark.Items.Count + 1, "00"))
        lvPark.Items(lvPark.Items.Count - 1).SubItems.Add("合计")
        For i = 1 To SysInfo.intParkNums
            lvPark.Items(lvPark.Items.Count - 1).SubItems.Add(Format(dblTempValue(i), "0.00"))
        Next

        ' Both arrays are used from index 1. assistY holds each row's date text for the chart's X
        ' values.
        Dim assistX(lvPark.Items.Count) As Double
        Dim assistY(lvPark.Items.Count) As String
        For i = 1 To lvPark.Items.Count
            assistY(i) = lvPark.Items(i - 1).SubItems(1).Text
        Next

        For i = 1 To SysInfo.intParkNums
            ' The loop stops at Count-1, which leaves the total row out of the chart.
            For j = 1 To lvPark.Items.Count - 1
                assistX(j) = Val(lvPark.Items(j - 1).SubItems(1 + i).Text)
                chrPark.Series(i - 1).Points.AddXY(assistY(j), assistX(j))
            Next
        Next

        conn.Close()
        cmdExport.Enabled = True

        ' The count includes the total row, so seven days show "8 条".
        lblNums.Text = lvPark.Items.Count & " 条"
        dtpResult.Value = Now
        Dim ts As TimeSpan = dtpResult.Value - dtpTime.Value
        lblTime.Text = Format(ts.TotalSeconds, "0.00") & " 秒"
        ' Exiting here keeps the success path from falling into the error handler.
        Exit Sub
QueryFailed:
        ReportFailure(Me, "查询出错", conn)
    End Sub

    Private Sub cmdExport_Click(sender As System.Object, e As System.EventArgs) Handles cmdExport.Click
        Dim i, j, k As Integer
        Dim strBasePath As String
        Dim ts As TimeSpan

        ' Export requires isAdmin to be set.
        If isAdmin = False Then
            MsgBox("请首先登录系统，再执行操作。")
            Exit Sub
        End If
        If lvPark.Items.Count = 0 Then
            Exit Sub
        End If
        cdSave.FileName = ""
        cdSave.Filter = "EXCEL文件|*.xlsx"
        cdSave.ShowDialog()
        ' Exits when no file name was chosen or the name is not an Excel file.
        If cdSave.FileName = "" Or InStr(cdSave.FileName.ToLower(), ".xls") = 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        strBasePath = Application.StartupPath
        On Error GoTo ExportFailed
        ' The template temp.xlsx is copied over the chosen file, which is then opened and filled,
        ' so the template's formatting carries over.
        FileCopy(strBasePath + "\temp.xlsx", cdSave.FileName)

        Dim dtpTime As New DateTimePicker
        Dim dtpResult As New DateTimePicker
        dtpTime.Value = Now
        Dim excelApp As Microsoft.Office.Interop.Excel.Application
        Dim xlsBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlsSheet As Microsoft.Office.Interop.Excel.Worksheet

        excelApp = CreateObject("Excel.Application")
        xlsBook = excelApp.Workbooks.Open(cdSave.FileName)
        excelApp.Visible = False
        xlsSheet = xlsBook.Worksheets("sheet1")

        xlsSheet.Cells(1, 2) = "收费统计日表"
        xlsSheet.Cells(3, 1) = "序号"
        xlsSheet.Cells(3, 2) = "日期"
        For j = 1 To SysInfo.intParkNums
            xlsSheet.Cells(3, 2 + j) = SysInfo.ParkName(j)
        Next

        ' List row i goes to sheet row i+3, below the headers in row 3. Sheet column j takes
        ' subitem j-1, and the total row is included.
        For i = 1 To lvPark.Items.Count
            For j = 1 To 2 + SysInfo.intParkNums
                xlsSheet.Cells(i + 3, j) = lvPark.Items(i - 1).SubItems(j - 1).Text
            Next
        Next

        ' k is the row count including totals, so the bordered block spans rows 3 to k+3.
        k = lvPark.Items.Count
        With excelApp
            .Range(.Cells(1, 2), .Cells(1, 2)).Font.Bold = True
            .Range(.Cells(1, 2), .Cells(1, 2)).Font.Size = 16
            ' The header bolding and the column widths below cover columns A to K, whatever the
            ' number of parks.
            .Range(.Cells(3, 1), .Cells(3, 11)).Font.Bold = True
            .Range(.Cells(3, 1), .Cells(k + 3, 2 + SysInfo.intParkNums)).Borders.LineStyle = 1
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
            .Range(.Cells(1, 1), .Cells(k + 3, 2 + SysInfo.intParkNums)).HorizontalAlignment = 3
        End With


        ' Passing True saves the filled copy before Excel quits.
        xlsBook.Close(True)
        excelApp.Quit()
        excelApp = Nothing

        dtpResult.Value = Now
        ts = dtpResult.Value - dtpTime.Value

        Me.Cursor = Cursors.Default
        MsgBox("数据导出到EXCEL成功！共耗时：" & Format(ts.TotalSeconds, "0.00") & "秒" & vbCrLf & "（系统导出准备约1秒钟，以后每秒约处理100条左右记录。）")
        Exit Sub
ExportFailed:
        ' On failure, the workbook is closed without saving and Excel is quit if it was started.
        If xlsBook IsNot Nothing Then xlsBook.Close(False)
        If excelApp IsNot Nothing Then excelApp.Quit()
        ReportFailure(Me, "导出出错", Nothing)
    End Sub

    Private Sub frmEveryDay_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            ' Any resize that is not a minimize restores the fixed 993 by 538 size.
            Me.Height = 538
            Me.Width = 993
        End If
    End Sub

End Class
