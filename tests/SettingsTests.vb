Imports System.IO
Imports System.Reflection
Imports VellaRel

''' <summary>Settings, parks, login, free spaces, backups and purge, through the forms' own controls.</summary>
Public Class SettingsTests
    ''' <summary>
    ''' Inserts park 007 with 100 spaces and 40 free; tests that need a park already present pass it
    ''' to NewDatabase.
    ''' </summary>
    Const Park007 As String = "Insert Into ParkInfo Values ('007','北区',100,40)"

    <Fact>
    Public Sub LoginTakesTheDefaultPasswordThenTheChangedOne()
        ' DeleteSetting raises ArgumentException when the value is absent, so the catch lets the
        ' test start whether or not an earlier run left it.
        Try
            DeleteSetting("VellaRel", "Setting", "IsReg")
        Catch ex As ArgumentException
        End Try
        strPswd = ""
        NewDatabase()
        Using f As New frmUser
            f.Show()
            f.txtPswd.Text = ""
            ' Answering gives the texts of the boxes the click opened: an empty password is
            ' refused and isAdmin stays False, while "123456" logs in.
            Assert.Equal({"密码错误！"}, Answering(Sub() f.cmdLogin.PerformClick()))
            Assert.False(isAdmin)
            f.txtPswd.Text = "123456"
            Assert.Equal({"登陆成功。"}, Answering(Sub() f.cmdLogin.PerformClick()))
            Assert.True(isAdmin)
        End Using
        Using f As New frmUser
            f.Show()
            ' The second tab changes the password; the new one is typed twice, in txtN1 and txtN2.
            f.TabControl1.SelectedTab = f.TabPage2
            f.txtOld.Text = "123456"
            f.txtN1.Text = "abc"
            f.txtN2.Text = "abc"
            Assert.Equal({"密码修改成功！"}, Answering(Sub() f.cmdChange.PerformClick()))
        End Using
        ' The registry holds the password in encoded form, so the expected value is the stored
        ' encoding of "abc", not the text typed.
        Assert.Equal("_^]", GetSetting("VellaRel", "Setting", "Pswd"))
        ' Reloads the settings so the login below is checked against the changed password.
        NewDatabase()
        Using f As New frmUser
            f.Show()
            f.txtPswd.Text = "abc"
            Answering(Sub() f.cmdLogin.PerformClick())
            Assert.True(isAdmin)
        End Using
        ' Puts the default password back, encoded with JMPswd, so later tests that log in with
        ' "123456" are not affected by this one.
        SaveSetting("VellaRel", "Setting", "Pswd", JMPswd("123456"))
    End Sub

    <Fact>
    Public Sub LoginInADialogEnablesTheWindowBehindIt()
        NewDatabase()
        Using behind As New Form, f As New frmUser
            behind.Show()
            ' BeginInvoke defers the login click until after Shown returns, so it runs inside the
            ' dialog's modal loop; Answering dismisses the box the login opens.
            AddHandler f.Shown, Sub() f.BeginInvoke(New MethodInvoker(Sub()
                                                                      f.txtPswd.Text = strPswd
                                                                      f.cmdLogin.PerformClick()
                                                                  End Sub))
            Answering(Sub() f.ShowDialog())
            ' While ShowDialog runs, the other window is disabled; once the login closes the
            ' dialog it must be usable again.
            Assert.True(behind.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SetupSavesOnlyWhenLoggedIn()
        NewDatabase()
        Using f As New frmSetup
            f.Show()
            f.txtAA.Text = "储值卡"
            Assert.Equal({"请首先登录系统。"}, Answering(Sub() f.cmdSet.PerformClick()))
        End Using
        ' The refused save leaves the schema's default name in Sysinfo.
        Assert.Equal("充值卡", Scalar("Select AA From Sysinfo"))
        ' Set directly, so the save is tried as a logged-in user without going through frmUser.
        isAdmin = True
        Using f As New frmSetup
            f.Show()
            f.txtAA.Text = "储值卡"
            ' An emptied type name does not blank E(3): the assertion below still finds a name for
            ' it.
            f.txtE3.Text = ""
            f.cmbCom.Text = "3"
            f.chkStart.Checked = True
            f.optNoShow.Checked = True
            f.cmbMonths.Text = "6"
            Assert.Equal({"参数设置成功。"}, Answering(Sub() f.cmdSet.PerformClick()))
        End Using
        ' Read from SysInfo, so a successful cmdSet also refreshes SysInfo: port "3" gives ComID
        ' 3, optNoShow gives IsShowInfo False, and "6" months is kept as text.
        Assert.Equal("储值卡", SysInfo.strAA)
        Assert.Equal("临时卡", SysInfo.E(3))
        Assert.Equal(3, SysInfo.ComID)
        Assert.True(SysInfo.BackUpStart)
        Assert.False(SysInfo.IsShowInfo)
        Assert.Equal("6", SysInfo.strSaveTime)
    End Sub

    <Fact>
    Public Sub ParksAreAddedDeletedAndSaved()
        NewDatabase(Park007)
        isAdmin = True
        Using f As New frmINI
            f.Show()
            f.txtParkName.Text = "东区"
            f.txtParkID.Text = "105"
            f.txtParkNums.Text = "50"
            f.txtFreeNums.Text = "5"
            ' A valid park adds with no box.
            Assert.Empty(Answering(Sub() f.cmdAdd.PerformClick()))
            f.txtParkName.Text = "西区"
            ' The ID "7" is padded to "007", which park 007 already holds, so the add is refused
            ' with that message.
            f.txtParkID.Text = "7"
            Assert.Equal({"停车场编号：007，已经设置。"}, Answering(Sub() f.cmdAdd.PerformClick()))
            ' The first list row is park 007; deleting it leaves only 105 to save.
            f.lvCC.Items(0).Selected = True
            f.cmdDel.PerformClick()
            f.txtQYName.Text = "某停车公司"
            Assert.Equal({"设置成功。"}, Answering(Sub() f.cmdSet.PerformClick()))
        End Using
        ' SQLite gives integer columns back as 64-bit, hence 50L and 5L.
        Assert.Equal(New Object() {"105", "东区", 50L, 5L}, Sql("Select * From ParkInfo").Single())
        Assert.Equal("某停车公司", SysInfo.QYName)
        Assert.Equal(1, SysInfo.intParkNums)
        ' ParkID is 1-based, so the only park saved is number 1.
        Assert.Equal("105", SysInfo.ParkID(1))

        ' A save whose insert fails keeps the parks saved before.
        Sql("Create Trigger Refused Before Insert On ParkInfo Begin Select Raise(Abort,'locked'); End")
        Using f As New frmINI
            f.Show()
            f.txtQYName.Text = "另一公司"
            ' With every insert aborted by the trigger, cmdSet reports the failure.
            Assert.Equal({"无法保存系统参数，点击确定退出程序。"}, Answering(Sub() f.cmdSet.PerformClick()))
        End Using
        Assert.Equal(New Object() {"105", "东区", 50L, 5L}, Sql("Select * From ParkInfo").Single())
        ' The company name is not taken either, so SysInfo does not hold values from the failed
        ' save.
        Assert.Equal("某停车公司", SysInfo.QYName)
    End Sub

    <Fact>
    Public Sub FreeSpacesShowOneBoxPerParkAndTheTotal()
        NewDatabase(Park007)
        isAdmin = True
        ' Each park is added and saved in its own frmINI session, so the second save must keep the
        ' first park.
        For Each park As String() In {New String() {"东区", "105", "5"}, New String() {"西区", "106", "1"}}
            Using f As New frmINI
                f.Show()
                f.txtParkName.Text = park(0)
                f.txtParkID.Text = park(1)
                f.txtParkNums.Text = "50"
                f.txtFreeNums.Text = park(2)
                f.txtQYName.Text = "某停车公司"
                Answering(Sub()
                              f.cmdAdd.PerformClick()
                              f.cmdSet.PerformClick()
                          End Sub)
            End Using
        Next
        Dim labels() As String = Nothing, boxes() As String = Nothing
        RunMainUntilClosed(Sub(main)
                               ' tLeft opens frmPNums before the first status tick closes the main
                               ' form, and its texts are read while it is still open.
                               Member(main, "tLeft").PerformClick()
                               Dim f As frmPNums = VellaRel.My.MyProject.Forms.frmPNums
                               labels = f.Controls.OfType(Of Label)().Select(Function(l) l.Text).ToArray()
                               boxes = f.Controls.OfType(Of GroupBox)().Select(Function(g) g.Text).ToArray()
                           End Sub)
        ' The total is padded to four digits and each park to three: 40 + 5 + 1 gives "0046", then
        ' "040", "005", "001".
        Assert.Equal({"0046", "040", "005", "001"}, labels)
        Assert.Equal({"总可用车位", "北区可用车位", "东区可用车位", "西区可用车位"}, boxes)
    End Sub

    <Fact>
    Public Sub BackupsFollowTheSettings()
        Dim backups As String = Path.Combine(Folder, "backup")
        ' Sets a private string field of frmMain by reflection before its first tick.
        Dim setField = Function(name As String, value As String) New Action(Of frmMain)(Sub(m) GetType(frmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(m, value))
        ' Each case gives a Sysinfo update, an optional field change and the number of backup
        ' files expected.
        Dim cases() As Tuple(Of String, Action(Of frmMain), Integer) = {
            Tuple.Create("Update Sysinfo Set BackUpStart=1", CType(Nothing, Action(Of frmMain)), 1),
            Tuple.Create("Update Sysinfo Set BackUpStop=1", CType(Nothing, Action(Of frmMain)), 1),
            Tuple.Create("Update Sysinfo Set BackUpDay=1", setField("strBackUpDay", "20000101"), 1),
            Tuple.Create("Update Sysinfo Set BackUpDay=0", setField("strBackUpDay", "20000101"), 0),
            Tuple.Create("Update Sysinfo Set BackUpDay=0", setField("strBackUpMonth", "0"), 1),
            Tuple.Create("Update Sysinfo Set IsBackUp=0,BackUpStart=1,BackUpStop=1", setField("strBackUpMonth", "0"), 0)}
        For Each c In cases
            ' Creating the folder first lets Delete succeed even if it is missing; NewDatabase
            ' then recreates it empty.
            Directory.CreateDirectory(backups)
            Directory.Delete(backups, True)
            NewDatabase(c.Item1)
            RunMainUntilClosed(c.Item2)
            Dim files() As String = Directory.GetFiles(backups)
            ' The case's SQL serves as the failure message, to show which case failed.
            Assert.True(c.Item3 = files.Length, c.Item1)
            For Each f As String In files
                Assert.Matches("^pelvilor_\d{8}_\d{6}\.mdb$", Path.GetFileName(f))
                ' Each backup has the same size as the database file.
                Assert.Equal(File.ReadAllBytes(DbFile).Length, New FileInfo(f).Length)
            Next
        Next
    End Sub

    <Fact>
    Public Sub PurgeDeletesRowsOlderThanTheMonthsKept()
        ' Each table is paired with the date column that the purge compares.
        Dim tables() As String = {"CarInOut (OutTime)", "CaiWuGetMoney (OutTime)", "CaiWuEmptyMoney (EmptyTime)", "DutyInOut (DutyOutTime)", "ManCls (ClsDateTime)"}
        For Each keep As String In {"3", "永久"}
            Dim setup As New List(Of String) From {"Update Sysinfo Set SaveDataTime='" & keep & "'"}
            For Each t As String In tables
                ' One row per table is four months old and one is one month old.
                setup.Add("Insert Into " & t & " Values ('" & Now.AddMonths(-4).ToString & "')")
                setup.Add("Insert Into " & t & " Values ('" & Now.AddMonths(-1).ToString & "')")
            Next
            NewDatabase(setup.ToArray())
            RunMainUntilClosed()
            For Each t As String In tables
                ' With three months kept only the newer row remains; with the other setting both
                ' stay. Split keeps the table name before its column list.
                Assert.Equal(If(keep = "3", 1L, 2L), Scalar("Select Count(*) From " & t.Split(" "c)(0)))
            Next
        Next
    End Sub
End Class
