' Shows the handheld units listed in the handstatus table of the Access database beside the
' program, keeps that list current on a timer, and sends a chosen online unit an 18-byte request
' over the stream picked by its connection number. cmdRef_Click fills the list view, and the
' selection handler reads its columns back into the ID and connection boxes. cmdSend_Click uses
' that ID to look the connection up again. After a send, the refresh tick watches the shared
' MyCmdGetBack and strBackInfo values and, once a reply text is present, parses it into the status
' labels and shows it.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class frmHandStatus

    ''' <summary>
    ''' Set True on load and False on dispose, so it reports whether this form is currently alive.
    ''' </summary>
    Public isOpen As Boolean = False

    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim adoConn1 As OleDbConnection
        Dim Comm1 As OleDbCommand
        Dim rs1 As OleDbDataReader
        Dim strDB As String = Application.StartupPath()
        Dim connno As Integer
        ' Every later error is skipped; if no handstatus row matches, connno keeps its default of
        ' 0 and the code carries on with it.
        On Error Resume Next
        ' Nothing is sent until a unit has been chosen.
        If txtHandID.Text = "" Then Exit Sub
        '再得到连接号
        adoConn1 = New OleDbConnection
        adoConn1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDB & "\asdpark.mdb"
        adoConn1.Open()
        Comm1 = New OleDbCommand()
        '再得到连接号
        Comm1.Connection = adoConn1
        Comm1.CommandText = "select connno from handstatus where HandNo='" & txtHandID.Text & "'"
        rs1 = Comm1.ExecuteReader
        rs1.Read()
        connno = rs1(0)
        rs1.Close()
        adoConn1.Close()

        '取手持机状态串口
        Dim i, j As Integer
        Dim sum As Long
        Dim crc As String
        ' Indices 0 to 17 form the packet: fixed header bytes, a command byte chosen by the option
        ' buttons, the current time and a two-byte checksum.
        Dim xt(18) As Byte

        xt(0) = &H0
        xt(1) = &H0
        xt(2) = &H0
        xt(3) = &H0
        xt(4) = &H0 '状态字
        xt(5) = &H0
        xt(6) = &H0
        xt(7) = &H0
        xt(8) = &HAA '状态字

        ' If no option is checked, xt(9) stays 0.
        If opt32H.Checked = True Then
            xt(9) = &H32
        End If
        If opt33H.Checked = True Then
            xt(9) = &H33
        End If
        If opt34H.Checked = True Then
            xt(9) = &H34
        End If
        If opt35H.Checked = True Then
            xt(9) = &H35
        End If

        ' Each decimal time field is written with its digits read as hex, one digit per nibble, so
        ' minute 45 becomes byte &H45 (69).
        xt(10) = CByte("&H" & Now.Minute) '分钟
        xt(11) = CByte("&H" & Now.Hour) '小时
        xt(12) = CByte("&H" & Now.Day) '日期
        xt(13) = CByte("&H" & Now.Month) '月
        xt(14) = CByte("&H" & (Now.Year - 2000)) '年
        xt(15) = &H0
        ' Sums bytes 0 to 15 as a plain total. Because xt(8) alone adds 170, the sum is at least
        ' &HAA and at most 16*255 = 4080 = &HFF0, so Hex gives 2 or 3 digits, which the padding
        ' below turns into 4.
        sum = 0
        i = 0
        For j = 0 To 15
            sum = sum + xt(j)
        Next

        crc = Hex(sum)
        If crc.Length = 2 Then
            crc = "00" & crc
        End If
        If crc.Length = 3 Then
            crc = "0" & crc
        End If

        ' Splits the padded text into high and low bytes; for a sum of &H1F3 the text is 01F3, so
        ' xt(16) = &H01 and xt(17) = &HF3.
        xt(16) = CLng("&H" & Mid(crc, 1, 2))
        xt(17) = CLng("&H" & Mid(crc, 3, 2))

        xStream(connno).Write(xt, 0, 18)
        ' Clears the shared reply flag and text so timRef_Tick does not show an earlier reply; the
        ' one-shot timGetBack then restores the cursor.
        MyCmdGetBack = False
        strBackInfo = "" '2006-3-7
        timGetBack.Enabled = True
        Me.Cursor = Cursors.WaitCursor
    End Sub

    Private Sub cmdRef_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRef.Click
        Dim adoConn As OleDbConnection
        Dim Comm As OleDbCommand
        Dim rs As OleDbDataReader
        Dim strDB As String = Application.StartupPath()
        Dim i As Integer = 0

        ' An error closes the reader and the connection before it is passed on.
        On Error GoTo tagError
        adoConn = New OleDbConnection
        adoConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDB & "\asdpark.mdb"
        adoConn.Open()
        Comm = New OleDbCommand()
        Comm.Connection = adoConn
        Comm.CommandText = "select count(*) from handstatus"
        rs = Comm.ExecuteReader
        rs.Read()
        ' The list is rebuilt only when the row count differs from the item count; otherwise items
        ' stay in place, keeping the selection, and only status, colour and connection number are
        ' updated.
        If rs(0) <> lvHandList.Items.Count Then
            rs.Close()
            lvHandList.Items.Clear()
            Comm.CommandText = "select * from handstatus order by HandNo"
            rs = Comm.ExecuteReader
            While rs.Read
                lvHandList.Items.Add(lvHandList.Items.Count + 1)
                ' HandNo is split into its first three characters and the next two; the selection
                ' handler and the else branch join these two columns again to get the full HandNo,
                ' and the first part is the park number looked up in ParkInfo.
                lvHandList.Items(lvHandList.Items.Count - 1).SubItems.Add(Mid(rs.Item("HandNo"), 1, 3))
                lvHandList.Items(lvHandList.Items.Count - 1).SubItems.Add(Mid(rs.Item("HandNo"), 4, 2))
                lvHandList.Items(lvHandList.Items.Count - 1).SubItems.Add("")
                ' Columns after the row number are park part, unit part, park name (filled below),
                ' status text and connection number; the status also sets the row colour.
                lvHandList.Items(lvHandList.Items.Count - 1).SubItems.Add(IIf(rs("Status") = True, "在线", "离线"))
                lvHandList.Items(lvHandList.Items.Count - 1).SubItems.Add(rs("ConnNo"))
                lvHandList.Items(lvHandList.Items.Count - 1).BackColor = IIf(rs("Status") = True, Color.Aqua, Color.Yellow)
            End While
            rs.Close()
            For i = 1 To lvHandList.Items.Count
                Comm.CommandText = "Select ParkName From ParkInfo Where parkno=?"
                Comm.Parameters.Clear()
                Comm.Parameters.AddWithValue("?", lvHandList.Items(i - 1).SubItems(1).Text)
                rs = Comm.ExecuteReader
                rs.Read()
                ' From here on errors are skipped instead of reaching tagError, so a park number
                ' with no ParkInfo row leaves the park name blank.
                On Error Resume Next
                lvHandList.Items(i - 1).SubItems(3).Text = rs(0).ToString()
                rs.Close()
            Next
        Else
            ' With zero rows and an empty list there is nothing to update.
            If rs(0) = 0 Then
                rs.Close()
                adoConn.Close()
                Exit Sub
            End If
            rs.Close()
            For i = 1 To lvHandList.Items.Count
                '再得到连接号
                Comm.CommandText = "Select Status,ConnNo from handstatus where HandNo=?"
                Comm.Parameters.Clear()
                Comm.Parameters.AddWithValue("?", lvHandList.Items(i - 1).SubItems(1).Text & lvHandList.Items(i - 1).SubItems(2).Text)
                rs = Comm.ExecuteReader
                If Not rs.Read() Then
                    ' The row was replaced by another one, which left the count alone. An empty
                    ' list is rebuilt on the next tick.
                    rs.Close()
                    lvHandList.Items.Clear()
                    Exit For
                End If
                lvHandList.Items(i - 1).SubItems(4).Text = IIf(rs("Status") = True, "在线", "离线")
                lvHandList.Items(i - 1).SubItems(5).Text = rs.Item(1)
                lvHandList.Items(i - 1).BackColor = IIf(rs("Status") = True, Color.Aqua, Color.Yellow)
                rs.Close()
            Next
        End If
        adoConn.Close()
        Exit Sub
tagError:
        If rs IsNot Nothing Then rs.Close()
        adoConn.Close()
        Throw Err.GetException()
    End Sub


    Private Sub frmHandStatus_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        isOpen = False
    End Sub

    Private Sub frmHandStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isOpen = True
        timRef.Enabled = True
        ' opt33H can be chosen only when isAdmin is true.
        opt33H.Enabled = isAdmin
    End Sub

    Private Sub lvHandList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvHandList.SelectedIndexChanged
        If lvHandList.SelectedItems.Count = 0 Then Exit Sub
        ' Joins the two split columns to recover the full HandNo that cmdSend_Click looks up;
        ' sending is allowed only for rows showing the online text.
        txtHandID.Text = lvHandList.SelectedItems(0).SubItems(1).Text & lvHandList.SelectedItems(0).SubItems(2).Text
        txtConnID.Text = lvHandList.SelectedItems(0).SubItems(5).Text
        If lvHandList.SelectedItems(0).SubItems(4).Text = "在线" Then
            cmdSend.Enabled = True
        Else
            cmdSend.Enabled = False
        End If
    End Sub

    Private Sub timGetBack_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timGetBack.Tick
        Me.Cursor = Cursors.Default
        ' Runs for one tick only: the timer switches itself off after resetting the cursor and
        ' telling the user the command was sent.
        timGetBack.Enabled = False
        MsgBox("指令已经发出，请耐心等待手持机反馈。")
    End Sub

    Private Sub timRef_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timRef.Tick
        ' Refreshes the list each tick, then shows any reply that has arrived since the last send.
        cmdRef_Click(sender, e)
        If MyCmdGetBack = True And strBackInfo <> "" Then
            MyCmdGetBack = False
            GetMoreInfo(strBackInfo)
            MsgBox(strBackInfo)
        End If
    End Sub

    ''' <summary>
    ''' Each labelled line is expected at the start of the remaining text, with one separator
    ''' character after the label. For 车场名称:ABC followed by CR LF, the label is at 1, the value
    ''' starts at 1+5 = 6 and CR is at 9, so 9-6 = 3 characters give ABC; the text is then cut after
    ''' the LF. Any error stops parsing silently and leaves later labels unchanged, and the result
    ''' is True either way.
    ''' </summary>
    Public Function GetMoreInfo(ByVal strin As String) As Boolean
        GetMoreInfo = True
        On Error GoTo tagError
        tsParkName.Text = Mid(strin, InStr(strin, "车场名称") + 5, InStr(strin, vbCr) - 6)
        strin = Mid(strin, InStr(strin, vbLf) + 1)

        tsHandNo.Text = Mid(strin, InStr(strin, "手持机") + 4, InStr(strin, vbCr) - 5)
        strin = Mid(strin, InStr(strin, vbLf) + 1)

        tsTime1.Text = Mid(strin, InStr(strin, "首笔数据时间") + 7, InStr(strin, vbCr) - 8)
        strin = Mid(strin, InStr(strin, vbLf) + 1)

        tsTime2.Text = Mid(strin, InStr(strin, "末笔数据时间") + 7, InStr(strin, vbCr) - 8)
        strin = Mid(strin, InStr(strin, vbLf) + 1)

        ' Two lines are skipped before the total amount line, whose value runs to CR or the end.
        strin = Mid(strin, InStr(strin, vbLf) + 1)
        strin = Mid(strin, InStr(strin, vbLf) + 1)
        ' The first line is cut out and the value starts 6 characters after the 5-character label,
        ' whose position is found in the whole remaining text, so the label must sit on that first
        ' line.
        tsMoney.Text = Mid(Split(strin, vbCr)(0), InStr(strin, "总收费金额") + 6)
        Exit Function
tagError:
        Err.Clear()
    End Function

    Private Sub cmdDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim adoConn1 As OleDbConnection
        Dim Comm1 As OleDbCommand
        Dim strDB As String = Application.StartupPath()

        adoConn1 = New OleDbConnection
        adoConn1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDB & "\asdpark.mdb"
        adoConn1.Open()
        Comm1 = New OleDbCommand()
        Comm1.Connection = adoConn1
        ' Removes every offline unit; the next refresh sees the changed count and rebuilds the
        ' list.
        Comm1.CommandText = "Delete from handstatus where Status=false"
        Comm1.ExecuteNonQuery()
        adoConn1.Close()
    End Sub

    Private Sub frmHandStatus_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        If Me.WindowState <> FormWindowState.Minimized Then
            ' Any resize other than minimizing snaps the form back to 643 by 617 pixels, so its
            ' size stays fixed.
            Me.Height = 617
            Me.Width = 643
        End If
    End Sub
End Class
