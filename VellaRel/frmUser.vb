''' <summary>
''' A password dialog that grants admin rights and changes the stored password, both checked against
''' the in-memory strPswd. Login compares txtPswd with it and sets isAdmin when they match. Change
''' requires the old password and two matching non-empty new entries. It then saves the JMPswd form
''' of the new password through SaveSetting and puts the plain text into strPswd. Resizing keeps the
''' window at a fixed size.
''' </summary>
Public Class frmUser
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
        If txtPswd.Text <> strPswd Then
            MsgBox("密码错误！")
            txtPswd.Focus()
        Else
            ' A correct password only sets isAdmin, and the form is then closed and disposed without
            ' setting a DialogResult.
            isAdmin = True
            MsgBox("登陆成功。")
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        If txtOld.Text <> strPswd Then
            MsgBox("原密码错误！")
            txtOld.Focus()
        Else
            ' Only the first new box is tested for empty, so an empty second box is caught by the
            ' mismatch test instead.
            If txtN1.Text = "" Then
                MsgBox("密码不能为空！")
            ElseIf txtN1.Text <> txtN2.Text Then
                MsgBox("输入的两次新密码不一致！")
                txtN1.Focus()
            Else
                ' The stored setting and strPswd must change together, because later logins in
                ' this session compare against strPswd and never reread the saved setting.
                SaveSetting("VellaRel", "Setting", "Pswd", JMPswd(txtN1.Text))
                strPswd = txtN1.Text
                MsgBox("密码修改成功！")
            End If
        End If
    End Sub

    Private Sub frmUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtPswd.Focus()
    End Sub

    Private Sub frmUser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize other than minimizing snaps the form back to 431 by 298, so minimizing still
        ' works.
        If Me.WindowState <> FormWindowState.Minimized Then
            Me.Height = 298
            Me.Width = 431
        End If
    End Sub
End Class
