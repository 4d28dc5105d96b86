' Keeps one TCP link to a device at the address and port taken from application settings, polls it
' and shows part of its reply. On load a one-shot timer starts a background thread that, once a
' second, connects whenever the shared socket is Nothing and then starts a reader thread. The
' reader stores each accumulated reply in EthGelen and, when the link fails or closes, clears the
' socket so the connect loop tries again. Timer1 shows the stored reply, sends the next poll and
' updates the status image, while buttons send fixed commands over the same socket.
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class Form1

    Private EthGelen As String
    Private AyarIP As String = My.Settings.AyarIP
    Private AyarPort As String = My.Settings.AyarPort

    ''' <summary>
    ''' Set True only after a successful connect and False on a failed connect or a lost link;
    ''' Timer1 reads it to decide whether to poll and which image LedStatus shows.
    ''' </summary>
    Private Mx08_Connect_Status As Boolean
    Private Mx08ETHSocket As Socket
    Private Mx08ConnectCheck As Thread
    Private ETH_Mx08_Oku As Thread

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "IP > Port : " & AyarIP & " > " & AyarPort
        AnaTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs forever on a background thread and attempts a connection only while the socket is
    ''' Nothing, so a live link is left alone and one cleared by Mx08_Takip is retried within about
    ''' a second.
    ''' </summary>
    Private Sub Mx08ConnectStatus()
        While True
            Thread.Sleep(1000)
            If Mx08ETHSocket Is Nothing Then
                Mx08ETHSocket = ConnectSocket(AyarIP, CType(AyarPort, Integer))
                If Not Mx08ETHSocket Is Nothing Then
                    Mx08_Connect_Status = True
                    ETH_Mx08_Oku = Nothing
                    ETH_Mx08_Oku = New Thread(AddressOf Mx08_Takip)
                    ETH_Mx08_Oku.IsBackground = True
                    ETH_Mx08_Oku.Start()
                Else : Mx08_Connect_Status = False
                End If
            End If
        End While
    End Sub


    ''' <summary>
    ''' Appends each received chunk as ASCII until more than 24 characters are held, so one reply
    ''' may span several Receive calls: chunks of 10 and then 20 bytes give 30 characters and stop.
    ''' Any exception returns the marker "HATA", which the caller treats as a lost link.
    ''' </summary>
    Public Function Mx08_Oku(ByVal Durum As Socket)
        Dim bytesAlındı As Integer
        ' VB array bounds are inclusive, so this buffer holds 56 bytes per Receive.
        Dim Dizi(55) As Byte
        Dim YiğinAl As String
        YiğinAl = ""
        On Error GoTo Hata
        Do
            Application.DoEvents()
            bytesAlındı = Durum.Receive(Dizi, Dizi.Length, SocketFlags.None)
            ' Receive returns 0 when the peer closed the link, which is lost as on a receive error.
            If bytesAlındı = 0 Then GoTo Hata
            YiğinAl = YiğinAl & Encoding.ASCII.GetString(Dizi, 0, bytesAlındı)
            ' Reading stops once more than 24 characters have accumulated.
            If Len(YiğinAl) > 24 Then Exit Do
        Loop
        Return YiğinAl
Hata:
        YiğinAl = "HATA"
        Return YiğinAl
    End Function

    ''' <summary>
    ''' Connect blocks until it succeeds or throws; on success the TcpClient's underlying Socket is
    ''' returned for the caller to use.
    ''' </summary>
    Private Shared Function ConnectSocket(ByVal server As String, ByVal port As Integer) As System.Net.Sockets.Socket
        On Error GoTo Hata
        Dim ServerSocket As System.Net.Sockets.Socket
        ServerSocket = Nothing
        Dim ClientSocket As System.Net.Sockets.TcpClient
        ClientSocket = New System.Net.Sockets.TcpClient
        ClientSocket.Connect(server, port)
        If ClientSocket.Connected Then
            ServerSocket = ClientSocket.Client
        Else : ServerSocket = Nothing
        End If
' If Connect throws, execution jumps here with ServerSocket still Nothing, so callers get Nothing
' on any failure, and the TcpClient that did not connect is closed.
Hata:
        If ServerSocket Is Nothing And Not ClientSocket Is Nothing Then ClientSocket.Close()
        Return ServerSocket
    End Function

    ''' <summary>
    ''' Every way out of this loop leaves the shared socket Nothing, which is what makes
    ''' Mx08ConnectStatus reconnect and start a fresh reader.
    ''' </summary>
    Public Sub Mx08_Takip()
        On Error GoTo Hata
        While True
            Application.DoEvents()
            If Not Mx08ETHSocket Is Nothing Then
                If Mx08ETHSocket.Connected = True Then
                    Dim Durum As String
                    Durum = Mx08_Oku(Mx08ETHSocket)
                    If Durum = "HATA" Then
                        Mx08_Connect_Status = False
                        Mx08ETHSocket.Close()
                        Mx08ETHSocket = Nothing
                        Exit While
                    Else
                        EthGelen = Durum
                    End If
                Else
                    Mx08_Connect_Status = False
                    Mx08ETHSocket.Close()
                    Mx08ETHSocket = Nothing
                    Exit While
                End If
            Else
                Mx08_Connect_Status = False
                Mx08ETHSocket = Nothing
                Exit While
            End If
        End While
        Exit Sub
Hata:
        Mx08ETHSocket = Nothing
        Exit Sub
    End Sub

    ''' <summary>
    ''' On Error Resume Next swallows failures, so a send while the socket is Nothing or closed does
    ''' nothing and raises no error.
    ''' </summary>
    Private Sub GönderX(ByVal Durum As Socket, ByVal Data As String)
        Dim Dizi As Byte()
        On Error Resume Next
        Dizi = System.Text.ASCIIEncoding.ASCII.GetBytes(Data)
        Durum.Send(Dizi, Dizi.Length, SocketFlags.None)
    End Sub

    Sub LedStatus()
        If Mx08_Connect_Status = True Then
            Pik10.Image = PikY.Image
        Else : Pik10.Image = PikK.Image
        End If
    End Sub

    ''' <summary>
    ''' The reply shown on each tick comes from an earlier poll, because the stored text is
    ''' displayed before this tick's "10P" request goes out.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        If Mx08_Connect_Status = True Then
            AgrYerleştir()
            GönderX(Mx08ETHSocket, "10P" & vbCrLf)

        End If
        LedStatus()
    End Sub

    Sub AgrYerleştir()
        Dim BulunanText As String
        Dim BulunanYer As Integer
        ' The reply is read once, so one that the reader thread stores meanwhile is kept for the next tick.
        BulunanText = EthGelen

        ' InStr gives 0 when "10P" is absent, including on an empty reply, and the label is then
        ' left unchanged.
        BulunanYer = InStr(1, BulunanText, "10P")
        If Not BulunanYer = 0 Then
            ' Skips "10P" and two more characters and takes eight: with "10P" at position 1,
            ' characters 6 through 13 are shown.
            LC1A.Text = Mid(BulunanText, BulunanYer + 5, 8)
            ' Clearing stops the same reply from being shown again on later ticks; a newer one stays.
            Interlocked.CompareExchange(EthGelen, "", BulunanText)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GönderX(Mx08ETHSocket, "10Z" & vbCrLf)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GönderX(Mx08ETHSocket, "10T" & vbCrLf)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        GönderX(Mx08ETHSocket, "10C" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Disabling the timer after its first tick means only one connect thread is ever started.
    ''' </summary>
    Private Sub AnaTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnaTimer.Tick
        Mx08ConnectCheck = Nothing
        Mx08ConnectCheck = New Thread(AddressOf Mx08ConnectStatus)
        Mx08ConnectCheck.IsBackground = True
        Mx08ConnectCheck.Start()
        AnaTimer.Enabled = False
    End Sub
End Class
