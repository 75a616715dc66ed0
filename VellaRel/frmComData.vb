Imports System.Threading
Public Class frmComData
    Public isOpen As Boolean = False
    Private DataThread As Thread
    Private CurThreadStart As ThreadStart
    Private CurThread As Thread
    Private isThreadOut As Boolean = False
    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click
        ' The button caption doubles as the wizard state: a click on "下一步" swaps panels and starts
        ' the upload, a click on "数据上传中" only warns, and any other caption does nothing.
        If cmdSet.Text = "下一步" Then
            pb2.Visible = True
            p2.Visible = True
            pb1.Visible = False
            p1.Visible = False
            cmdSet.Text = "数据上传中"
            ' Both flags are cleared before the worker starts, so it begins from a reset state.
            isUp = False
            isGetNums = False
            timStatus.Enabled = True
            CurThreadStart = New ThreadStart(AddressOf DoWithComInput)
            CurThread = New Thread(CurThreadStart)
            DataThread = CurThread
            ' Being a background thread, it will not keep the process alive after the program
            ' exits.
            DataThread.IsBackground = True
            DataThread.Start()
        ElseIf cmdSet.Text = "数据上传中" Then
            MsgBox("数据上传中，请勿退出程序。", MsgBoxStyle.OkOnly, "数据上传中......")
        Else

        End If
    End Sub

    Private Sub frmComData_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' isOpen is True only between Load and Disposed.
        isOpen = False
        isThreadOut = True
    End Sub

    Private Sub frmComData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        isOpen = True
    End Sub
    Private Sub frmComData_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize is undone, so the form stays fixed at 576 by 400.
        If Me.Width <> 576 Then
            Me.Width = 576
        End If
        If Me.Height <> 400 Then
            Me.Height = 400
        End If

    End Sub

    Private Sub timStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStatus.Tick
    End Sub
End Class
