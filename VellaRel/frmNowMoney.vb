' Shows a live view of finished parking sessions read from an Access database file in the
' application folder. Load opens the shared connection, sizes the buffer arrays and starts the
' timer. Each tick counts rows with a recorded exit time and, only when that count differs from
' the number in txtNums, reloads the ten latest exits into the buffer and then into the list view.
' Every tick also copies the lastonecar table into the detail text boxes, and disposing the form
' closes the connection.
Imports System.Data.OleDb
Public Class frmNowMoney
    ''' <summary>
    ''' True from Load until the form is disposed.
    ''' </summary>
    Public isOpen As Boolean = False
    'Declare the Structure variables
    Structure recRefInfo
        Dim intNums As Integer
        Dim CarNo() As String
        Dim CarType() As String
        Dim InTime() As String
        Dim OutTime() As String
        Dim ParkNo() As String
        Dim PMoney() As Double
        Dim PMinutes() As String
    End Structure
    Dim RefInfo As recRefInfo
    Dim cn_Ref As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim dr As OleDbDataReader
    Dim SID As Integer
    Dim intNums As Integer
    Private Sub frmNowMoney_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cn_Ref.Close()
        isOpen = False
    End Sub

    Private Sub frmNowMoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isOpen = True
        ' A failed open does not stop the form; the tick handler tries to open the connection
        ' again.
        On Error Resume Next
        Dim tmpPath As String
        tmpPath = Application.StartupPath
        cn_Ref.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & tmpPath & "\\asdpark.mdb"
        cn_Ref.Open()
        cmd.Connection = cn_Ref
        RefInfo.intNums = 0
        ' Eleven slots (0 to 10) let the one-based fill in the tick store all ten rows that the
        ' top 10 query can return.
        ReDim RefInfo.CarNo(0 To 10)
        ReDim RefInfo.CarType(0 To 10)
        ReDim RefInfo.InTime(0 To 10)
        ReDim RefInfo.OutTime(0 To 10)
        ReDim RefInfo.ParkNo(0 To 10)
        ReDim RefInfo.PMoney(0 To 10)
        ReDim RefInfo.PMinutes(0 To 10)
        timRef.Enabled = True
    End Sub

    Private Sub timRef_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timRef.Tick
        'Refresh the infomation
        On Error Resume Next
        ' Reopens the connection if Load or an earlier tick left it closed or broken.
        If cn_Ref.State <> ConnectionState.Open Then
            cn_Ref.Close()
            cn_Ref.Open()
        End If
        'Select the count Item in Table "CarInOut"
        cmd.CommandText = "Select count(*) from CarInOut Where OutTime <>'' and  OutTime <>'N/A'"
        dr = cmd.ExecuteReader
        dr.Read()
        intNums = dr.Item(0)
        dr.Close()
        ' Skips the reload when nothing changed: if txtNums shows 25 and the count is still 25,
        ' the list keeps its rows. Val of an empty box is 0, so the first tick with any exits
        ' always reloads.
        If intNums = Val(txtNums.Text) Then GoTo Last
        txtSID.Text = SID
        txtNums.Text = intNums
        cmd.CommandText = "Select top 10 * From CarInOut Where OutTime<>'' and  OutTime <>'N/A' order by OutTime desc"
        dr = cmd.ExecuteReader
        Dim i As Integer = 0
        Do While dr.Read
            ' Incremented before storing, so the rows land in indexes 1 to 10.
            i = i + 1
            RefInfo.CarNo(i) = dr.Item("CarNo")                     '车牌
            RefInfo.CarType(i) = dr.Item("CardType")                '停车卡类型
            RefInfo.InTime(i) = dr.Item("InTime")                   '入场时间
            RefInfo.OutTime(i) = dr.Item("OutTime")                 '出场时间
            RefInfo.ParkNo(i) = dr.Item("ParkNo")                   '停车场名称
            RefInfo.PMinutes(i) = dr.Item("PMintues")               '停车时长
            RefInfo.PMoney(i) = dr.Item("PMoney")             '停车费用
        Loop
        dr.Close()
        RefInfo.intNums = i
        ' With no matching rows the list view keeps its previous contents.
        If RefInfo.intNums < 1 Then GoTo Last
        lvRef.Items.Clear()
        For i = 1 To RefInfo.intNums
            ' The first column is a two-digit row number, so the third row shows "03".
            lvRef.Items.Add(Format(lvRef.Items.Count + 1, "00"))
            lvRef.Items(lvRef.Items.Count - 1).SubItems.Add(RefInfo.CarNo(i))           '车牌
            lvRef.Items(lvRef.Items.Count - 1).SubItems.Add(RefInfo.CarType(i))         '停车卡类型
            lvRef.Items(lvRef.Items.Count - 1).SubItems.Add(RefInfo.InTime(i))          '入场时间
            lvRef.Items(lvRef.Items.Count - 1).SubItems.Add(RefInfo.OutTime(i))         '出场时间
            lvRef.Items(lvRef.Items.Count - 1).SubItems.Add(RefInfo.PMinutes(i))        '停车时长
            ' Shows the fee with two decimals, so 5 becomes "5.00".
            lvRef.Items(lvRef.Items.Count - 1).SubItems.Add(Format(RefInfo.PMoney(i), "0.00"))       '停车费用
            lvRef.Items(lvRef.Items.Count - 1).SubItems.Add(RefInfo.ParkNo(i))          '停车场名称
        Next i
' Reached both after a reload and when the reload is skipped, so the detail boxes are checked on
' every tick.
Last:
        cmd.CommandText = "Select * from lastonecar"
        dr = cmd.ExecuteReader
        Do While dr.Read
            ' Rewrites the boxes only when the car number changes; with several rows, the last
            ' differing row is what stays shown.
            If txtCarNo.Text <> dr.Item("CarNo") Then
                txtCarNo.Text = dr.Item("CarNo")                    '车牌
                txtCardType.Text = dr.Item("CardType")              '停车卡类型
                txtInTime.Text = dr.Item("InTime")                  '入场时间
                txtOutTime.Text = dr.Item("OutTime")                '出场时间
                txtParkNo.Text = dr.Item("ParkNo")                  '停车场名称
                txtLongT.Text = dr.Item("PMintues")                 '停车时长
                txtMoney.Text = dr.Item("PMoney")                   '停车费用
            End If
        Loop
        dr.Close()
        Exit Sub
Err_:
        On Error Resume Next
        dr.Close()
        cn_Ref = Nothing
        Dim tmpPath As String
        tmpPath = Application.StartupPath
        cn_Ref = New OleDbConnection
        cn_Ref.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & tmpPath & "\\asdpark.mdb"
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Holds the window at 863 by 523 whenever it is not minimized.
    ''' </summary>
    Private Sub frmNowMoney_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            Me.Width = 863
            Me.Height = 523
        End If
    End Sub
End Class
