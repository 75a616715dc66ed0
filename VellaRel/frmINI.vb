''' <summary>
''' Lets a user edit the enterprise name and a table of parks (name, three-digit code, total spaces,
''' free spaces), then writes them all to the Access database in one step. Load fills the list view
''' from the SysInfo arrays and enables the editing buttons only when isAdmin is set. Add and update
''' check the textboxes and change only list view rows, so nothing reaches the database until Set
''' calls SaveParkInfo. After saving, Set calls GetSysInfo, disposes frmPNums if it is open and
''' closes this form.
''' </summary>
Public Class frmINI

    ''' <summary>
    ''' Set True on Load and False on Disposed, so other code can tell whether this form is alive,
    ''' as Set does with frmPNums.isOpen.
    ''' </summary>
    Public isOpen As Boolean = False

    Private Sub frmINI_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        isOpen = False
    End Sub

    Private Sub frmINI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isOpen = True

        txtQYName.Text = SysInfo.QYName

        Dim i As Integer = 0

        lvCC.Items.Clear()

        ' The SysInfo arrays are indexed from 1, and the list was just cleared, so row i-1 is the
        ' row added here. Columns are 0 row number, 1 name, 2 code, 3 total, 4 free; SaveParkInfo
        ' and the other handlers read by these indices.
        For i = 1 To SysInfo.intParkNums
            lvCC.Items.Add(lvCC.Items.Count + 1)
            lvCC.Items(i - 1).SubItems.Add(SysInfo.ParkName(i))
            lvCC.Items(i - 1).SubItems.Add(SysInfo.ParkID(i))
            lvCC.Items(i - 1).SubItems.Add(SysInfo.intAllParkNums(i))
            lvCC.Items(i - 1).SubItems.Add(SysInfo.intParkFreeNums(i))

        Next

        cmdSet.Enabled = isAdmin
        cmdAdd.Enabled = isAdmin
        cmdDel.Enabled = isAdmin
        cmdRef.Enabled = isAdmin

    End Sub

    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click
        ' Trimming before the test also rejects a name of spaces only.
        txtQYName.Text = Trim(txtQYName.Text)
        If txtQYName.Text = "" Then
            MsgBox("企业名称不能为空。", MsgBoxStyle.OkOnly)
            txtQYName.Focus()
            Return
        End If
        If lvCC.Items.Count = 0 Then
            MsgBox("请至少设置一个停车场信息。", MsgBoxStyle.OkOnly)
            Return
        End If
        ' GetSysInfo is called on both paths before the form is disposed; on failure the form
        ' still closes after the message.
        If Not SaveParkInfo() Then
            GetSysInfo()
            MsgBox("无法保存系统参数，点击确定退出程序。", MsgBoxStyle.OkOnly)
            Me.Dispose()
        Else
            MsgBox("设置成功。", MsgBoxStyle.OkOnly)
            GetSysInfo()
            If frmPNums.isOpen Then frmPNums.Dispose()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless any error reaches the handler. It deletes every ParkInfo row, inserts
    ''' one row per list view row, then sets qyname in every sysinfo row, since the update has no
    ''' WHERE.
    ''' </summary>
    Function SaveParkInfo() As Boolean
        SaveParkInfo = True
        On Error GoTo Err_EditDataInfomation
        Dim MyConnection As OleDb.OleDbConnection
        Dim MyCommand As OleDb.OleDbCommand
        Dim MyTransaction As OleDb.OleDbTransaction
        Dim i As Integer = 0

        MyConnection = New OleDb.OleDbConnection
        MyCommand = New OleDb.OleDbCommand
        MyConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & Application.StartupPath & "\\" & "asdpark.mdb"
        MyConnection.Open()
        ' The whole save is one transaction: an error closes the connection before Commit, which
        ' rolls it back and leaves the parks saved before.
        MyTransaction = MyConnection.BeginTransaction()
        MyCommand.Connection = MyConnection
        MyCommand.Transaction = MyTransaction
        MyCommand.CommandText = "delete From Parkinfo"
        MyCommand.ExecuteNonQuery()

        i = 0
        For i = 1 To lvCC.Items.Count
            MyCommand.CommandText = "Insert Into ParkInfo (ParkNo,ParkName,AllParkNums,FreeParkNums) values (?,?,?,?)"
            MyCommand.Parameters.Clear()
            ' OleDb binds ? markers by position, not by name, so these must be added in the
            ' column-list order, code before name even though the name is column 1.
            MyCommand.Parameters.AddWithValue("@ParkNo", lvCC.Items(i - 1).SubItems(2).Text)
            MyCommand.Parameters.AddWithValue("@ParkName", lvCC.Items(i - 1).SubItems(1).Text)
            ' Val makes the total and free counts numbers, with text that does not start with a
            ' digit giving 0.
            MyCommand.Parameters.AddWithValue("@AllParkNums", Val(lvCC.Items(i - 1).SubItems(3).Text))
            MyCommand.Parameters.AddWithValue("@FreeParkNums", Val(lvCC.Items(i - 1).SubItems(4).Text))
            MyCommand.ExecuteNonQuery()
        Next

        MyCommand.CommandText = "Update sysinfo set qyname=?"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@qyname", txtQYName.Text)
        MyCommand.ExecuteNonQuery()

        MyTransaction.Commit()
        MyConnection.Close()
        Exit Function
Err_EditDataInfomation:
        MyConnection.Close()
        Err.Clear()
        Return False
    End Function
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        If lvCC.SelectedItems.Count = 0 Then
            MsgBox("请首先选择需要删除的停车场。", MsgBoxStyle.OkOnly)
            Return
        Else
            ' Only the first selected row is removed; the other rows keep their column-0 numbers.
            lvCC.Items(lvCC.SelectedItems(0).Index).Remove()
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        txtParkName.Text = Trim(txtParkName.Text)
        txtParkID.Text = Trim(txtParkID.Text)
        ' Int(Val()) keeps the whole part: "12.7" becomes 12, and "abc" becomes 0, which the total
        ' check below rejects.
        txtParkNums.Text = Int(Val(txtParkNums.Text))
        txtFreeNums.Text = Int(Val(txtFreeNums.Text))

        txtParkID.Text = Val(txtParkID.Text)
        ' The code becomes a three-digit string: "7" gives "007", while "1234" and "-5" ("-005")
        ' have four characters and are refused.
        txtParkID.Text = Format(Val(txtParkID.Text), "000")
        If txtParkID.Text.Length <> 3 Then
            MsgBox("车场编号为3位数字，且不能与已有编号重复。", MsgBoxStyle.OkOnly)
            Return
        End If

        If Int(Val(txtParkNums.Text)) <= 0 Then
            MsgBox("请输入合法的总停车位数目。", MsgBoxStyle.OkOnly)
            Return
        End If
        Dim i As Integer = 0
        For i = 1 To lvCC.Items.Count
            If txtParkName.Text = lvCC.Items(i - 1).SubItems(1).Text Then
                MsgBox("停车场：" & txtParkName.Text & "，已经设置。", MsgBoxStyle.OkOnly)
                Return
            End If
        Next
        For i = 1 To lvCC.Items.Count
            If txtParkID.Text = lvCC.Items(i - 1).SubItems(2).Text Then
                MsgBox("停车场编号：" & txtParkID.Text & "，已经设置。", MsgBoxStyle.OkOnly)
                Return
            End If
        Next

        ' Equal counts are allowed; only more free than total is refused.
        If Val(txtFreeNums.Text) > Val(txtParkNums.Text) Then
            MsgBox("可用车位数，不能多于总车位数。", MsgBoxStyle.OkOnly)
            Return
        End If

        ' Both loops ran to completion, so i is Count+1 from before the Add (or 1 on an empty
        ' list), and i-1 is the index of the row just added.
        lvCC.Items.Add(lvCC.Items.Count + 1)
        lvCC.Items(i - 1).SubItems.Add(txtParkName.Text)
        lvCC.Items(i - 1).SubItems.Add(txtParkID.Text)
        lvCC.Items(i - 1).SubItems.Add(txtParkNums.Text)
        lvCC.Items(i - 1).SubItems.Add(txtFreeNums.Text)

    End Sub

    Private Sub cmdCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCls.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the selected row into the textboxes so it can be changed with the update button or
    ''' used as a template for Add.
    ''' </summary>
    Private Sub lvCC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvCC.SelectedIndexChanged
        If lvCC.SelectedItems.Count = 0 Then
            Return
        End If
        txtParkName.Text = lvCC.SelectedItems(0).SubItems(1).Text
        txtParkID.Text = lvCC.SelectedItems(0).SubItems(2).Text
        txtParkNums.Text = lvCC.SelectedItems(0).SubItems(3).Text
        txtFreeNums.Text = lvCC.SelectedItems(0).SubItems(4).Text
    End Sub

    Private Sub cmdRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRef.Click
        txtParkName.Text = Trim(txtParkName.Text)
        txtParkID.Text = Trim(txtParkID.Text)
        txtParkNums.Text = Int(Val(txtParkNums.Text))
        txtFreeNums.Text = Int(Val(txtFreeNums.Text))

        Dim i As Integer = 0
        For i = 1 To lvCC.Items.Count
            ' Only the name selects the park; the code and total in the textboxes are not stored
            ' by this update, so the free count is checked against that park's own total.
            If txtParkName.Text = lvCC.Items(i - 1).SubItems(1).Text Then
                If Val(txtFreeNums.Text) > Val(lvCC.Items(i - 1).SubItems(3).Text) Then
                    MsgBox("可用车位数，不能多于总车位数。", MsgBoxStyle.OkOnly)
                    Return
                End If
                ' Only the free count changes; the row keeps its code and total.
                lvCC.Items(i - 1).SubItems(4).Text = txtFreeNums.Text
                Return
            End If
        Next
        ' Reached only when no row has exactly this name.
        MsgBox("现有车场设置中，不存在您的停车场信息。", MsgBoxStyle.OkOnly)
    End Sub

    Private Sub frmINI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '检查窗体是否是最小化
        If Me.WindowState <> FormWindowState.Minimized Then
            ' Any resize or maximize snaps the form back to 581 by 542.
            Me.Height = 542
            Me.Width = 581
        End If
    End Sub
End Class
