''' <summary>
''' Checks that the main form starts from stored settings and writes edited settings back so a later
''' start restores them. Each test opens a form through StartMain with setting name/value pairs,
''' asserts on its controls, and closes it in Finally so a failed assertion does not leave the
''' window open. The second test closes its first form before starting another with no pairs, so the
''' restored values can only come from what the first instance saved.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub LoadRestoresStoredSettings()
        Dim sFolder As String = NewFolder()
        Dim sXML As String = sFolder & "\feed\Wind.xml"
        ' Device index 3 should show SingleMeter4 but hide SingleMeter5, and an empty TIMEOUTALERT
        ' is expected to appear as 10 on screen.
        Dim frm = StartMain("DEVICESCHKCELLIMAGES", "3", "WINDXML", sXML, "INTERVAL", "7", "TIMEOUTALERT", "")
        Try
            Assert.Equal(3, frm.cboDevices.SelectedIndex)
            Assert.True(frm.SingleMeter4.Visible)
            Assert.False(frm.SingleMeter5.Visible)
            Assert.Equal(sXML, frm.txtXML.Text)
            Assert.Equal("7", frm.txtInterval.Text)
            Assert.Equal("10", frm.TxtTimeOutAlert.Text)
            ' The DailyLogs folder is expected beside the XML file, inside feed.
            Assert.True(Directory.Exists(sFolder & "/feed/DailyLogs"))
            Assert.StartsWith("K-Console v", frm.Text)
            Assert.Equal(kmtUtils.ShortReadableDate(Date.Now), frm.txtHistoryDate.Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsBoxesAreSavedAndRestoredAtTheNextStart()
        Dim sFolder As String = NewFolder()
        Dim frm = StartMain("WINDXML", sFolder & "\Wind.xml")
        frm.txtInterval.Text = "4"
        CallPrivate(frm, "txtInterval_LostFocus", frm, EventArgs.Empty)
        frm.chkLeftPos.Checked = True
        frm.txtSKY.Text = sFolder & "\sky.xml"
        frm.SingleMeter2.txtPort.Text = "COM9"
        CallPrivate(frm.SingleMeter2, "txtPort_LostFocus", frm, EventArgs.Empty)
        frm.Close()

        Dim frm2 = StartMain()
        Try
            Assert.Equal("4", frm2.txtInterval.Text)
            Assert.True(frm2.chkLeftPos.Checked)
            Assert.Equal(sFolder & "\sky.xml", frm2.txtSKY.Text)
            Assert.Equal("COM9", frm2.SingleMeter2.txtPort.Text)
        Finally
            ' Unchecking chkLeftPos before closing means the checked state is not what the next
            ' start reads.
            frm2.chkLeftPos.Checked = False
            frm2.Close()
        End Try
    End Sub

End Class
