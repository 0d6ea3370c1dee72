''' <summary>
''' Checks the XML feeds the main window writes and the daily logs a meter keeps. Settings go in
''' through StartClean, readings through Feed, and the timer or RefreshXML writes the files that the
''' tests read back. Private fields are set by reflection to force a new minute or hour. One test
''' closes the window and starts a second on the same folder to see the stored maximum return.
''' </summary>
Public Class FeedTests
    Inherits FormTest

    Private ReadOnly _sFolder As String = NewFolder()

    <Fact>
    Public Sub TimerWritesThePinPointFeedAndTheMstAndSkyFeeds()
        ' WINDSKYXML points into a folder that does not exist, so that feed fails while the MST
        ' feed succeeds.
        Dim frm = StartClean(_sFolder, "WINDMETER1PORT", "COM77", "WINDMETER2PORT", "COM78", "WINDMETER3PORT", "COM79", "WINDSPEEDSUFFIX", "mph",
                             "WINDMSTXML", _sFolder & "\mst.xml", "WINDSKYXML", _sFolder & "\missing\sky.xml")
        ' Only two meters are shown, so meter 3's port gives no WIND3 block.
        frm.cboDevices.SelectedIndex = 1
        frm.SingleMeter1.txtLocationDesc.Text = "Tee 1"
        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        Feed(frm.SingleMeter1, ">Q,200,10,P,Chk,Chk")
        Feed(frm.SingleMeter1, ">Q,200,14,P,Chk,Chk")
        Feed(frm.SingleMeter2, ">Q,90,5,P,Chk,Chk")

        Dim sFeed As String = _sFolder & "/Wind.xml"
        ' Speed 5 from meter 2 shows the timer has written the feed after all three readings.
        Assert.True(WaitFor(Function() File.Exists(sFeed) AndAlso File.ReadAllText(sFeed).Contains("<SPEED>5mph</SPEED>"), 5))
        Dim sXML As String = File.ReadAllText(sFeed)
        Dim NL As String = Environment.NewLine
        ' Meter 1 reports 12, the mean of its readings 10 and 14. The speed image is named after
        ' that speed.
        Assert.Contains("  <WIND1>" & NL & "    <SPEED>12mph</SPEED>" & NL & "    <DIRECTION>200</DIRECTION>" & NL &
                        "    <LOCATION>Tee 1</LOCATION>" & NL & "    <SPEEDIMAGE>" & _sFolder & "\SpeedImage\12.tga</SPEEDIMAGE>", sXML)
        Assert.DoesNotContain("WIND3", sXML)
        Assert.Equal("OK", frm.lblUpdated.Text)
        Assert.True(WaitFor(Function() frm.lblSKYupdated.Text = "failed", 3))
        Assert.Contains("<WIND2>", File.ReadAllText(_sFolder & "/mst.xml"))
        Assert.Equal("OK", frm.lblMSTupdated.Text)
    End Sub

    <Fact>
    Public Sub StatusLightsShowEachMetersLastColour()
        Dim frm = StartClean(_sFolder)
        Feed(frm.SingleMeter2, ">Q,90,5,P,Chk,Chk")
        Dim lights() As Color = CType(GetPrivate(frm, "_colStatusLights"), Color())
        Assert.Equal(Color.Green, lights(2))
        Assert.Equal(Color.LightGray, lights(3))
        Dim h As Integer = frm.panelStatus.Height
        Using bmp As New Bitmap(frm.panelStatus.Width, h)
            frm.panelStatus.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, h))
            ' Lights are squares of panel height h set side by side, so light i is sampled at its
            ' centre: i*h + h/2 across and h/2 down.
            Assert.Equal(Color.Green.ToArgb(), bmp.GetPixel(2 * h + h \ 2, h \ 2).ToArgb())
            Assert.Equal(Color.LightGray.ToArgb(), bmp.GetPixel(3 * h + h \ 2, h \ 2).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub MeterKeepsMinuteInstantAndHourLogsAndRestoresItsMaximum()
        Dim frm = StartClean(_sFolder, "WINDMETER1PORT", "COM77")
        Dim meter = frm.SingleMeter1
        Dim sLogs As String = _sFolder & "/DailyLogs/WIND1-" & kmtUtils.ShortReadableDate(Date.Now)
        Feed(meter, ">Q,350,10,P,Chk,Chk")
        Feed(meter, ">Q,10,14,P,Chk,Chk")
        Feed(meter, ">Q,10,12,P,Chk,Chk")
        ' Found by part of its name and its type, then set to the next minute. The next reading
        ' then closes the current minute.
        Dim minute = meter.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            First(Function(f) f.Name.Contains("iLastAddedMinute") And f.FieldType Is GetType(Integer))
        minute.SetValue(meter, (Date.Now.Minute + 1) Mod 60)
        Feed(meter, ">Q,10,20,P,Chk,Chk")
        Dim sMinute() As String = File.ReadAllLines(sLogs & ".TXT").Last().Split(","c)
        ' After hour and minute come count 3 and mean speed 12.00, since (10+14+12)/3 = 12. Then
        ' direction 3, about the mean of 350, 10 and 10, as 350 lies 10 degrees west of north. Min
        ' is 10.0 and max 14.0; the 20 that closed the minute is not counted.
        Assert.Equal({"3", "12.00", "3", "10.0", "14.0"}, sMinute.Skip(2))

        frm.RefreshXML(1)
        Assert.EndsWith(",14,10", File.ReadAllLines(sLogs & "-Instant.TXT").Last())
        ' The max file holds 14, not the 20 fed after the minute closed.
        Assert.Equal("14", File.ReadAllText(sLogs & "max.TXT"))
        meter.GetType().GetField("_iLastReportedHour", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            SetValue(meter, (Date.Now.Hour + 23) Mod 24)
        frm.RefreshXML(1)
        Assert.EndsWith("," & Date.Now.Hour & ",14,14", File.ReadAllLines(sLogs & "-Hour.TXT").Last())
        frm.Close()

        Dim frm2 = StartClean(_sFolder, "WINDMETER1PORT", "COM77")
        ' A new window reads the max file back into the meter's label.
        Assert.Equal("14", frm2.SingleMeter1.lblMaxSpd.Text)
        ' Past midnight the new day has no max file yet, so its maximum starts again.
        File.Delete(sLogs & "max.TXT")
        Feed(frm2.SingleMeter1, ">Q,10,9,P,Chk,Chk")
        frm2.RefreshXML(1)
        Assert.Equal("9", File.ReadAllText(sLogs & "max.TXT"))
    End Sub

End Class
