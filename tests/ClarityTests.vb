Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Drives the main window's TCP output against local listeners. Each test reads what arrives on the
''' accepted sockets and compares it with the expected GV name=value lines.
''' </summary>
Public Class ClarityTests
    Inherits FormTest

    Private ReadOnly _sFolder As String = NewFolder()
    ''' <summary>
    ''' Port 0 lets the system pick a free port. StartClarity copies that port into the window's
    ''' first port box, so this listener receives port 1.
    ''' </summary>
    Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, 0)
    ''' <summary>
    ''' Receives ports 2 and 3 in ClarityFormOpensSendsEndsAndClears. Both point at this one address
    ''' there, so it accepts two connections.
    ''' </summary>
    Private ReadOnly _extraListener As New TcpListener(IPAddress.Loopback, 0)

    Private Shared Function Received(client As TcpClient) As String
        ' The window sends from its own message loop, so events are pumped for 0.3 s first. Only
        ' bytes already waiting are read, and an empty string means nothing arrived in that time.
        Pump(0.3)
        If client.Available = 0 Then Return ""
        Dim bytes(client.Available - 1) As Byte
        client.GetStream().Read(bytes, 0, bytes.Length)
        Return Text.Encoding.ASCII.GetString(bytes)
    End Function

    Private Shared Function Accept(listener As TcpListener) As TcpClient
        ' Fails the test unless a connection is waiting within 2 s, so the blocking accept below
        ' does not hang.
        Assert.True(WaitFor(Function() listener.Pending(), 2))
        Return listener.AcceptTcpClient()
    End Function

    Private Function StartClarity(ParamArray settings() As String) As evneLix.frmMain
        _listener.Start()
        ' StartMain stores the pairs in order and a later key overwrites an earlier one. The
        ' caller's pairs, joined on last, therefore win: OUTPUTRAWVALUES 1 replaces the 0 here.
        Dim frm = StartClean(_sFolder, {"TCPPORT2", "", "TCPPORT3", "", "OUTPUTRAWVALUES", "0", "HoleA-HOLENAME", "7", "HoleA-WCY", "", "HoleA-HOLEOFFSET", "",
                                        "WINDMETER1PORT", "COM77", "WINDMETER2PORT", "COM78", "GRAPHLOWER", "10", "GRAPHUPPER", "25"}.Concat(settings).ToArray())
        ' Index 1 shows two meters, the two given COM ports above.
        frm.cboDevices.SelectedIndex = 1
        ' Starts the meters and opens the single frmTCPverso window that the next line looks up.
        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        Application.OpenForms.OfType(Of evneLix.frmTCPverso)().Single().txtPort.Text = CType(_listener.LocalEndpoint, IPEndPoint).Port.ToString()
        Return frm
    End Function

    <Fact>
    Public Sub EachFeedSendsMeterHoleAndGraphValuesToClarity()
        Dim frm = StartClarity("OUTPUTRAWVALUES", "1", "CLARITYBARFOLDER", "/bars")
        CallPrivate(frm, "panelShowHoles_Click", frm, EventArgs.Empty)
        ' Hole A becomes active; its name 7 is expected back as GV1001.
        CallPrivate(frm, "btnActiveHole1_Click", frm.btnActiveHole1, EventArgs.Empty)
        frm.chkGraph.Checked = True
        Feed(frm.SingleMeter1, ">Q,358,12,P,Chk,Chk")
        Feed(frm.SingleMeter2, ">Q,90,5,P,Chk,Chk")
        frm.RefreshXML(1)
        ' Accepted only after the refresh; AcceptTcpClient blocks until the window has connected.
        Using client As TcpClient = _listener.AcceptTcpClient()
            Dim NL As String = Environment.NewLine
            Dim sLines As String = Received(client)
            ' Each meter sends a speed and direction pair: meter 1 gives GV10=12 and GV11=358,
            ' meter 2 gives GV20=5 and GV21=90.
            Assert.StartsWith("GV10=12" & NL & "GV11=358" & NL & "GV20=5" & NL & "GV21=90" & NL & "GV1001=7" & NL & "GV1003=0" & NL, sLines)
            Assert.Contains("GV1013=0" & NL, sLines)
            ' Bar paths join the CLARITYBARFOLDER value /bars, a backslash and a bar file name.
            Assert.Contains("GV1025=/bars\Bar2.tga" & NL & "GV1026=/bars\Bar0.tga" & NL, sLines)
            Assert.EndsWith("GV1050=" & _sFolder & "\TestGraphicA.PNG" & NL, sLines)

            ' With output disabled a refresh sends nothing, so Received waits its 0.3 s and
            ' returns an empty string.
            frm.chkClarityEnabled.Checked = False
            frm.RefreshXML(1)
            Assert.Equal("", Received(client))
        End Using
    End Sub

    <Fact>
    Public Sub ClarityFormOpensSendsEndsAndClears()
        ' Automatic sends are off, so only the buttons below write to the sockets.
        StartClarity().chkClarityEnabled.Checked = False
        Dim clarity = Application.OpenForms.OfType(Of evneLix.frmTCPverso)().Single()
        _extraListener.Start()
        Dim sExtra As String = "127.0.0.1:" & CType(_extraListener.LocalEndpoint, IPEndPoint).Port
        clarity.txtPort2.Text = sExtra
        ' LostFocus stores port 2 as TCPPORT2. Port 3 is only typed, yet btnOpen still opens it.
        CallPrivate(clarity, "txtPort2_LostFocus", clarity, EventArgs.Empty)
        Assert.Equal(sExtra, kmtUtils.GetConfigSetting("TCPPORT2"))
        clarity.txtPort3.Text = sExtra
        CallPrivate(clarity, "btnOpen_Click", clarity, EventArgs.Empty)
        Assert.StartsWith("3 Ports Open", clarity.txtTraffic.Text)
        Using first As TcpClient = Accept(_listener), second As TcpClient = Accept(_extraListener), third As TcpClient = Accept(_extraListener)
            clarity.txtVar.Text = "5"
            clarity.txtVal.Text = "abc"
            ' One send writes the same GV line to every open port.
            CallPrivate(clarity, "btnSend_Click", clarity, EventArgs.Empty)
            Assert.Equal("GV5=abc" & Environment.NewLine, Received(first))
            Assert.Equal("GV5=abc" & Environment.NewLine, Received(second))
            Assert.Equal("GV5=abc" & Environment.NewLine, Received(third))

            ' Clarity closes the connection: the failed send is shown and the next send opens it again.
            first.Close()
            ' Two sends are made because a write to a connection the peer has just closed may
            ' still succeed locally. The failure shows on a later write.
            For Each sVal As String In {"a", "b"}
                clarity.txtVal.Text = sVal
                CallPrivate(clarity, "btnSend_Click", clarity, EventArgs.Empty)
                Pump(0.2)
            Next
            Assert.Contains("Send FAILED", clarity.txtTraffic.Text)
            clarity.txtVal.Text = "c"
            ' After the failure the next send connects to port 1 again, as the accept below shows.
            CallPrivate(clarity, "btnSend_Click", clarity, EventArgs.Empty)
            Using again As TcpClient = Accept(_listener)
                Assert.Equal("GV5=c" & Environment.NewLine, Received(again))

                CallPrivate(clarity, "Button1_Click", clarity, EventArgs.Empty)
                Pump(0.2)
                ' Read returning 0 bytes means Button1_Click closed the connection from the
                ' window's side.
                Assert.Equal(0, again.GetStream().Read(New Byte(9) {}, 0, 10))
            End Using
        End Using
        _extraListener.Stop()
        ' Button2_Click empties the traffic text.
        CallPrivate(clarity, "Button2_Click", clarity, EventArgs.Empty)
        Assert.Equal("", clarity.txtTraffic.Text)

        _listener.Stop()
        ' With nothing listening on port 1, SetGlobalValue returns False and logs the failed open
        ' at the top of the traffic text.
        Assert.False(CBool(clarity.SetGlobalValue(5, "x")))
        Assert.StartsWith("Port 1 Open FAILED", clarity.txtTraffic.Text)
        ' All tests share one settings file, so TCPPORT2 is cleared for those that follow.
        kmtUtils.SetConfigSetting("TCPPORT2", "")
    End Sub

    <Fact>
    Public Sub WindGraphBlockCyclesItsGraphicAndDrawsTheInstalledBars()
        Dim sOldDir As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = _sFolder
        Try
            ' Mono's GDI+ takes backslashes literally, so the bars are installed under their Windows names.
            Dim sAssets As String = "C:\temp\pinpoint\WindAssets2\"
            ' Bar0 is white and Bar2 red, so one pixel tells which bar was drawn.
            Using bmp As New Bitmap(8, 8)
                Graphics.FromImage(bmp).Clear(Color.White)
                bmp.Save(sAssets & "Second1-Bar0.png")
                Graphics.FromImage(bmp).Clear(Color.Red)
                bmp.Save(sAssets & "Second1-Bar2.png")
            End Using
            Dim sGraphic As String = _sFolder & "\TestGraphicA.PNG"
            ' ln -s makes the backslash path, as the feed names the graphic, a link to the real
            ' file in the folder. What the window writes through it is read back below.
            Process.Start("ln", "-s """ & _sFolder & "/TestGraphicA.PNG"" """ & sGraphic & """").WaitForExit()
            Dim frm = StartClarity()
            frm.chkClarityEnabled.Checked = False
            frm.chkGraph.Checked = True
            Feed(frm.SingleMeter1, ">Q,358,12,P,Chk,Chk")
            frm.RefreshXML(1)
            Dim NL As String = Environment.NewLine
            ' The graph block carries meter 1's speed 12 and direction 358, plus GRAPHLOWER 10 and
            ' GRAPHUPPER 25 with MPH.
            Assert.Contains("  <GRAPH1>" & NL & "    <SPEED>12</SPEED>" & NL & "    <DIRECTION>358</DIRECTION>" & NL &
                            "    <GRAPHIC>" & sGraphic & "</GRAPHIC>" & NL & "    <Min>10MPH</Min>" & NL & "    <Max>25MPH</Max>" & NL &
                            "  </GRAPH1>" & NL & "</PINPOINT>", File.ReadAllText(_sFolder & "/Wind.xml"))
            Using drawn As New Bitmap(_sFolder & "/TestGraphicA.PNG")
                ' Red means Bar2, not Bar0, was drawn for the 12 mph reading; the picture box
                ' shows the same image.
                Assert.Equal(Color.Red.ToArgb(), drawn.GetPixel(4, 4).ToArgb())
            End Using
            Assert.Equal(Color.Red.ToArgb(), CType(frm.PictureBox1.Image, Bitmap).GetPixel(4, 4).ToArgb())

            ' Each further refresh moves the graphic to the next of four names, so after A come B,
            ' C, D and A again.
            For Each sSuffix As String In {"B", "C", "D", "A"}
                frm.RefreshXML(1)
                Assert.Contains("\TestGraphic" & sSuffix & ".PNG</GRAPHIC>", File.ReadAllText(_sFolder & "/Wind.xml"))
            Next
        Finally
            Environment.CurrentDirectory = sOldDir
        End Try
    End Sub

End Class
