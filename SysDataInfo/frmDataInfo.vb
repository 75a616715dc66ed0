' On load, the form reads the lowest-ID row of the sysmsg table in the Access database next to the
' executable, deletes that row, and fills its labels with the message time, park name and a text
' chosen by message type. intLOG carries that row's ID from DelDataInfo to the load handler and to
' timOut's handler, where zero means no row was read. When a row exists, the form is made topmost,
' and timClose counts down to disposal while timRef fades the form in and lifts it.
Imports System.Data.OleDb
Public NotInheritable Class frmDataInfo
    Dim intClose As Integer = 0
    ''' <summary>
    ''' Set by DelDataInfo to the ID of the message it read; it stays 0 when the table is empty or
    ''' the read fails.
    ''' </summary>
    Dim intLOG As Integer = 0  '判断是否有新数据需要显示
    Private Sub frmDataInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must run before the intLOG check below, because it is the only thing that sets
        ' intLOG.
        Call DelDataInfo()
        lbltimes.Text = "窗口将在6秒后自动关闭。" '秒
        '显示在屏幕的右下方
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width - 290
        ' The form starts just 4 pixels above the bottom of the working area, so it is almost
        ' hidden until timRef raises it.
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height - 4
        If intLOG <> 0 Then
            Me.TopMost = True
            timClose.Enabled = True
            timRef.Enabled = True
        End If

    End Sub
    Private Sub timClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timClose.Tick
        intClose = intClose + 1
        lbltimes.Text = "窗口将在" & (6 - intClose) & "秒后自动关闭。"
        ' On ticks one to six the label counts 5 down to 0, and the form is disposed on the sixth
        ' tick.
        If intClose >= 6 Then
            Me.Dispose()
        End If
    End Sub

    Private Sub timRef_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timRef.Tick
        ' Each tick adds 0.02 opacity and lifts the form 2 pixels, so from opacity 0 it takes
        ' about 50 ticks, about 100 pixels, which is the form's fixed height.
        If Me.Opacity <= 0.98 Then
            Me.Opacity = Me.Opacity + 0.02
            Me.Top = Me.Top - 2
        Else
            timRef.Enabled = False
        End If
    End Sub

    Private Sub frmDataInfo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize is undone, so the form stays 290 by 100.
        Me.Width = 290
        Me.Height = 100
    End Sub

    Public Function DelDataInfo() As Boolean
        Dim oCmd As OleDbCommand
        Dim oConn As OleDbConnection
        Dim oRead As OleDbDataReader
        DelDataInfo = True
        ' On any error the code jumps to Err1, which closes the connection and clears the error,
        ' and the function still returns True.
        On Error GoTo Err1
        oConn = New OleDbConnection
        oCmd = New OleDbCommand
        Dim strDBPath As String = Application.StartupPath
        oConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & strDBPath & "\\asdpark.mdb"
        oConn.Open()
        oCmd.Connection = oConn

        Dim oID As Integer = 0
        Dim oMsgTime As String = ""
        Dim oMsgType As Integer = 0
        Dim oParkNo As String = ""
        Dim oHandNo As String = ""
        Dim oMoney As String = ""
        Dim strName = ""

        oCmd.CommandText = "Select * From sysmsg order by id"
        oRead = oCmd.ExecuteReader
        ' An empty column reads as an empty text or 0, so such a row is still shown and deleted.
        While oRead.Read()
            oMsgTime = oRead.Item("Msgtime") & ""
            oMsgType = Val(oRead.Item("MsgType") & "")
            oParkNo = oRead.Item("ParkNo") & ""
            oHandNo = oRead.Item("HandNo") & ""
            oMoney = IIf(IsDBNull(oRead.Item("PMoney")), 0, oRead.Item("PMoney"))
            oID = oRead.Item("ID")
            ' Only the first row is kept, which is the lowest ID.
            Exit While
        End While
        oRead.Close()
        intLOG = oID
        ' When there is no row, oID is 0, and the jump to Err1 closes the connection without
        ' deleting anything or setting the labels.
        If intLOG = 0 Then GoTo Err1
        If oID <> 0 Then
            oCmd.CommandText = "Delete From SysMsg where ID =" & oID
            oCmd.ExecuteNonQuery()

            oCmd.CommandText = "Select ParkName from ParkInfo where Parkno=?"
            ' OLE DB fills the ? placeholder by position, so the parameter's name is not what
            ' matches it.
            oCmd.Parameters.AddWithValue("@Parkno", oParkNo)
            oRead = oCmd.ExecuteReader
            While oRead.Read()
                strName = oRead.Item(0) & ""
            End While
            oRead.Close()
            lblTime.Text = oMsgTime & "（" & IIf(strName = "", "未知车场", strName) & ")"

            lblMore.Text = "设备：" & oParkNo & oHandNo
            If oMsgType = 0 Then
                lblMore.Text = lblMore.Text & "- 发送联网信息。"
            End If
            If oMsgType = 1 Then
                lblMore.Text = lblMore.Text & "- 发送心跳（注册）信息。"
            End If
            If oMsgType = 2 Then
                ' With PMoney 5 this shows an exit charged 5 yuan, with 0 it shows an entry, and
                ' with 0.01 it shows an exit charged 0.
                lblMore.Text = lblMore.Text & IIf(oMoney = 0, "- 车辆驶入。", "- 车辆驶出，收费：" & IIf(oMoney = 0.01, 0, oMoney) & "元。")
            End If
            If oMsgType = 3 Then
                lblMore.Text = lblMore.Text & "- 其它数据信息。"
            End If

        End If
        oConn.Close()
        Exit Function
Err1:
        oConn.Close()
        Err.Clear()
        Exit Function

    End Function

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub timOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timOut.Tick
        ' When DelDataInfo found no message, the form is disposed here without ever being shown.
        If intLOG = 0 Then
            Me.Dispose()
        End If
    End Sub
End Class
