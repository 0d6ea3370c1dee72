Imports System.Net
Imports System.Net.Sockets

Public Class TcpTests
    Inherits FormTest

    Private ReadOnly _sFolder As String = NewFolder()

    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim iPort As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return iPort
    End Function

    <Fact>
    Public Sub TcpListenHandsLiveWindReadingsToTheMetersAndTestParsesTheSampleFeed()
        Dim iPort As Integer = FreePort()
        Dim frm = StartClean(_sFolder, "TCPPort", iPort.ToString(), "ReqTCPLoc", "", "WINDMETER1PORT", "TCP3-C", "WINDMETER2PORT", "TCP1-A", "WINDMETER3PORT", "TCP7-B")
        frm.cboDevices.SelectedIndex = 2
        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        Dim source = Threading.Tasks.Task.Run(
            Sub()
                Threading.Thread.Sleep(2000)
                Using client As New TcpClient("127.0.0.1", iPort)
                    Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes("{""WData"":[{""HoleId"":""3"",""LocId"":""C"",""Data"":[20,90]}],""Type"": ""LiveWind""}")
                    client.GetStream().Write(bytes, 0, bytes.Length)
                End Using
            End Sub)
        CallPrivate(frm, "panelListen_Click", frm, EventArgs.Empty)
        Dim tcp = Application.OpenForms.OfType(Of evneLix.frmTCP)().Single()
        Assert.Equal("Listening...", tcp.btnOpen.Text)
        Assert.True(WaitFor(Function() frm.SingleMeter1.lblSpeed.Text = "20", 5))
        Assert.Equal("90", frm.SingleMeter1.lblDir.Text)
        Assert.Equal("", frm.SingleMeter2.lblSpeed.Text)
        frm.RefreshXML(1)
        Assert.Contains("<SPEED>20</SPEED>", File.ReadAllText(_sFolder & "/Wind.xml"))
        Assert.Contains("20,90", File.ReadAllText(_sFolder & "/DailyLogs/WIND1-" & kmtUtils.ShortReadableDate(Date.Now) & "-Instant.TXT"))

        CallPrivate(tcp, "Button1_Click", tcp, EventArgs.Empty)
        Assert.Throws(Of SocketException)(Function() New TcpClient("127.0.0.1", iPort))

        CallPrivate(tcp, "Button2_Click", tcp, EventArgs.Empty)
        Assert.True(WaitFor(Function() frm.SingleMeter2.lblSpeed.Text = "13", 3))
        Assert.Equal("270", frm.SingleMeter2.lblDir.Text)
        Assert.Equal("8", frm.SingleMeter3.lblSpeed.Text)
        Assert.Contains("12-A,15,180", tcp.txtTraffic.Text)
    End Sub

End Class
