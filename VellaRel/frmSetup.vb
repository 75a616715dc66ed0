' Edits the system settings through a form. On load, every control is filled from the shared
' SysInfo values. The Set button writes the controls back to the SysInfo table of the asdpark.mdb
' Access file in the startup folder. Saving needs isAdmin to be True and fills empty card-name
' boxes with fixed labels. It then runs two UPDATE statements through SaveSysInfo, calls
' GetSysInfo and closes the form, whether or not the save worked. The TextChanged handlers trim
' each name box and paint it red while it is empty, and Resize holds the window at one size.
Imports System.Data.OleDb
Public Class frmSetup

    ''' <summary>
    ''' Copies each SysInfo value into its control. Each pair of option buttons gets a value and its
    ''' negation, so exactly one button of each pair starts checked.
    ''' </summary>
    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbCom.Text = SysInfo.ComID
        txtXY.Text = SysInfo.COMInfo
        txtAA.Text = SysInfo.strAA
        txtAC.Text = SysInfo.strAC
        txtBD.Text = SysInfo.strBD

        txtE0.Text = SysInfo.E(0)
        txtE1.Text = SysInfo.E(1)
        txtE2.Text = SysInfo.E(2)
        txtE3.Text = SysInfo.E(3)
        txtE4.Text = SysInfo.E(4)
        txtE5.Text = SysInfo.E(5)
        txtE6.Text = SysInfo.E(6)
        txtE7.Text = SysInfo.E(7)
        txtE8.Text = SysInfo.E(8)
        txtE9.Text = SysInfo.E(9)

        optBackUp.Checked = SysInfo.IsBackUp
        optNoBackUp.Checked = Not (SysInfo.IsBackUp)
        chkStart.Checked = SysInfo.BackUpStart
        chkStop.Checked = SysInfo.BackUpStop
        chkChangeDay.Checked = SysInfo.BackUpDay

        chkSound_Conn.Checked = SysInfo.Sound_Conn
        chkSound_Data.Checked = SysInfo.Sound_Data
        chkSound_Close.Checked = SysInfo.Sound_Close

        optShowInfo.Checked = SysInfo.IsShowInfo
        optNoShow.Checked = Not (SysInfo.IsShowInfo)
        chkShow_Conn.Checked = SysInfo.Show_Conn
        chkShow_Net.Checked = SysInfo.Show_Net
        chkShow_InOut.Checked = SysInfo.Show_InOut
        chkShow_Others.Checked = SysInfo.Show_Others

        cmbMonths.Text = SysInfo.strSaveTime
        chkCom.Checked = SysInfo.isUseCom

        cmdSet.Focus()
    End Sub
    ''' <summary>
    ''' Trimming changes Text, which raises TextChanged again; the second pass finds nothing to
    ''' trim, so no further change follows. Red marks empty text or text with no comma: "a,b" stays
    ''' white and "ab" turns red. The colour is only a hint, because cmdSet_Click saves txtXY
    ''' without checking it.
    ''' </summary>
    Private Sub txtXY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXY.TextChanged
        txtXY.Text = Trim(txtXY.Text)
        If txtXY.Text = "" Or InStr(txtXY.Text, ",") = 0 Then
            txtXY.BackColor = Color.Red
        Else
            txtXY.BackColor = Color.White
        End If
    End Sub

    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click
        ' isAdmin is read here but never set in this form. When it is False, no box is filled and
        ' nothing is saved.
        If isAdmin = False Then
            MsgBox("请首先登录系统。")
            Exit Sub
        End If
        ' Empty name boxes get a fixed default label instead of being saved blank. Setting Text
        ' here also runs each box's TextChanged handler, which turns it white again.
        If txtE0.Text = "" Then txtE0.Text = "临时卡"
        If txtE1.Text = "" Then txtE1.Text = "临时卡"
        If txtE2.Text = "" Then txtE2.Text = "临时卡"
        If txtE3.Text = "" Then txtE3.Text = "临时卡"
        If txtE4.Text = "" Then txtE4.Text = "临时卡"
        If txtE5.Text = "" Then txtE5.Text = "临时卡"
        If txtE6.Text = "" Then txtE6.Text = "临时卡"
        If txtE7.Text = "" Then txtE7.Text = "临时卡"
        If txtE8.Text = "" Then txtE8.Text = "临时卡"
        If txtE9.Text = "" Then txtE9.Text = "临时卡"

        If txtAA.Text = "" Then txtAA.Text = "充值卡"
        If txtAC.Text = "" Then txtAC.Text = "考勤卡"
        If txtBD.Text = "" Then txtBD.Text = "会员卡"

        ' GetSysInfo runs on both paths, after the save attempt and before the message. The form
        ' is closed and disposed either way, so a failed save gives no chance to correct the input
        ' in this form.
        If Not SaveSysInfo() Then
            GetSysInfo()
            MsgBox("无法保存系统参数，点击确定退出程序。")
            Me.Close()
            Me.Dispose()
        Else
            GetSysInfo()
            MsgBox("参数设置成功。")
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Returns True unless a step raises an error. In that case the handler closes the connection,
    ''' clears Err and returns False. The file path is built from Application.StartupPath, so the
    ''' .mdb has to be in the executable's folder.
    ''' </summary>
    Function SaveSysInfo() As Boolean
        Dim cnn As OleDbConnection
        Dim cmmd As OleDbCommand
        SaveSysInfo = True
        On Error GoTo handle
        cnn = New OleDbConnection
        cmmd = New OleDbCommand
        Dim AppPath As String = Application.StartupPath
        cnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0 ;Data Source=" & AppPath & "\\asdpark.mdb"
        cnn.Open()
        cmmd.Connection = cnn
        ' Jet OLE DB binds each ? by position and ignores parameter names. The AddWithValue calls
        ' below must therefore keep the placeholder order: ComInfo, AA, AC, BD, then E0 to E9.
        ' ComID goes into the text as a number through Val, so "3" gives 3 and an empty box gives
        ' 0. Check boxes and options become 1 or 0. With no WHERE clause, the statement updates
        ' every row of SysInfo.
        cmmd.CommandText = "Update SysInfo set " & _
        "ComID=" & Val(cmbCom.Text) & ",ComInfo=?," & _
        "AA=?," & _
        "AC=?," & _
        "BD=?," & _
        "E0=?," & _
        "E1=?," & _
        "E2=?," & _
        "E3=?," & _
        "E4=?," & _
        "E5=?," & _
        "E6=?," & _
        "E7=?," & _
        "E8=?," & _
         "E9=?," & _
         "Isbackup=" & IIf(optBackUp.Checked, 1, 0) & "," & _
         "BackUpStart=" & IIf(chkStart.Checked, 1, 0) & _
         ",BackUpStop=" & IIf(chkStop.Checked, 1, 0) & _
         ",BackUpDay=" & IIf(chkChangeDay.Checked, 1, 0) & _
         ",Sound_Conn=" & IIf(chkSound_Conn.Checked, 1, 0) & _
         ",Sound_Data=" & IIf(chkSound_Data.Checked, 1, 0) & _
         ",Sound_Close=" & IIf(chkSound_Close.Checked, 1, 0) & _
         ""
        cmmd.Parameters.AddWithValue("@ComInfo", txtXY.Text)
        cmmd.Parameters.AddWithValue("@AA", txtAA.Text)
        cmmd.Parameters.AddWithValue("@AC", txtAC.Text)
        cmmd.Parameters.AddWithValue("@BD", txtBD.Text)
        cmmd.Parameters.AddWithValue("@E0", txtE0.Text)
        cmmd.Parameters.AddWithValue("@E1", txtE1.Text)
        cmmd.Parameters.AddWithValue("@E2", txtE2.Text)
        cmmd.Parameters.AddWithValue("@E3", txtE3.Text)
        cmmd.Parameters.AddWithValue("@E4", txtE4.Text)
        cmmd.Parameters.AddWithValue("@E5", txtE5.Text)
        cmmd.Parameters.AddWithValue("@E6", txtE6.Text)
        cmmd.Parameters.AddWithValue("@E7", txtE7.Text)
        cmmd.Parameters.AddWithValue("@E8", txtE8.Text)
        cmmd.Parameters.AddWithValue("@E9", txtE9.Text)
        cmmd.ExecuteNonQuery()
        ' The command object is reused, so the fourteen parameters from the first statement must
        ' be removed. Otherwise they would still be attached to the second statement, which has
        ' only one placeholder.
        cmmd.Parameters.Clear()
        ' Booleans are joined straight into the text, giving for example
        ' ShowON=True,Show_conn=False rather than the 1/0 values of the first statement.
        ' SaveDataTime is the only bound value here.
        cmmd.CommandText = "Update Sysinfo set ShowON=" & optShowInfo.Checked & ",Show_conn=" & chkShow_Conn.Checked & ",Show_Net=" & chkShow_Net.Checked & ",Show_InOut=" & chkShow_InOut.Checked & ",Show_others=" & chkShow_Others.Checked & ",SaveDataTime=?,IsCOMUse=" & chkCom.Checked
        cmmd.Parameters.AddWithValue("@SaveDataTime", cmbMonths.Text)
        cmmd.ExecuteNonQuery()
        cnn.Close()
        Exit Function
' Any failing step between On Error and Exit Function lands here. The two UPDATEs run without a
' transaction, so the first may already be stored when the second fails.
handle:
        cnn.Close()
        Err.Clear()
        SaveSysInfo = False
    End Function

    ''' <summary>
    ''' Closes without saving, so SysInfo and the database keep their earlier values.
    ''' </summary>
    Private Sub cmdCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCls.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same trim-and-flag rule as txtXY, without the comma check. AC, BD and the ten E
    ''' boxes repeat it in their own handlers, so a change to the rule has to be made in each one.
    ''' </summary>
    Private Sub txtAA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAA.TextChanged
        txtAA.Text = Trim(txtAA.Text)
        If txtAA.Text = "" Then
            txtAA.BackColor = Color.Red
        Else
            txtAA.BackColor = Color.White
        End If
    End Sub

    Private Sub txtAC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAC.TextChanged
        txtAC.Text = Trim(txtAC.Text)
        If txtAC.Text = "" Then
            txtAC.BackColor = Color.Red
        Else
            txtAC.BackColor = Color.White
        End If
    End Sub

    Private Sub txtBD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBD.TextChanged
        txtBD.Text = Trim(txtBD.Text)
        If txtBD.Text = "" Then
            txtBD.BackColor = Color.Red
        Else
            txtBD.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The ten E handlers differ only in the box they touch. The red shown for an empty box matches
    ''' the case where cmdSet_Click puts in the default label.
    ''' </summary>
    Private Sub txtE0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE0.TextChanged
        txtE0.Text = Trim(txtE0.Text)
        If txtE0.Text = "" Then
            txtE0.BackColor = Color.Red
        Else
            txtE0.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE1.TextChanged
        txtE1.Text = Trim(txtE1.Text)
        If txtE1.Text = "" Then
            txtE1.BackColor = Color.Red
        Else
            txtE1.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE2.TextChanged
        txtE2.Text = Trim(txtE2.Text)
        If txtE2.Text = "" Then
            txtE2.BackColor = Color.Red
        Else
            txtE2.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE3.TextChanged
        txtE3.Text = Trim(txtE3.Text)
        If txtE3.Text = "" Then
            txtE3.BackColor = Color.Red
        Else
            txtE3.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE4.TextChanged
        txtE4.Text = Trim(txtE4.Text)
        If txtE4.Text = "" Then
            txtE4.BackColor = Color.Red
        Else
            txtE4.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE5.TextChanged
        txtE5.Text = Trim(txtE5.Text)
        If txtE5.Text = "" Then
            txtE5.BackColor = Color.Red
        Else
            txtE5.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE6.TextChanged
        txtE6.Text = Trim(txtE6.Text)
        If txtE6.Text = "" Then
            txtE6.BackColor = Color.Red
        Else
            txtE6.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE7.TextChanged
        txtE7.Text = Trim(txtE7.Text)
        If txtE7.Text = "" Then
            txtE7.BackColor = Color.Red
        Else
            txtE7.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE8.TextChanged
        txtE8.Text = Trim(txtE8.Text)
        If txtE8.Text = "" Then
            txtE8.BackColor = Color.Red
        Else
            txtE8.BackColor = Color.White
        End If
    End Sub

    Private Sub txtE9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE9.TextChanged
        txtE9.Text = Trim(txtE9.Text)
        If txtE9.Text = "" Then
            txtE9.BackColor = Color.Red
        Else
            txtE9.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Any resize snaps back to 543 by 341 pixels. The minimized state is skipped so the window can
    ''' still be minimized. Setting Height and Width raises Resize again, and that second pass finds
    ''' the size already set.
    ''' </summary>
    Private Sub frmSetup_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Not Me.WindowState = FormWindowState.Minimized Then
            Me.Height = 341
            Me.Width = 543
        End If
    End Sub
End Class
