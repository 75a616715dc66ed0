' Polls the SysMsg table of an Access database on a timer and shows recent messages in a list
' view. Load sets IsOpen, opens the shared connection and starts the timer. Each tick counts the
' rows for the chosen filter (type 1, type 2 or all) and rebuilds the list only when that count
' changes. Disposal closes the connection and clears IsOpen.
Imports System.Data.OleDb
Public Class frmMsg

    Public IsOpen As Boolean = False

    Dim cn_Msg As New OleDbConnection

    Dim cmd As New OleDbCommand
    Dim dr As OleDbDataReader
    ''' <summary>
    ''' Last row count seen by the tick. Starting at 0 means an empty table leaves the list
    ''' untouched on the first tick, and -1 forces a reload because a count is never negative.
    ''' </summary>
    Dim intLastNums As Integer = 0
    Private Sub frmMsg_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cn_Msg.Close()
        IsOpen = False
    End Sub


    Private Sub frmMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsOpen = True
        Dim path As String = Application.StartupPath
        cn_Msg.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" + path + "\\asdpark.mdb"
        cn_Msg.Open()
        cmd.Connection = cn_Msg
        timRef.Enabled = True
    End Sub

    Private Sub cmbNum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNum.TextChanged
        ' A new count reloads the list on the next tick, even when no message has arrived.
        intLastNums = -1
    End Sub

    Private Sub timRef_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timRef.Tick
        ' With optMan checked, polling stops and the list keeps what it shows.
        If (optMan.Checked) Then Return
        ' Reopens the shared connection before any command runs on it.
        If (cn_Msg.State <> ConnectionState.Open) Then
            cn_Msg.Close()
            cn_Msg.Open()
        End If
        If Not (optAll.Checked) Then
            If (optData.Checked) Then
                cmd.CommandText = "Select count(*) From SysMsg where MsgType=2"
            Else
                cmd.CommandText = "Select count(*) From SysMsg where MsgType=1"
            End If
        Else
            cmd.CommandText = "Select count(*) From SysMsg"
        End If
        dr = cmd.ExecuteReader
        dr.Read()
        ' Reloads only when the row count for the current filter differs from the last count seen,
        ' or after the display count changed.
        If (dr.Item(0) = intLastNums) Then
            dr.Close()
            Return
        End If
        intLastNums = dr.Item(0)

        Dim intTop As Integer
        ' A count such as "abc", "0" or "-5" falls back to 50 rows.
        If Not Integer.TryParse(cmbNum.Text, intTop) OrElse intTop <= 0 Then intTop = 50

        ' The newest rows first, so the list holds the most recent messages.
        If Not (optAll.Checked) Then
            If (optData.Checked) Then
                cmd.CommandText = "Select top " & intTop & " * From SysMsg where MsgType=2 order by ID desc"
            Else
                cmd.CommandText = "Select top " & intTop & " * From SysMsg where MsgType=1 order by ID desc"
            End If
        Else
            cmd.CommandText = "Select top " & intTop & " * From SysMsg order by ID desc"
        End If
        ' The count reader is closed before the same command runs again on this connection.
        dr.Close()
        dr = cmd.ExecuteReader

        lvMsg.Items.Clear()
        Do While (dr.Read)
            ' Row numbers take two digits, so 1 shows as "01", while 100 or more print in full.
            lvMsg.Items.Add(Format(lvMsg.Items.Count + 1, "00"))
            lvMsg.Items(lvMsg.Items.Count - 1).SubItems.Add(dr.Item("MsgType"))
            lvMsg.Items(lvMsg.Items.Count - 1).SubItems.Add(dr.Item("MsgTime"))
            lvMsg.Items(lvMsg.Items.Count - 1).SubItems.Add(dr.Item("MsgInfo"))
        Loop
        dr.Close()

    End Sub
End Class
