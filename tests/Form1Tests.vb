Imports Xunit

' Form1 runs against the Mx08 stand-in on 127.0.0.1, one port a test, on the form's own timers and threads.
Public Class Form1Tests

    ''' <summary>
    ''' Tests take ports from here, the first getting 20101, so one test's stub cannot answer
    ''' another test's form.
    ''' </summary>
    Private Shared SonPort As Integer = 20100

    ' Points the indicator address at this machine, then creates and shows Form1 as the program does.
    Private Shared Function FormAç(ByVal Port As Integer) As Form1
        ' Written before New Form1 so the form built next uses this address and port.
        Global.WindowsApplication1.My.MySettings.Default("AyarIP") = "127.0.0.1"
        Global.WindowsApplication1.My.MySettings.Default("AyarPort") = CStr(Port)
        Dim Form As New Form1()
        Form.Show()
        Return Form
    End Function

    Private Shared Function YeniPort() As Integer
        SonPort += 1
        Return SonPort
    End Function

    ' Pumps the form's messages until Koşul holds, at most ten seconds.
    Private Shared Function Bekle(ByVal Koşul As Func(Of Boolean)) As Boolean
        ' Messages are pumped on each pass so the form's timer and UI work can run on this thread
        ' while the test waits.
        Dim Son As Date = Date.Now.AddSeconds(10)
        While Date.Now < Son
            Application.DoEvents()
            If Koşul() Then Return True
            Threading.Thread.Sleep(20)
        End While
        ' One last check after the deadline, so a condition that turned true during the final
        ' sleep still counts.
        Return Koşul()
    End Function

    Private Shared Function Gösteriyor(ByVal Form As Form1, ByVal Ağırlık As String) As Boolean
        ' The match is exact, leading spaces included, as the stub pads the two-decimal weight to
        ' eight characters.
        Return Bekle(Function() Form.LC1A.Text = Ağırlık)
    End Function

    <Fact>
    Public Sub Label2ShowsTheConfiguredAddress()
        Dim Port As Integer = YeniPort()
        Using Form As Form1 = FormAç(Port)
            Assert.Equal("IP > Port : 127.0.0.1 > " & Port, Form.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LinkLightFollowsTheIndicatorAndRelinks()
        Dim Port As Integer = YeniPort()
        Using Form As Form1 = FormAç(Port)
            ' With nothing listening yet, the light must hold PikK's image; Is compares Image
            ' object references.
            Assert.True(Bekle(Function() Form.Pik10.Image Is Form.PikK.Image))
            Dim Gösterge As New Mx08Stub.Mx08Stub(Port)
            Assert.True(Bekle(Function() Form.Pik10.Image Is Form.PikY.Image))
            ' A link that the indicator closes reads as lost, not as an empty reply.
            Dim Bağlantı As New Net.Sockets.TcpClient("127.0.0.1", Port)
            Bağlantı.Client.Send(Text.Encoding.ASCII.GetBytes("10P" & vbCrLf))
            Assert.StartsWith("10P", Form.Mx08_Oku(Bağlantı.Client))
            Gösterge.Durdur()
            Assert.Equal("HATA", Form.Mx08_Oku(Bağlantı.Client))
            Assert.True(Bekle(Function() Form.Pik10.Image Is Form.PikK.Image))
            ' A fresh stub on the same port must bring the light back to PikY without any call
            ' from the test, so the form relinks by itself.
            Gösterge = New Mx08Stub.Mx08Stub(Port)
            Assert.True(Bekle(Function() Form.Pik10.Image Is Form.PikY.Image))
            Gösterge.Durdur()
        End Using
    End Sub

    <Fact>
    Public Sub LC1AShowsTheLiveWeight()
        Dim Port As Integer = YeniPort()
        Dim Gösterge As New Mx08Stub.Mx08Stub(Port)
        Gösterge.Yük = 12.5D
        Using Form As Form1 = FormAç(Port)
            ' 12.5 formats as "12.50" and PadLeft(8) gives three leading spaces; 1234.75 below
            ' leaves one.
            Assert.True(Gösteriyor(Form, "   12.50"))
            Gösterge.Yük = 1234.75D
            Assert.True(Gösteriyor(Form, " 1234.75"))
        End Using
        Gösterge.Durdur()
    End Sub

    <Fact>
    Public Sub ZeroShowsNothingOnTheScale()
        Dim Port As Integer = YeniPort()
        Dim Gösterge As New Mx08Stub.Mx08Stub(Port)
        Gösterge.Yük = 3D
        Using Form As Form1 = FormAç(Port)
            Assert.True(Gösteriyor(Form, "    3.00"))
            ' These expectations follow the stub's 10Z: the zero point becomes 3, so 3 reads 0.00
            ' and a load of 5 reads 5 - 3 = 2.00.
            Form.Button1.PerformClick()
            Assert.True(Gösteriyor(Form, "    0.00"))
            Gösterge.Yük = 5D
            Assert.True(Gösteriyor(Form, "    2.00"))
        End Using
        Gösterge.Durdur()
    End Sub

    <Fact>
    Public Sub TareTakesTheLoadOffAndClearPutsItBack()
        Dim Port As Integer = YeniPort()
        Dim Gösterge As New Mx08Stub.Mx08Stub(Port)
        Gösterge.Yük = 4D
        Using Form As Form1 = FormAç(Port)
            Assert.True(Gösteriyor(Form, "    4.00"))
            ' These follow the stub's 10T and 10C: tare becomes 4 - 0 = 4, a load of 10 reads
            ' 6.00, and clearing the tare returns the full 10.00.
            Form.Button2.PerformClick()
            Assert.True(Gösteriyor(Form, "    0.00"))
            Gösterge.Yük = 10D
            Assert.True(Gösteriyor(Form, "    6.00"))
            Form.Button3.PerformClick()
            Assert.True(Gösteriyor(Form, "   10.00"))
        End Using
        Gösterge.Durdur()
    End Sub

    <Fact>
    Public Sub ButtonsWithoutALinkAreIgnored()
        ' No stub listens on this port; the test passes as long as the clicks raise no exception.
        Using Form As Form1 = FormAç(YeniPort())
            Form.Button1.PerformClick()
            Form.Button2.PerformClick()
            Form.Button3.PerformClick()
        End Using
    End Sub
End Class
