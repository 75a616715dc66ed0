Imports System.Globalization

Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The code stores and compares dates as text and joins money into SQL. On Windows
        ''' ChangeDateTime.exe set the formats that this needs; here every thread gets them as its
        ''' default culture: short date yyyy-MM-dd, long time HH:mm:ss, decimal point ".".
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim culture As New CultureInfo("zh-CN")
            culture.DateTimeFormat.ShortDatePattern = "yyyy-MM-dd"
            culture.DateTimeFormat.LongTimePattern = "HH:mm:ss"
            CultureInfo.DefaultThreadCurrentCulture = culture
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Sub
    End Class
End Namespace
