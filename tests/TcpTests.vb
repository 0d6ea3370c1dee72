Imports System.Net
Imports System.Net.Sockets

Public Class TcpTests
    Inherits FormTest

    ''' <summary>
    ''' Each test instance gets its own folder, passed to StartClean and read back for Wind.xml and
    ''' the daily logs.
    ''' </summary>
    Private ReadOnly _sFolder As String = NewFolder()

    ''' <summary>
    ''' Binding to port 0 lets the system pick an unused loopback port, which is read back and
    ''' released for the form to listen on.
    ''' </summary>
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
        ' Port values of the form TCP hole-loc tie feed entries to meters: hole 3 loc C to meter
        ' 1, hole 1 loc A to meter 2 and hole 7 loc B to meter 3.
        Dim frm = StartClean(_sFolder, "TCPPort", iPort.ToString(), "ReqTCPLoc", "", "WINDMETER1PORT", "TCP3-C", "WINDMETER2PORT", "TCP1-A", "WINDMETER3PORT", "TCP7-B")
        frm.cboDevices.SelectedIndex = 2
        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        ' The client waits two seconds so that panelListen_Click below opens the listener before
        ' it connects.
        Dim source = Threading.Tasks.Task.Run(
            Sub()
                Threading.Thread.Sleep(2000)
                Using client As New TcpClient("127.0.0.1", iPort)
                    ' One LiveWind message for hole 3, location C, with speed 20 and direction 90.
                    Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes("{""WData"":[{""HoleId"":""3"",""LocId"":""C"",""Data"":[20,90]}],""Type"": ""LiveWind""}")
                    client.GetStream().Write(bytes, 0, bytes.Length)
                End Using
            End Sub)
        CallPrivate(frm, "panelListen_Click", frm, EventArgs.Empty)
        Dim tcp = Application.OpenForms.OfType(Of evneLix.frmTCP)().Single()
        Assert.Equal("Listening...", tcp.btnOpen.Text)
        ' Readings arrive over a background connection, so the test polls up to five seconds;
        ' meter 2 has no matching entry and stays empty.
        Assert.True(WaitFor(Function() frm.SingleMeter1.lblSpeed.Text = "20", 5))
        Assert.Equal("90", frm.SingleMeter1.lblDir.Text)
        Assert.Equal("", frm.SingleMeter2.lblSpeed.Text)
        ' RefreshXML(1) puts meter 1's reading into Wind.xml, and today's WIND1 instant log is
        ' expected to hold the 20,90 pair.
        frm.RefreshXML(1)
        Assert.Contains("<SPEED>20</SPEED>", File.ReadAllText(_sFolder & "/Wind.xml"))
        Assert.Contains("20,90", File.ReadAllText(_sFolder & "/DailyLogs/WIND1-" & kmtUtils.ShortReadableDate(Date.Now) & "-Instant.TXT"))

        ' Button1 stops listening, so a new connection to the same port must be refused.
        CallPrivate(tcp, "Button1_Click", tcp, EventArgs.Empty)
        Assert.Throws(Of SocketException)(Function() New TcpClient("127.0.0.1", iPort))

        ' Button2 feeds the sample data without a socket: meter 2 gets 13 and 270, meter 3 gets 8,
        ' and the traffic box lists entries as hole-loc,speed,direction lines.
        CallPrivate(tcp, "Button2_Click", tcp, EventArgs.Empty)
        Assert.True(WaitFor(Function() frm.SingleMeter2.lblSpeed.Text = "13", 3))
        Assert.Equal("270", frm.SingleMeter2.lblDir.Text)
        Assert.Equal("8", frm.SingleMeter3.lblSpeed.Text)
        Assert.Contains("12-A,15,180" & Environment.NewLine, tcp.txtTraffic.Text)
    End Sub

    ''' <summary>
    ''' Connects after 1.5 seconds on a background task, schedules the client to close after
    ''' dSecsOpen seconds, and returns it open so the caller can write to it.
    ''' </summary>
    Private Shared Function ConnectLater(iPort As Integer, dSecsOpen As Double) As Threading.Tasks.Task(Of TcpClient)
        Return Threading.Tasks.Task.Run(
            Function()
                Threading.Thread.Sleep(1500)
                Dim client As New TcpClient("127.0.0.1", iPort)
                Threading.Tasks.Task.Delay(TimeSpan.FromSeconds(dSecsOpen)).ContinueWith(Sub(t) client.Close())
                Return client
            End Function)
    End Function

    <Fact>
    Public Sub SilentClientLeavesTheWindowFreeListenAgainRestartsAndSplitMessagesArrive()
        Dim iPort As Integer = FreePort()
        Dim frm = StartClean(_sFolder, "TCPPort", iPort.ToString(), "ReqTCPLoc", "", "WINDMETER1PORT", "TCP3-C", "WINDMETER2PORT", "TCP1-A")
        frm.cboDevices.SelectedIndex = 1
        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        ' This client connects but never sends, keeping the connection open for four seconds.
        ConnectLater(iPort, 4)
        CallPrivate(frm, "panelListen_Click", frm, EventArgs.Empty)
        Dim tcp = Application.OpenForms.OfType(Of evneLix.frmTCP)().Single()
        ' Pump(1) must finish within two seconds while the silent client is still connected, so
        ' that client must not block the form.
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Pump(1)
        Assert.True(watch.Elapsed.TotalSeconds < 2)

        ' The second client stays open 20 seconds; btnOpen_Click restarts listening before it
        ' connects.
        Dim second = ConnectLater(iPort, 20)
        CallPrivate(tcp, "btnOpen_Click", tcp, EventArgs.Empty)
        Assert.Equal("Listening...", tcp.btnOpen.Text)
        Dim sNext As String = "{""WData"":[{""HoleId"":""3"",""LocId"":""C"",""Data"":[25,100]}],""Type"": ""LiveWind""}"
        ' The first write holds two complete entries and then the first 30 characters of the next
        ' message, so one read carries several entries plus a partial tail.
        Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes("{""WData"":[{""HoleId"":""3"",""LocId"":""C"",""Data"":[20,90]},{""HoleId"":""1"",""LocId"":""A"",""Data"":[5,45]}],""Type"": ""LiveWind""}" & sNext.Substring(0, 30))
        second.Result.GetStream().Write(bytes, 0, bytes.Length)
        ' Meter 2 (hole 1, loc A) shows 5 from the second entry, while the traffic box shows the
        ' first entry.
        Assert.True(WaitFor(Function() frm.SingleMeter2.lblSpeed.Text = "5", 3))
        Assert.Contains("3-C,20,90" & Environment.NewLine, tcp.txtTraffic.Text)
        ' The remaining characters complete the held message, so meter 1 moves from 20 to 25.
        bytes = Text.Encoding.ASCII.GetBytes(sNext.Substring(30))
        second.Result.GetStream().Write(bytes, 0, bytes.Length)
        Assert.True(WaitFor(Function() frm.SingleMeter1.lblSpeed.Text = "25", 3))
        ' Stops the listener before the test ends.
        CallPrivate(tcp, "Button1_Click", tcp, EventArgs.Empty)
    End Sub

End Class
