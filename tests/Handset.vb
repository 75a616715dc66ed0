Imports System.Net.Sockets
Imports System.Threading
Imports VellaRel

''' <summary>A handset on 127.0.0.1 talking to the server as frmMain runs it: the listener started
''' as in frmMain_Load, and each connection handed to a DoWithDataRcv thread as timConn does.</summary>
Public Class Handset
    Implements IDisposable
    Public ReadOnly Client As TcpClient
    Public ReadOnly Stream As NetworkStream
    Private ReadOnly receiver As Thread

    Public Sub New(ByVal handNo As String, Optional ByVal slot As Integer = 1)
        modDataIN.isThreadOut = False
        myListener.Start()
        intNowConnID = slot
        receiver = New Thread(AddressOf DoWithDataRcv) With {.IsBackground = True}
        receiver.Start()
        Client = New TcpClient("127.0.0.1", 6241)
        Stream = Client.GetStream()
        Stream.ReadTimeout = 5000
        Dim greeting() As Byte = {0, 0, 0, 0, 0, 0, 0, 0, 0}
        Text.Encoding.ASCII.GetBytes(handNo, 0, 5, greeting, 3)
        Stream.Write(greeting, 0, 9)
        Pump(Function() Sql("Select * From handstatus Where HandNo='" & handNo & "' And Status=1").Count = 1)
    End Sub

    ''' <summary>Reads exactly n bytes of reply.</summary>
    Public Function Reply(ByVal n As Integer) As Byte()
        Dim buffer(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r As Integer = Stream.Read(buffer, got, n - got)
            If r = 0 Then Throw New IO.EndOfStreamException()
            got += r
        End While
        Return buffer
    End Function

    ''' <summary>Sends a data packet: 0A 0A, then the body with its checksum unless told not to.</summary>
    Public Sub Send(ByVal body() As Byte, Optional ByVal goodSum As Boolean = True)
        Dim sum As Integer = 20
        For i As Integer = 0 To 34
            sum += body(i)
        Next
        If Not goodSum Then sum += 1
        body(35) = CByte(sum \ 256)
        body(36) = CByte(sum Mod 256)
        Stream.Write({10, 10}, 0, 2)
        Stream.Write(body, 0, 37)
    End Sub

    Public Sub Heartbeat()
        Stream.Write({65, 66}, 0, 2)
    End Sub

    ''' <summary>Hangs up and waits for the server's thread to mark the handset offline and end.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Client.Close()
        receiver.Join(10000)
    End Sub

    ''' <summary>A BCD byte: 45 becomes &amp;H45.</summary>
    Public Shared Function Bcd(ByVal n As Integer) As Byte
        Return CByte((n \ 10) * 16 + n Mod 10)
    End Function

    ''' <summary>A 37-byte body for park 105, handset 01, plate 粤B123456: the type, entry and exit
    ''' times, fee and balance (whole part high byte first, then hundredths), card type and card
    ''' number (low byte first), and bytes 31-33.</summary>
    Public Shared Function Body(ByVal type As Byte, Optional ByVal inTime As String = "2026-12-01 08:30", Optional ByVal outTime As String = "2026-12-01 10:45",
                                Optional ByVal fee As Double = 0, Optional ByVal balance As Double = 0, Optional ByVal cardType As Byte = &HE2,
                                Optional ByVal cardNo As Integer = 7, Optional ByVal b31 As Byte = 0, Optional ByVal b32 As Byte = 0, Optional ByVal b33 As Byte = 0) As Byte()
        Dim b(36) As Byte
        b(0) = type
        b(1) = 35
        Dim plate() As Byte = {12, 1, 2, 3, 4, 5, 6}
        plate.CopyTo(b, 2)
        Dim times() As Date = {CDate(inTime), CDate(outTime)}
        For t As Integer = 0 To 1
            b(9 + 5 * t) = Bcd(times(t).Minute)
            b(10 + 5 * t) = Bcd(times(t).Hour)
            b(11 + 5 * t) = Bcd(times(t).Day)
            b(12 + 5 * t) = Bcd(times(t).Month)
            b(13 + 5 * t) = Bcd(times(t).Year - 2000)
        Next
        Dim money() As Double = {fee, balance}
        For m As Integer = 0 To 1
            Dim whole As Integer = CInt(Math.Floor(money(m)))
            b(19 + 3 * m) = CByte(whole \ 256)
            b(20 + 3 * m) = CByte(whole Mod 256)
            b(21 + 3 * m) = CByte(Math.Round((money(m) - whole) * 100))
        Next
        b(25) = cardType
        b(26) = CByte(cardNo Mod 256)
        b(27) = CByte(cardNo \ 256)
        b(28) = 1
        b(29) = 5
        b(30) = 1
        b(31) = b31
        b(32) = b32
        b(33) = b33
        Return b
    End Function
End Class
