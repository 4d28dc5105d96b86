' Stand-in for the Mx08 weighing indicator, a device that is not to be had here. It listens on TCP at
' 127.0.0.1 and answers the indicator's commands from a load in kg that it is given on its command line
' and console: 10P (weight), 10Z (zero), 10T (tare), 10C (clear tare).
' Start: mono Mx08Stub.exe [port, 10005] [load]; then type a new load on a line of its own.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class Mx08Stub

    Public Yük As Decimal
    Private SıfırNoktası As Decimal
    Private Dara As Decimal
    Private ReadOnly Dinleyici As TcpListener
    Private ReadOnly Bağlantılar As New List(Of TcpClient)

    Public Shared Sub Main(ByVal args As String())
        Dim Gösterge As New Mx08Stub(If(args.Length > 0, CInt(args(0)), 10005))
        If args.Length > 1 Then Gösterge.Yük = Decimal.Parse(args(1), CultureInfo.InvariantCulture)
        Dim Satır As String = Console.ReadLine()
        While Satır IsNot Nothing
            Decimal.TryParse(Satır, NumberStyles.Number, CultureInfo.InvariantCulture, Gösterge.Yük)
            Satır = Console.ReadLine()
        End While
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub New(ByVal Port As Integer)
        Dinleyici = New TcpListener(IPAddress.Loopback, Port)
        Dinleyici.Start()
        Console.WriteLine("Mx08 stand-in listening on 127.0.0.1:" & Port)
        Dim Kabul As New Thread(AddressOf BağlantıKabul)
        Kabul.IsBackground = True
        Kabul.Start()
    End Sub

    Private Sub BağlantıKabul()
        Try
            While True
                Dim İstemci As TcpClient = Dinleyici.AcceptTcpClient()
                SyncLock Bağlantılar
                    Bağlantılar.Add(İstemci)
                End SyncLock
                Dim Okuyucu As New Thread(AddressOf İstemciOku)
                Okuyucu.IsBackground = True
                Okuyucu.Start(İstemci)
            End While
        Catch ex As Exception
            ' Durdur closed the listener.
        End Try
    End Sub

    Private Sub İstemciOku(ByVal İstemci As Object)
        Try
            Dim Akış As NetworkStream = CType(İstemci, TcpClient).GetStream()
            Dim Okuyucu As New StreamReader(Akış)
            Dim Komut As String = Okuyucu.ReadLine()
            While Komut IsNot Nothing
                Console.WriteLine(Komut)
                Dim Cevap As String = Çalıştır(Komut)
                If Cevap IsNot Nothing Then
                    Dim Dizi As Byte() = Text.Encoding.ASCII.GetBytes(Cevap)
                    Akış.Write(Dizi, 0, Dizi.Length)
                End If
                Komut = Okuyucu.ReadLine()
            End While
        Catch ex As Exception
            ' The link was dropped.
        End Try
    End Sub

    ' Carries out one command; only 10P has a reply.
    Private Function Çalıştır(ByVal Komut As String) As String
        SyncLock Bağlantılar
            Select Case Komut
                Case "10P"
                    Dim Net As String = (Yük - SıfırNoktası - Dara).ToString("0.00", CultureInfo.InvariantCulture)
                    Return ("10P  " & Net.PadLeft(8) & " kg").PadRight(23) & vbCrLf
                Case "10Z"
                    SıfırNoktası = Yük
                Case "10T"
                    Dara = Yük - SıfırNoktası
                Case "10C"
                    Dara = 0
            End Select
        End SyncLock
        Return Nothing
    End Function

    ' Stops listening and drops every link, as an indicator that is switched off.
    Public Sub Durdur()
        Dinleyici.Stop()
        SyncLock Bağlantılar
            For Each İstemci As TcpClient In Bağlantılar
                İstemci.Close()
            Next
            Bağlantılar.Clear()
        End SyncLock
    End Sub
End Class
