''' <summary>
''' Checks the holes panel: its direction buttons, the yardage corrections of a hole and the
''' settings each hole keeps. StartHoles writes FB and LR correction tables for 150 yards into two
''' folders, clears every hole setting and starts the window. A test then picks a direction button,
''' makes a hole active and reads the hole block from Wind.xml or the hole's labels.
''' </summary>
Public Class HoleTests
    Inherits FormTest

    Private ReadOnly _sFolder As String = NewFolder()

    Private Function StartHoles(ParamArray settings() As String) As evneLix.frmMain
        Directory.CreateDirectory(_sFolder & "/fb")
        Directory.CreateDirectory(_sFolder & "/lr")
        ' A row is a direction and then 15 columns, all 0 except column 12. For example, row(20,
        ' 12) gives 20, eleven 0s, 12 and three 0s.
        Dim row = Function(iDir As Integer, iAt12 As Integer) iDir & "," & String.Join(",", Enumerable.Range(1, 15).Select(Function(i) If(i = 12, iAt12, 0)))
        ' FB: direction 20 gives 12 and 360 gives -9. LR: 20 gives -4 and 360 gives 3, with a
        ' header line between its rows.
        File.WriteAllLines(_sFolder & "/fb/150-FB.CSV", {"Headers,1,2,3", row(20, 12), row(360, -9)})
        File.WriteAllLines(_sFolder & "/lr/150-LR.CSV", {row(20, -4), "Headers,x", row(360, 3)})
        Dim holes As New List(Of String) From {"WCFFB", _sFolder & "\fb", "WCFLR", _sFolder & "\lr", "POSASLEFT", "0", "IMAGEFOLDER", "/img", "HOLESTOMONITOR", "5"}
        For Each sHole As String In {"HoleA", "HoleB", "HoleC", "HoleD", "HoleE", "HoleF"}
            holes.AddRange({sHole & "-WCY", "", sHole & "-WCYMeter", "", sHole & "-WCYMeterLOWER", "", sHole & "-HOLEOFFSET", "", sHole & "-HOLENAME", "", sHole & "-ANIMATIONSTYLE", "0"})
        Next
        Return StartClean(_sFolder, holes.Concat(settings).ToArray())
    End Function

    <Fact>
    Public Sub HolesPanelShowsTheDirectionButtons()
        Dim frm = StartHoles()
        CallPrivate(frm, "panelShowHoles_Click", frm, EventArgs.Empty)
        Assert.True(frm.panelHoles.Visible)
        Assert.Equal("0", frm.btnDirection1.Text)
        ' Button n shows (n-1)*20 degrees, so button 5 is 80 and button 18 is 340.
        Assert.Equal("80", frm.btnDirection5.Text)
        Assert.Equal("340", frm.btnDirection18.Text)
        Assert.True(frm.btnDirection1.Top < frm.btnDirection2.Top And frm.btnDirection17.Top < frm.btnDirection18.Top)
        CallPrivate(frm, "Panel2_Click", frm, EventArgs.Empty)
        Assert.False(frm.panelHoles.Visible)
    End Sub

    <Fact>
    Public Sub DirectionButtonSetsTheWindDirectionAndTheHoleLooksUpItsCorrections()
        ' Hole B asks for 999 yards, for which no table exists.
        Dim frm = StartHoles("HoleA-WCY", "150", "HoleA-WCYMeter", "1", "HoleA-HOLENAME", "7", "HoleA-HOLEOFFSET", "20", "HoleB-WCY", "999", "HoleB-WCYMeter", "1",
                             "WINDMETER1PORT", "COM77")
        Feed(frm.SingleMeter1, ">Q,200,12,P,Chk,Chk")
        CallPrivate(frm, "panelShowHoles_Click", frm, EventArgs.Empty)
        ' The shared handler takes its button from sender, so passing btnDirection2 selects 20
        ' degrees.
        CallPrivate(frm, "btnDirection1_Click", frm.btnDirection2, EventArgs.Empty)
        Assert.Equal(frm.btnDirection2.BackColor, GetPrivate(frm, "_colHighlightColor"))
        Assert.NotEqual(frm.btnDirection1.BackColor, frm.btnDirection2.BackColor)
        CallPrivate(frm, "btnActiveHole1_Click", frm.btnActiveHole1, EventArgs.Empty)
        frm.RefreshXML(1)
        Dim NL As String = Environment.NewLine
        Dim sXML As String = File.ReadAllText(_sFolder & "/Wind.xml")
        Assert.Contains("  <HOLEA>" & NL & "    <SPEED>12</SPEED>" & NL & "    <DIRECTION>200</DIRECTION>" & NL, sXML)
        Assert.Contains("    <OFFSETEDDIRECTION>360</OFFSETEDDIRECTION>" & NL & "    <OFFSET>20</OFFSET>" & NL &
                        "    <IMAGECELL>/img\Small\N_ArrowWiggle.cel</IMAGECELL>" & NL & "    <HOLENUMBER>7</HOLENUMBER>", sXML)
        ' Row 20 gives the corrections: FB 12 makes 150 + 12 = 162, and LR -4 shows as 4 LEFT.
        Assert.Contains("    <WINDCALCDIRECTION>20</WINDCALCDIRECTION>" & NL & "    <ACTUAL-YARDAGE>150</ACTUAL-YARDAGE>" & NL &
                        "    <ADJUSTMENT>12</ADJUSTMENT>" & NL & "    <NEW-YARDAGE>162</NEW-YARDAGE>" & NL &
                        "    <LRDIR>LEFT</LRDIR>" & NL & "    <LRDIST>4</LRDIST>", sXML)
        Assert.Equal("162", frm.HoleA.lblRelYards.Text)
        Assert.Equal("4LEFT", frm.HoleA.lblRelYardsLR.Text)
        ' With no 999 table, the label shows the yardage unchanged in red.
        Assert.Equal(Color.Red, frm.HoleB.lblRelYards.ForeColor)
        Assert.Equal("999", frm.HoleB.lblRelYards.Text)

        frm.chkLeftPos.Checked = True
        CallPrivate(frm, "panelShowHoles_Click", frm, EventArgs.Empty)
        ' With the left position set, button 1 (0 degrees) uses row 360, so 150 - 9 = 141. LR 3
        ' shows as 3LEFT, the sign read the other way from the -4 above.
        CallPrivate(frm, "btnDirection1_Click", frm.btnDirection1, EventArgs.Empty)
        frm.HoleA.GetXML()
        Assert.Equal("141", frm.HoleA.lblRelYards.Text)
        Assert.Equal("3LEFT", frm.HoleA.lblRelYardsLR.Text)
        frm.chkLeftPos.Checked = False
    End Sub

    <Fact>
    Public Sub HoleSettingsAreKeptUnderTheHolesName()
        Dim frm = StartHoles()
        CallPrivate(frm, "panelShowHoles_Click", frm, EventArgs.Empty)
        Dim hole = frm.HoleC
        hole.txtHoleName.Text = "12"
        ' Each LostFocus handler stores its field. The animation choice gets no such call, yet the
        ' reload still shows Large.
        CallPrivate(hole, "txtHoleName_LostFocus", hole, EventArgs.Empty)
        hole.txtWCY.Text = "150"
        CallPrivate(hole, "txtWCY_LostFocus", hole, EventArgs.Empty)
        hole.cboWCYMeter.Text = "3"
        CallPrivate(hole, "cboWCYMeter_LostFocus", hole, EventArgs.Empty)
        hole.txtHoleOffset.Text = "45"
        CallPrivate(hole, "txtHoleOffset_LostFocus", hole, EventArgs.Empty)
        hole.txtHoleSuffix.Text = "th"
        CallPrivate(hole, "txtHoleSuffix_LostFocus", hole, EventArgs.Empty)
        hole.cboAnimationType.SelectedIndex = 2
        frm.Close()

        ' StartMain rather than StartClean, so the stored hole settings are not cleared before
        ' loading.
        Dim frm2 = StartMain()
        CallPrivate(frm2, "panelShowHoles_Click", frm2, EventArgs.Empty)
        Assert.Equal({"12", "150", "3", "45", "th", "Large"},
                     {frm2.HoleC.txtHoleName.Text, frm2.HoleC.txtWCY.Text, frm2.HoleC.cboWCYMeter.Text, frm2.HoleC.txtHoleOffset.Text,
                      frm2.HoleC.txtHoleSuffix.Text, frm2.HoleC.cboAnimationType.Text})
        Assert.Equal("", frm2.HoleD.txtHoleName.Text)
    End Sub

    <Fact>
    Public Sub HoleCountShowsHolesAndTheActiveHoleGoesIntoTheFeed()
        Dim frm = StartHoles("HoleB-HOLENAME", "14")
        CallPrivate(frm, "panelShowHoles_Click", frm, EventArgs.Empty)
        ' Index 2 shows three holes, A to C, and the index itself is stored as HOLESTOMONITOR.
        frm.cboHoles.SelectedIndex = 2
        Assert.True(frm.HoleC.Visible)
        Assert.False(frm.HoleD.Visible)
        Assert.Equal("2", kmtUtils.GetConfigSetting("HOLESTOMONITOR"))

        ' The button toggles: the first click makes hole B active in green with the others gray,
        ' and the second makes it gray again.
        CallPrivate(frm, "btnActiveHole1_Click", frm.btnActiveHole2, EventArgs.Empty)
        Assert.Equal(Color.Green, frm.btnActiveHole2.BackColor)
        Assert.Equal(Color.Gray, frm.btnActiveHole1.BackColor)
        frm.RefreshXML(1)
        Assert.Contains("<HOLENUMBER>14</HOLENUMBER>", File.ReadAllText(_sFolder & "/Wind.xml"))

        CallPrivate(frm, "btnActiveHole1_Click", frm.btnActiveHole2, EventArgs.Empty)
        Assert.Equal(Color.Gray, frm.btnActiveHole2.BackColor)
        frm.RefreshXML(1)
        ' With no hole active the feed carries no HOLEA block.
        Assert.DoesNotContain("<HOLEA>", File.ReadAllText(_sFolder & "/Wind.xml"))
    End Sub

End Class
