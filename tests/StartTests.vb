Imports VellaRel

Public Class StartTests
    ''' <summary>
    ''' NewDatabase already ran GetSysInfo; the values come from the schema's defaults and the two
    ''' inserted parks, and park arrays are 1-based in insert order.
    ''' </summary>
    <Fact>
    Public Sub GetSysInfoReadsSettingsAndParks()
        NewDatabase("Insert Into ParkInfo Values ('007','北区',100,40)", "Insert Into ParkInfo Values ('105','东区',50,5)")
        Assert.Equal("充值卡", SysInfo.strAA)
        Assert.Equal("超大车", SysInfo.E(0))
        Assert.Equal("115200,N,8,1", SysInfo.COMInfo)
        Assert.Equal("永久", SysInfo.strSaveTime)
        Assert.False(SysInfo.isUseCom)
        Assert.Equal(2, SysInfo.intParkNums)
        Assert.Equal("007", SysInfo.ParkID(1))
        Assert.Equal("东区", SysInfo.ParkName(2))
        Assert.Equal(5, SysInfo.intParkFreeNums(2))
        Assert.Equal(100, SysInfo.intAllParkNums(1))
    End Sub

    <Fact>
    Public Sub StartStopsWithoutTheDatabase()
        NewDatabase()
        ' Deleting the file after setup makes GetSysInfo fail, so frmMain reports it in its last
        ' box and disposes itself.
        IO.File.Delete(DbFile)
        Assert.False(GetSysInfo())
        Dim main As New frmMain
        Assert.Equal("系统初始化文件丢失，无法启动。", Answering(Sub() main.Show()).Last())
        Pump(Function() main.IsDisposed)
        ' Reset as RunMainUntilClosed does, so the next test's start is not affected.
        modDataIN.isThreadOut = False
    End Sub

    <Fact>
    Public Sub WrongLicenceCodeIsRefused()
        Dim main As New frmMain
        Assert.False(main.DoIDReg("1234567890", "00000000"))
        Assert.False(main.DoIDReg("12345", "12345"))
    End Sub

    <Fact>
    Public Sub StartAsksForTheLicenceAndRefusesAWrongCode()
        NewDatabase()
        Dim main As New frmMain
        Dim result As Boolean = True
        ' AboutRef shows the machine number, takes "12345678" in the input box, then refuses it.
        Dim seen = Answering(Sub() result = main.AboutRef(), input:="12345678")
        Assert.False(result)
        Assert.StartsWith("本机器注册号为：", seen(0))
        Assert.StartsWith("非法注册码", seen(1))
    End Sub
End Class
