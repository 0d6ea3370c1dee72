''' <summary>
''' Checks a single meter panel through the main window. It covers which meters show and run, how
''' sentences become speed and direction, boost and limits, timeouts, the read and write folders,
''' the test link and backup sources. Most tests hand sentences straight to a meter with Feed. One
''' sends them through a socat pseudo-terminal pair, and another lets the window poll a folder.
''' </summary>
Public Class MeterTests
    Inherits FormTest

    Private ReadOnly _sFolder As String = NewFolder()

    Private Shared Function Light(frm As evneLix.frmMain, iMeter As Integer) As Color
        ' The array is indexed by meter number, so meter 1 is at index 1.
        Return CType(GetPrivate(frm, "_colStatusLights"), Color())(iMeter)
    End Function

    <Fact>
    Public Sub DeviceCountShowsMetersAndStartStopsThem()
        Dim frm = StartClean(_sFolder, "WINDMETER1PORT", "COM77", "WINDMETER2PORT", "COM78", "WINDMETER3PORT", "COM79")
        ' Index 1 shows two meters, so meter 3 stays hidden and its timer idle even though it has
        ' a port.
        frm.cboDevices.SelectedIndex = 1
        Assert.True(frm.SingleMeter2.Visible)
        Assert.False(frm.SingleMeter3.Visible)

        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        ' A second click opens no second frmTCPverso, as the count of 1 shows.
        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        Assert.True(frm.TimerXML.Enabled)
        Assert.True(frm.SingleMeter2.TimerAgeCounter.Enabled)
        Assert.False(frm.SingleMeter3.TimerAgeCounter.Enabled)
        Assert.Equal(1, Application.OpenForms.OfType(Of evneLix.frmTCPverso)().Count())

        ' Stopping turns off the feed timer and the age timers, and the age shows <off>.
        CallPrivate(frm, "panelStop_MouseClick", frm, Nothing)
        Assert.False(frm.TimerXML.Enabled)
        Assert.False(frm.SingleMeter2.TimerAgeCounter.Enabled)
        Assert.Equal("<off>", frm.SingleMeter1.lblAge.Text)

        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        ' Closing the window stops the meters just as the stop button does.
        frm.Close()
        Assert.False(frm.SingleMeter1.TimerAgeCounter.Enabled)
        Assert.Equal("<off>", frm.SingleMeter2.lblAge.Text)
    End Sub

    <Fact>
    Public Sub SerialMeterReadsSentencesFromItsPort()
        Dim sOldDir As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = _sFolder
        ' socat links two pseudo-terminals as COM3 and COM3-meter in the working directory. The
        ' window opens COM3, and the test writes to the other end.
        Dim socat As Process = Process.Start("socat", "pty,raw,echo=0,link=COM3 pty,raw,echo=0,link=COM3-meter")
        Try
            Assert.True(WaitFor(Function() File.Exists("COM3") And File.Exists("COM3-meter"), 5))
            Dim frm = StartClean(_sFolder, "WINDMETER1PORT", "COM3")
            CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
            Using port As New FileStream("COM3-meter", FileMode.Open, FileAccess.Write)
                Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(">Q,358,12.0,P,Chk,Chk" & vbLf)
                port.Write(bytes, 0, bytes.Length)
            End Using
            Assert.True(WaitFor(Function() frm.SingleMeter1.lblSpeed.Text = "12", 5))
            Assert.Equal("358", frm.SingleMeter1.lblDir.Text)
            Assert.True(WaitFor(Function() Light(frm, 1) = Color.Green, 3))
        Finally
            socat.Kill()
            Environment.CurrentDirectory = sOldDir
        End Try
    End Sub

    <Fact>
    Public Sub SentencesInEachUnitAndFormBecomeMph()
        Dim meter = StartClean(_sFolder).SingleMeter1
        ' The expected values are 10 m/s, 10 knots, 36 km/h and 1000 feet per minute in mph,
        ' rounded: about 22.4, 11.5, 22.4 and 11.4.
        Dim cases = {(">Q,90,10,M,Chk,Chk", "22"), (">Q,90,10,N,Chk,Chk", "12"), (">Q,90,36,K,Chk,Chk", "22"),
                     (">Q,90,1000,F,Chk,Chk", "11"), (">Q,90,12,P,Chk,Chk", "12")}
        For Each c In cases
            Feed(meter, c.Item1)
            Assert.Equal(c.Item2, meter.lblSpeed.Text)
        Next
        Assert.Equal("90", meter.lblDir.Text)

        ' Tab form: 14 fields, with direction at index 11 and speed at index 13.
        Feed(meter, String.Join(vbTab, Enumerable.Range(0, 14).Select(Function(i) If(i = 11, "45", If(i = 13, "7", "x")))))
        Assert.Equal("7", meter.lblSpeed.Text)
        Assert.Equal("45", meter.lblDir.Text)

        Dim sCount As String = meter.lblCount.Text
        ' A comma sentence one field short and a tab line of 13 fields are both ignored: speed
        ' stays 7 and the count is unchanged.
        Feed(meter, ">Q,200,30,P,Chk")
        Feed(meter, String.Join(vbTab, Enumerable.Repeat("30", 13)))
        Assert.Equal("7", meter.lblSpeed.Text)
        Assert.Equal(sCount, meter.lblCount.Text)
    End Sub

    <Fact>
    Public Sub BoostClampsAndDirectionAdjustApply()
        Dim meter = StartClean(_sFolder).SingleMeter1
        ' Boost 2 applies only while chkBoost is checked, so 12 stays 12 and then becomes 14.
        meter.txtBoost.Text = "2"
        Feed(meter, ">Q,350,12,P,Chk,Chk")
        Assert.Equal("12", meter.lblSpeed.Text)
        meter.chkBoost.Checked = True
        Feed(meter, ">Q,350,12,P,Chk,Chk")
        Assert.Equal("14", meter.lblSpeed.Text)

        meter.txtMaxSpeed.Text = "10"
        ' A maximum of 10 clamps the boosted 14 to 10.
        CallPrivate(meter, "txtMaxSpeed_LostFocus", meter, EventArgs.Empty)
        Feed(meter, ">Q,350,12,P,Chk,Chk")
        Assert.Equal("10", meter.lblSpeed.Text)

        meter.txtMinSpeed.Text = "5"
        CallPrivate(meter, "txtMinSpeed_LostFocus", meter, EventArgs.Empty)
        meter.chkBoost.Checked = False
        ' With boost off, a reading of 1 is raised to the minimum 5.
        Feed(meter, ">Q,350,1,P,Chk,Chk")
        Assert.Equal("5", meter.lblSpeed.Text)

        meter.txtDirAdjust.Text = "20"
        CallPrivate(meter, "txtDirAdjust_LostFocus", meter, EventArgs.Empty)
        ' The adjustment is added without wrapping at 360, so 350 + 20 shows as 370.
        Feed(meter, ">Q,350,8,P,Chk,Chk")
        Assert.Equal("370", meter.lblDir.Text)
        Assert.Equal("20", kmtUtils.GetConfigSetting("WINDDIRADJUST1"))
    End Sub

    <Fact>
    Public Sub NoReadingPastTheTimeoutFlashesRedAndAReadingTurnsItGreen()
        Dim frm = StartClean(_sFolder, "WINDMETER1PORT", "COM77", "TIMEOUTALERT", "1")
        Dim meter = frm.SingleMeter1
        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        ' With TIMEOUTALERT 1, a second without a reading shows 1sec(s) and turns the panel and
        ' light 1 red.
        Assert.True(WaitFor(Function() meter.lblAge.Text = "1sec(s)" And meter.BackColor = Color.Red, 5))
        Assert.Equal(Color.Red, Light(frm, 1))

        Feed(meter, ">Q,358,12.0,P,Chk,Chk")
        ' One reading turns the panel gray again and the light green.
        Assert.True(WaitFor(Function() meter.BackColor = Color.Gray, 3))
        Assert.Equal(Color.Green, Light(frm, 1))
    End Sub

    <Fact>
    Public Sub ReadFolderIsPolledAndWriteFolderGetsEverySentence()
        Directory.CreateDirectory(_sFolder & "/in")
        ' The meter on COM3 reads PORT3.TXT, named after the port's number, from READFOLDER.
        Dim frm = StartClean(_sFolder, "WINDMETER1PORT", "COM3", "READFOLDER", _sFolder & "\in", "TIMEOUTALERT", "1")
        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        File.WriteAllText(_sFolder & "/in/PORT3.TXT", ">Q,120,9,P,Chk,Chk")
        Assert.True(WaitFor(Function() frm.SingleMeter1.lblSpeed.Text = "9", 3))
        Assert.Equal("120", frm.SingleMeter1.lblDir.Text)
        ' A file that is not written again is no new reading, so once the start-up flash is over
        ' the meter times out.
        Assert.True(WaitFor(Function() Not frm.SingleMeter1.TimerFlash.Enabled, 3))
        Assert.True(WaitFor(Function() frm.SingleMeter1.BackColor = Color.Red, 5))
        ' Writing the file again counts as a new reading.
        File.WriteAllText(_sFolder & "/in/PORT3.TXT", ">Q,130,11,P,Chk,Chk")
        Assert.True(WaitFor(Function() frm.SingleMeter1.lblSpeed.Text = "11", 3))
        frm.Close()

        ' WRITEFOLDER gets every sentence, understood or not, and each one replaces the last in
        ' PORT3.TXT.
        Dim frm2 = StartClean(_sFolder, "WINDMETER1PORT", "COM3", "WRITEFOLDER", _sFolder & "\out")
        Feed(frm2.SingleMeter1, "not understood")
        Assert.Equal("not understood", File.ReadAllText(_sFolder & "/out/PORT3.TXT"))
        Feed(frm2.SingleMeter1, ">Q,1,2,P,Chk,Chk")
        Assert.Equal(">Q,1,2,P,Chk,Chk", File.ReadAllText(_sFolder & "/out/PORT3.TXT"))
    End Sub

    <Fact>
    Public Sub TestLinkFeedsSteppedTestSentences()
        Dim meter = StartClean(_sFolder).SingleMeter5
        ' Each click feeds a test sentence one step higher, so speed goes 3 then 4, at 358
        ' degrees.
        CallPrivate(meter, "lnkTest_LinkClicked", meter, Nothing)
        Assert.Equal("3", meter.lblSpeed.Text)
        CallPrivate(meter, "lnkTest_LinkClicked", meter, Nothing)
        Assert.Equal("4", meter.lblSpeed.Text)
        Assert.Equal("358", meter.lblDir.Text)
    End Sub

    <Fact>
    Public Sub BackupSourceAveragesTwoMetersInYellow()
        Dim frm = StartClean(_sFolder, "BACKUPSOURCE1", "")
        Dim meter = frm.SingleMeter1
        ' The answer 2;3 is rejected with a message, and BACKUPSOURCE1 stays empty.
        Using dialogs As New DialogAnswerer("2;3")
            CallPrivate(meter, "lnkFallBack_LinkClicked", meter, Nothing)
            Assert.Contains("Format not recognised", dialogs.Messages)
        End Using
        Assert.Equal("", kmtUtils.GetConfigSetting("BACKUPSOURCE1"))
        ' 2,3 is accepted, and the setting and the link text now name meters 2 and 3.
        Using dialogs As New DialogAnswerer("2,3")
            CallPrivate(meter, "lnkFallBack_LinkClicked", meter, Nothing)
        End Using
        Assert.Equal("2,3", kmtUtils.GetConfigSetting("BACKUPSOURCE1"))
        Assert.Equal("Backup Source (2,3)", meter.lnkFallBack.Text)

        Feed(frm.SingleMeter2, ">Q,80,10,P,Chk,Chk")
        Feed(frm.SingleMeter3, ">Q,100,20,P,Chk,Chk")
        meter.chkBackupEnabled.Checked = True
        ' With backup on, meter 1 shows the mean of meters 2 and 3: (10+20)/2 = 15 at (80+100)/2 =
        ' 90. Its light turns yellow.
        Assert.True(WaitFor(Function() meter.lblSpeed.Text = "15", 3))
        Assert.Equal("90", meter.lblDir.Text)
        Assert.Equal(Color.Yellow, Light(frm, 1))
        ' While backup is on, meter 1's own reading of 40 is not shown.
        Feed(meter, ">Q,300,40,P,Chk,Chk")
        Assert.Equal("15", meter.lblSpeed.Text)
    End Sub

End Class
