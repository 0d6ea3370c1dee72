''' <summary>
''' Writes meter 1's daily log for today by hand, then runs the window's history buttons and reads
''' the XML they produce. Each log line holds hour, minute, a count, speed, direction, minimum and
''' maximum. DialogAnswerer closes the message box each button raises and keeps its text for the
''' assertions.
''' </summary>
Public Class HistoryTests
    Inherits FormTest

    Private ReadOnly _sFolder As String = NewFolder()

    Private Sub WriteDailyLog(ParamArray lines() As String)
        Directory.CreateDirectory(_sFolder & "/DailyLogs")
        File.WriteAllLines(_sFolder & "/DailyLogs/WIND1-" & kmtUtils.ShortReadableDate(Date.Now) & ".TXT", lines)
    End Sub

    <Fact>
    Public Sub HourlyHistorySummarisesEachHourOfTheDailyLog()
        WriteDailyLog("9,5,60,10.00,350,8.0,12.0", "9,6,60,14.00,10,9.0,15.0", "11,0,60,20.00,90,18.0,22.0")
        Dim frm = StartClean(_sFolder)
        frm.cboDevices.SelectedIndex = 1
        Using dialogs As New DialogAnswerer()
            CallPrivate(frm, "panelGen_Click", frm, EventArgs.Empty)
            ' Hours 9 and 11 have lines, so two summaries are made. Hour 10 has none and gets no
            ' element.
            Assert.Equal({"WIND1:2hrly Summaries produced" & Environment.NewLine}, dialogs.Messages)
        End Using
        Dim sOut As String = _sFolder & "/WindHistory-WIND1-" & frm.txtHistoryDate.Text & ".XML"
        Dim NL As String = Environment.NewLine
        Dim sXML As String = File.ReadAllText(sOut)
        ' Hour 9: speeds 10 and 14 average 12, and directions 350 and 10 average 0. Min is 8, the
        ' lower of 8 and 9; max is 15, the higher of 12 and 15.
        Assert.Contains("    <9-10>" & NL & "      <AVGSPEED>12</AVGSPEED>" & NL & "      <AVGDIRECTION>0</AVGDIRECTION>" & NL &
                        "      <MINSPEED>8</MINSPEED>" & NL & "      <MAXSPEED>15</MAXSPEED>" & NL & "    </9-10>", sXML)
        Assert.Contains("<11-12>", sXML)
        Assert.DoesNotContain("<10-11>", sXML)
        Assert.False(File.Exists(_sFolder & "/WindHistory-WIND2-" & frm.txtHistoryDate.Text & ".XML"))

        File.Delete(sOut)
        frm.txtHistoryDate.Text = "01-Jan-2001"
        Using dialogs As New DialogAnswerer()
            CallPrivate(frm, "Label8_Click", frm, EventArgs.Empty)
        End Using
        ' A date with no log produces no history file.
        Assert.Empty(Directory.GetFiles(_sFolder, "WindHistory-*"))
    End Sub

    <Fact>
    Public Sub InstantHistoryAveragesTheLastMinutes()
        Dim dtNow As Date = Date.Now
        Dim lines As New List(Of String)
        For Each iAgo As Integer In {1, 2, 10}
            Dim dt As Date = dtNow.AddMinutes(-iAgo)
            ' Lines are 1, 2 and 10 minutes old, and one that would fall on the previous day is
            ' left out. The 5-minute interval covers only the first two, giving 12 mph at 0
            ' degrees over 2 minutes with max 14. The 40 line is ignored.
            If dt.Date = dtNow.Date Then lines.Add(dt.Hour & "," & dt.Minute & ",60," & If(iAgo = 10, "40,180,40,40", "12,0,10,14"))
        Next
        WriteDailyLog(lines.ToArray())
        Dim frm = StartClean(_sFolder, "INSTANTHISTORYINTERVAL", "5")
        Assert.Equal("Gen 5min History", frm.Label16.Text)
        Using dialogs As New DialogAnswerer()
            CallPrivate(frm, "Panel1_Click", frm, EventArgs.Empty)
            Assert.Equal({"WIND1 : 12mph at 0degs Averaged:2mins" & Environment.NewLine}, dialogs.Messages)
        End Using
        Dim sXML As String = File.ReadAllText(_sFolder & "/WindIntantHistory-WIND1-" & frm.txtHistoryDate.Text & ".XML")
        Assert.Contains("<MINS>5</MINS>", sXML)
        Assert.Contains("<MAXSPEED>14</MAXSPEED>", sXML)
    End Sub

End Class
