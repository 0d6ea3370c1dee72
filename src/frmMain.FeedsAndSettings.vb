' Builds XML snapshots from up to twelve meter controls and six hole controls, writes them to up
' to three output files, generates history files, and saves each settings edit through
' SetConfigSetting. TimerXML drives the cycle: every tick advances two counters that decide when
' RefreshXML runs for each format. cboDevices and cboHoles set how many controls are shown and
' included, and _iActiveHole picks the one hole whose XML is sent. Meter status events write
' _colStatusLights and raise _bRefreshPanel, which the next timer tick uses to repaint
' panelStatus. Meters and holes both get wind readings back through GetActiveWindSpeed and
' GetActiveWindDir.
Imports System.IO.Ports
Imports System.Text
Imports PelritoNmeaGPS
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iFormat is passed to each meter's GetXML and also picks the output file: 1 uses txtXML, 2
    ''' uses txtMST and 3 uses txtSKY. Any other value still builds the document and sends the
    ''' updates, but writes no file.
    ''' </summary>
    Sub RefreshXML(ByVal iFormat As Integer)
        ' SelectedIndex is zero-based, so index 0 means one meter and index 11 means twelve. With
        ' no selection the index is -1, which gives 0 and skips every meter.
        Dim iDevices As Integer = 1 + cboDevices.SelectedIndex
        Dim sRet As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & Environment.NewLine
        sRet &= "<PINPOINT>" & Environment.NewLine
        ' The thresholds stack. With iDevices = 3, meters 1 to 3 are appended and sent and meters
        ' 4 to 12 are skipped. Each included meter goes to SendUpdatesOut with its 1-based
        ' position on every call, whatever the format.
        If iDevices >= 1 Then
            sRet &= SingleMeter1.GetXML(iFormat)
            Call SendUpdatesOut(1, SingleMeter1)
        End If
        If iDevices >= 2 Then
            sRet &= SingleMeter2.GetXML(iFormat)
            Call SendUpdatesOut(2, SingleMeter2)
        End If
        If iDevices >= 3 Then
            sRet &= SingleMeter3.GetXML(iFormat)
            Call SendUpdatesOut(3, SingleMeter3)
        End If
        If iDevices >= 4 Then
            sRet &= SingleMeter4.GetXML(iFormat)
            Call SendUpdatesOut(4, SingleMeter4)
        End If
        If iDevices >= 5 Then
            sRet &= SingleMeter5.GetXML(iFormat)
            Call SendUpdatesOut(5, SingleMeter5)
        End If
        If iDevices >= 6 Then
            sRet &= SingleMeter6.GetXML(iFormat)
            Call SendUpdatesOut(6, SingleMeter6)
        End If
        If iDevices >= 7 Then
            sRet &= SingleMeter7.GetXML(iFormat)
            Call SendUpdatesOut(7, SingleMeter7)
        End If
        If iDevices >= 8 Then
            sRet &= SingleMeter8.GetXML(iFormat)
            Call SendUpdatesOut(8, SingleMeter8)
        End If
        If iDevices >= 9 Then
            sRet &= SingleMeter9.GetXML(iFormat)
            Call SendUpdatesOut(9, SingleMeter9)
        End If
        If iDevices >= 10 Then
            sRet &= SingleMeter10.GetXML(iFormat)
            Call SendUpdatesOut(10, SingleMeter10)
        End If
        If iDevices >= 11 Then
            sRet &= SingleMeter11.GetXML(iFormat)
            Call SendUpdatesOut(11, SingleMeter11)
        End If
        If iDevices >= 12 Then
            sRet &= SingleMeter12.GetXML(iFormat)
            Call SendUpdatesOut(12, SingleMeter12)
        End If
        ' Only the hole whose number equals _iActiveHole is appended and sent. A value of 0, which
        ' ActivateHole sets when the active hole is clicked again, includes no hole. The Else
        ' branches still call GetXML on every other hole and discard the result, so that call runs
        ' for all six holes on each refresh.
        If _iActiveHole = 1 Then
            sRet &= HoleA.GetXML()
            Call SendHoleUpdatesOut("A", HoleA)
        Else
            HoleA.GetXML()
        End If
        If _iActiveHole = 2 Then
            sRet &= HoleB.GetXML()
            Call SendHoleUpdatesOut("B", HoleB)
        Else
            HoleB.GetXML()
        End If
        If _iActiveHole = 3 Then
            sRet &= HoleC.GetXML()
            Call SendHoleUpdatesOut("C", HoleC)
        Else
            HoleC.GetXML()
        End If
        If _iActiveHole = 4 Then
            sRet &= HoleD.GetXML()
            Call SendHoleUpdatesOut("D", HoleD)
        Else
            HoleD.GetXML()
        End If
        If _iActiveHole = 5 Then
            sRet &= HoleE.GetXML()
            Call SendHoleUpdatesOut("E", HoleE)
        Else
            HoleE.GetXML()
        End If
        If _iActiveHole = 6 Then
            sRet &= HoleF.GetXML()
            Call SendHoleUpdatesOut("F", HoleF)
        Else
            HoleF.GetXML()
        End If
        ' The graph fragment is added only when chkGraph is checked, and it goes last, just before
        ' the root element closes.
        If chkGraph.Checked Then sRet &= HistoryGraphXML()
        sRet &= "</PINPOINT>" & Environment.NewLine
        ' chkLog gates only the file write. The SendUpdatesOut and SendHoleUpdatesOut calls above
        ' run whether or not it is checked.
        If chkLog.Checked Then
            If iFormat = 1 Then
                ' The Boolean result of RetriedWriteCompleteFile is shown as OK or failed. The
                ' label is made visible here, and TimerXML_Tick hides it on the next tick that
                ' does not refresh.
                If RetriedWriteCompleteFile(txtXML.Text, sRet, False) Then
                    lblUpdated.Text = "OK"
                Else
                    lblUpdated.Text = "failed"
                End If
                lblUpdated.Visible = True
            ElseIf iFormat = 2 Then
                If RetriedWriteCompleteFile(txtMST.Text, sRet, False) Then
                    lblMSTupdated.Text = "OK"
                Else
                    lblMSTupdated.Text = "failed"
                End If
                lblMSTupdated.Visible = True
            ElseIf iFormat = 3 Then
                If RetriedWriteCompleteFile(txtSKY.Text, sRet, False) Then
                    lblSKYupdated.Text = "OK"
                Else
                    lblSKYupdated.Text = "failed"
                End If
                lblSKYupdated.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each tick advances two independent counters. The main XML threshold is twice the typed
    ''' interval in ticks, so "5" refreshes format 1 on every tenth tick. If ToInt gives 0 for an
    ''' empty or invalid entry, the counter is already 1 after the increment and format 1 refreshes
    ''' on every tick.
    ''' </summary>
    Private Sub TimerXML_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerXML.Tick
        _iTimeSinceRefresh += 1
        If _iTimeSinceRefresh >= ToInt(txtInterval.Text) * 2 Then
            RefreshXML(1)
            _iTimeSinceRefresh = 0
        Else
            ' On ticks that don't refresh, the OK or failed label is hidden, so it stays visible
            ' for about one tick after each write.
            If lblUpdated.Visible = True Then lblUpdated.Visible = False
        End If
        ' The quick counter has a fixed period of two ticks. It is not read from txtMSTinterval or
        ' txtSKYinterval, whose values this code only saves.
        _iQuickTimeSinceRefresh += 1
        If _iQuickTimeSinceRefresh >= 2 Then

            ' An empty path skips that format completely, including its SendUpdatesOut calls. Each
            ' RefreshXML call sends every included meter again, so a tick that runs all three
            ' formats sends each meter three times.
            If txtMST.Text <> "" Then RefreshXML(2)
            If txtSKY.Text <> "" Then RefreshXML(3)
            _iQuickTimeSinceRefresh = 0
        Else
            If lblMSTupdated.Visible = True Then lblMSTupdated.Visible = False
            If lblSKYupdated.Visible = True Then lblSKYupdated.Visible = False
        End If
        ' _bRefreshPanel is set by the status-change handler. Repainting here means many status
        ' changes between ticks cost a single repaint.
        If _bRefreshPanel Then
            panelStatus.Refresh()
            _bRefreshPanel = False
        End If
    End Sub
    Private Sub SingleBoat2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' TimerXML is disabled first so that no refresh runs while the meters stop. All twelve meters
    ''' are stopped whatever count is selected. This routine does not enable the timer again.
    ''' </summary>
    Private Sub ClosePorts()
        TimerXML.Enabled = False
        SingleMeter1.myStop()
        SingleMeter2.myStop()
        SingleMeter3.myStop()
        SingleMeter4.myStop()
        SingleMeter5.myStop()
        SingleMeter6.myStop()
        SingleMeter7.myStop()
        SingleMeter8.myStop()
        SingleMeter9.myStop()
        SingleMeter10.myStop()
        SingleMeter11.myStop()
        SingleMeter12.myStop()
    End Sub
    Private Sub panelStop_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelStop.MouseClick
        ClosePorts()
    End Sub

    Private Sub panelStop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelStop.Paint

    End Sub

    Private Sub panelMain_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelMain.Paint

    End Sub

    Private Sub txtCSV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCSV.TextChanged

    End Sub

    Private Sub txtInterval_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterval.LostFocus
        Call SetConfigSetting("INTERVAL", txtInterval.Text)
    End Sub

    Private Sub txtInterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInterval.TextChanged

    End Sub

    Private Sub SingleBoat1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtHistoryDevice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistoryDevice.LostFocus
        Call SetConfigSetting("HISTORYDEVICE", txtHistoryDevice.Text)
    End Sub

    Private Sub txtHistoryDevice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHistoryDevice.TextChanged

    End Sub
    ''' <summary>
    ''' The folder is taken from the txtXML path, so history output follows the folder of the main
    ''' XML file. The same sError variable is passed to each included meter in turn. The message box
    ''' then shows whatever the calls leave in it, which is empty if none of them writes to it.
    ''' </summary>
    Private Sub GenerateHistory(ByVal bWithMsg As Boolean)
        Dim s As String = System.IO.Path.GetDirectoryName(txtXML.Text)
        Dim sError As String = ""
        Dim iDevices As Integer = 1 + cboDevices.SelectedIndex
        If iDevices >= 1 Then SingleMeter1.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 2 Then SingleMeter2.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 3 Then SingleMeter3.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 4 Then SingleMeter4.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 5 Then SingleMeter5.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 6 Then SingleMeter6.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 7 Then SingleMeter7.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 8 Then SingleMeter8.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 9 Then SingleMeter9.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 10 Then SingleMeter10.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 11 Then SingleMeter11.GenHistory(s, txtHistoryDate.Text, sError)
        If iDevices >= 12 Then SingleMeter12.GenHistory(s, txtHistoryDate.Text, sError)
        ' The hourly timer passes False, so scheduled runs never open a message box. Only the
        ' manual buttons pass True.
        If bWithMsg Then MessageBox.Show(sError, "Hourly History")

    End Sub
    ''' <summary>
    ''' Works like GenerateHistory but also passes an interval parsed once from txtInstantHistory.
    ''' Every included meter gets the same interval and date text.
    ''' </summary>
    Private Sub GenerateInstantHistory(ByVal bWithMsg As Boolean)
        Dim s As String = System.IO.Path.GetDirectoryName(txtXML.Text)
        Dim sError As String = ""
        Dim iInterval As Integer = ToInt(txtInstantHistory.Text)
        Dim iDevices As Integer = 1 + cboDevices.SelectedIndex
        If iDevices >= 1 Then SingleMeter1.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 2 Then SingleMeter2.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 3 Then SingleMeter3.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 4 Then SingleMeter4.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 5 Then SingleMeter5.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 6 Then SingleMeter6.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 7 Then SingleMeter7.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 8 Then SingleMeter8.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 9 Then SingleMeter9.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 10 Then SingleMeter10.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 11 Then SingleMeter11.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If iDevices >= 12 Then SingleMeter12.GenInstantHistory(s, txtHistoryDate.Text, iInterval, sError)
        If bWithMsg Then MessageBox.Show(sError, "Instananteous History")

    End Sub
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        ' Both this label and panelGen start a manual hourly-history run that shows a message.
        GenerateHistory(True)
    End Sub

    Private Sub panelGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelGen.Click
        GenerateHistory(True)
    End Sub

    ''' <summary>
    ''' One handler serves all twelve meters, and iBoat tells it which meter is asking. It fills the
    ''' ByRef outputs by name, so the parameter order, bearing before speed, does not matter here.
    ''' </summary>
    Private Sub SingleMeter1_eRequestBackupSource(ByVal iBoat As Integer, ByRef dBrg As Double, ByRef dSpd As Double) Handles SingleMeter1.eRequestBackupSource, SingleMeter2.eRequestBackupSource, SingleMeter3.eRequestBackupSource, SingleMeter4.eRequestBackupSource, SingleMeter5.eRequestBackupSource, SingleMeter6.eRequestBackupSource, SingleMeter7.eRequestBackupSource, SingleMeter8.eRequestBackupSource, SingleMeter9.eRequestBackupSource, SingleMeter10.eRequestBackupSource, SingleMeter11.eRequestBackupSource, SingleMeter12.eRequestBackupSource

        dSpd = GetActiveWindSpeed(iBoat)
        dBrg = GetActiveWindDir(iBoat)
    End Sub

    Private Sub SingleMeter1_eStatusChange(ByVal iBoat As Integer, ByVal c As Color) Handles SingleMeter1.eStatusChange, SingleMeter2.eStatusChange, SingleMeter3.eStatusChange, SingleMeter4.eStatusChange, SingleMeter5.eStatusChange, SingleMeter6.eStatusChange, SingleMeter7.eStatusChange, SingleMeter8.eStatusChange, SingleMeter9.eStatusChange, SingleMeter10.eStatusChange, SingleMeter11.eStatusChange, SingleMeter12.eStatusChange
        ' panelStatus_Paint reads indices 1 to 12, so _colStatusLights must have at least 13 slots
        ' and iBoat must fall in 1..12. The repaint is deferred to TimerXML_Tick through the flag.
        _colStatusLights(iBoat) = c
        _bRefreshPanel = True
    End Sub

    Private Sub SingleMeter1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SingleMeter1.Load

    End Sub

    Private Sub txtHoleOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtImages_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImages.LostFocus
        Call SetConfigSetting("IMAGEFOLDER", txtImages.Text)
    End Sub

    Private Sub txtImages_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImages.TextChanged

    End Sub

    Private Sub chkCellImages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCellImages.CheckedChanged
        Call SetConfigSetting("CHKCELLIMAGES", If(chkCellImages.Checked, "1", "0"))
    End Sub

    Private Sub panelHome_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelHome.Paint

    End Sub
    ''' <summary>
    ''' A meter is visible exactly when the count reaches its position. For example, 4 shows meters
    ''' 1 to 4 and hides meters 5 to 12, so a smaller count also hides meters shown earlier.
    ''' </summary>
    Private Sub ShowDevices(ByVal iDevices As Integer)
        SingleMeter1.Visible = iDevices >= 1
        SingleMeter2.Visible = iDevices >= 2
        SingleMeter3.Visible = iDevices >= 3
        SingleMeter4.Visible = iDevices >= 4
        SingleMeter5.Visible = iDevices >= 5
        SingleMeter6.Visible = iDevices >= 6
        SingleMeter7.Visible = iDevices >= 7
        SingleMeter8.Visible = iDevices >= 8
        SingleMeter9.Visible = iDevices >= 9
        SingleMeter10.Visible = iDevices >= 10
        SingleMeter11.Visible = iDevices >= 11
        SingleMeter12.Visible = iDevices >= 12

    End Sub
    Private Sub cboDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevices.SelectedIndexChanged
        ' SelectedIndex becomes -1 when the selection is cleared. Returning here avoids saving -1
        ' and hiding every meter.
        If cboDevices.SelectedIndex < 0 Then Exit Sub
        ' The stored value is the zero-based index, one less than the device count it stands for.
        Call SetConfigSetting("DEVICESCHKCELLIMAGES", cboDevices.SelectedIndex)
        Call ShowDevices(1 + cboDevices.SelectedIndex)
    End Sub

    Private Sub panelToggleSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelToggleSettings.Click
        ' The settings panel takes panelMain's size and is placed at the origin, so after
        ' BringToFront it covers the main view.
        panelSettings.Size = panelMain.Size
        panelSettings.Location = New Point(0, 0)
        panelSettings.BringToFront()
        panelSettings.Visible = True
    End Sub

    Private Sub panelToggleSettings_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelToggleSettings.Paint

    End Sub

    Private Sub panelGen_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelGen.Paint

    End Sub

    Private Sub txtMSTinterval_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMSTinterval.LostFocus
        Call SetConfigSetting("WINDMSTXMLINTERVAL", txtMSTinterval.Text)
    End Sub

    Private Sub txtMSTinterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMSTinterval.TextChanged

    End Sub

    Private Sub txtSKYinterval_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSKYinterval.LostFocus
        Call SetConfigSetting("WINDSKYXMLINTERVAL", txtSKYinterval.Text)
    End Sub

    Private Sub txtSKYinterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSKYinterval.TextChanged

    End Sub

    Private Sub txtMST_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMST.LostFocus
        Call SetConfigSetting("WINDMSTXML", txtMST.Text)
    End Sub

    Private Sub txtMST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMST.TextChanged

    End Sub

    Private Sub txtSKY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSKY.TextChanged
        ' This setting is saved on every keystroke, unlike txtMST and the other text boxes here,
        ' which save on LostFocus or Leave.
        Call SetConfigSetting("WINDSKYXML", txtSKY.Text)
    End Sub

    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        GenerateInstantHistory(True)
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub panelExport_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelExport.Paint

    End Sub

    Private Sub TimerHistory_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHistory.Tick
        ' Runs whenever a tick falls within minute 0 of an hour. If TimerHistory ticks more than
        ' once in that minute, GenerateHistory runs once per such tick.
        If Date.Now.Minute = 0 Then
            GenerateHistory(False)
        End If
    End Sub

    Private Sub TxtTimeOutAlert_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTimeOutAlert.LostFocus
        Call SetConfigSetting("TIMEOUTALERT", TxtTimeOutAlert.Text)
    End Sub

    Private Sub txtGraphLower_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGraphLower.LostFocus
        ' The in-memory _dGraphMin is updated along with the stored setting, so the new lower
        ' bound takes effect in this session.
        Call SetConfigSetting("GRAPHLOWER", txtGraphLower.Text)
        _dGraphMin = ToDouble(txtGraphLower.Text)

    End Sub
    Private Sub txtGraphUpper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGraphUpper.LostFocus
        Call SetConfigSetting("GRAPHUPPER", txtGraphUpper.Text)
        _dGraphMax = ToDouble(txtGraphUpper.Text)
    End Sub

    Private Sub TxtTimeOutAlert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTimeOutAlert.TextChanged

    End Sub

    Private Sub txtInstantHistory_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInstantHistory.LostFocus
        Call SetConfigSetting("INSTANTHISTORYINTERVAL", txtInstantHistory.Text)
    End Sub

    Private Sub txtInstantHistory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInstantHistory.TextChanged

    End Sub
    ''' <summary>
    ''' One handler serves all eighteen direction buttons. The previous highlight is cleared before
    ''' the clicked button is coloured, so only one button stays highlighted. The button's caption
    ''' is parsed as the direction, so it must be numeric. The direction goes to all six holes,
    ''' hidden ones included.
    ''' </summary>
    Private Sub btnDirection1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirection1.Click, btnDirection2.Click, btnDirection3.Click, btnDirection4.Click, btnDirection5.Click, btnDirection6.Click, btnDirection7.Click, btnDirection8.Click, btnDirection9.Click, btnDirection10.Click, btnDirection11.Click, btnDirection12.Click, btnDirection13.Click, btnDirection14.Click, btnDirection15.Click, btnDirection16.Click, btnDirection17.Click, btnDirection18.Click
        Call ResetWindSelectionHighlight()
        Dim b As Button = CType(sender, Button)
        b.BackColor = _colHighlightColor
        _iMasterWindDirection = ToInt(b.Text)
        HoleA.setMasterWindDir(_iMasterWindDirection)
        HoleB.setMasterWindDir(_iMasterWindDirection)
        HoleC.setMasterWindDir(_iMasterWindDirection)
        HoleD.setMasterWindDir(_iMasterWindDirection)
        HoleE.setMasterWindDir(_iMasterWindDirection)
        HoleF.setMasterWindDir(_iMasterWindDirection)

    End Sub

    ''' <summary>
    ''' Each click hides settings, shows the holes panel, sets up the direction buttons again and
    ''' calls myInit on every hole, not only the visible ones.
    ''' </summary>
    Private Sub panelShowHoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelShowHoles.Click
        panelSettings.Visible = False
        panelHoles.Visible = True
        panelHoles.BringToFront()
        Call ConfigureWindBirectionButtons()
        Call HoleA.myInit()
        Call HoleB.myInit()
        Call HoleC.myInit()
        Call HoleD.myInit()
        Call HoleE.myInit()
        Call HoleF.myInit()
    End Sub

    Private Sub panelShowHoles_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelShowHoles.Paint

    End Sub

    ''' <summary>
    ''' Holes ask for wind data through the same lookup the meters use, and iMeter selects which
    ''' reading is returned.
    ''' </summary>
    Private Sub HoleA_eRequestWindSpeed(ByVal iMeter As Integer, ByRef dSpeed As Double, ByRef dBrg As Double) Handles HoleA.eRequestWindSpeed, HoleB.eRequestWindSpeed, HoleC.eRequestWindSpeed, HoleD.eRequestWindSpeed, HoleE.eRequestWindSpeed, HoleF.eRequestWindSpeed
        dSpeed = GetActiveWindSpeed(iMeter)
        dBrg = GetActiveWindDir(iMeter)
    End Sub

    Private Sub HoleA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoleA.Load

    End Sub
    ''' <summary>
    ''' All six holes are hidden first and then the first iHoles are shown. For example, 2 shows A
    ''' and B, and 0 or less shows none.
    ''' </summary>
    Private Sub ShowHoles(ByVal iHoles As Integer)
        HoleA.Visible = False
        HoleB.Visible = False
        HoleC.Visible = False
        HoleD.Visible = False
        HoleE.Visible = False
        HoleF.Visible = False
        If iHoles >= 1 Then HoleA.Visible = True
        If iHoles >= 2 Then HoleB.Visible = True
        If iHoles >= 3 Then HoleC.Visible = True
        If iHoles >= 4 Then HoleD.Visible = True
        If iHoles >= 5 Then HoleE.Visible = True
        If iHoles >= 6 Then HoleF.Visible = True
    End Sub
    Private Sub cboHoles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHoles.SelectedIndexChanged
        ' Same guard and zero-based storage as cboDevices: -1 is ignored, and index 5 means six
        ' holes.
        If cboHoles.SelectedIndex < 0 Then Exit Sub
        Call SetConfigSetting("HOLESTOMONITOR", cboHoles.SelectedIndex)
        Call ShowHoles(1 + cboHoles.SelectedIndex)
    End Sub

    Private Sub panelHoles_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelHoles.Paint

    End Sub

    Private Sub Panel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.Click
        ' Hides both overlay panels, so the main view underneath shows again.
        panelSettings.Visible = False
        panelHoles.Visible = False
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Draws into an off-screen bitmap and copies it to the panel in one DrawImage call. w is also
    ''' set from Height, so each light is a circle of size h-2. Slot i starts at x = i*h, leaving
    ''' the first slot empty. With h = 20, light 1 starts at x = 20 and light 12 at x = 240, so the
    ''' panel needs a width of about 13*h to show all twelve.
    ''' </summary>
    Private Sub panelStatus_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelStatus.Paint
        Dim h As Integer = panelStatus.Height
        Dim w As Integer = panelStatus.Height
        Dim bmp As New Bitmap(panelStatus.Width, panelStatus.Height)
        Dim g As Graphics
        g = Graphics.FromImage(bmp)

        For i As Integer = 1 To 12
            Dim c As Color = _colStatusLights(i)
            Dim r As Rectangle = New Rectangle(i * h, 0, h - 2, w - 2)
            Dim br As New SolidBrush(c)
            g.FillEllipse(br, r)
            br.Dispose()
        Next
        g.Dispose()

        e.Graphics.DrawImage(bmp, New Point(0, 0))
        bmp.Dispose()
    End Sub
    ''' <summary>
    ''' The TCP form is created only once, and its eUpdate event is wired to eNewTCPreadings only at
    ''' that time, so later clicks add no duplicate handler. The form is shown non-modally, owned by
    ''' this form, whenever it is hidden. StartListening runs only on first creation, after
    ''' pauseForSecs(1) gives the new form time to show.
    ''' </summary>
    Private Sub panelListen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelListen.Click
        Dim bNew As Boolean = False
        If _frmTCP Is Nothing Then
            _frmTCP = New frmTCP
            AddHandler _frmTCP.eUpdate, AddressOf eNewTCPreadings
            bNew = True
        End If
        If _frmTCP.Visible = False Then
            _frmTCP.Show(Me)
        End If
        If bNew Then
            pauseForSecs(1)
            _frmTCP.StartListening()
        End If

    End Sub

    Private Sub ActivateHole(ByVal iHole As Integer)
        ' Clicking the active hole again toggles it off. For example, with hole 3 active, clicking
        ' 3 sets 0: all buttons turn gray and RefreshXML includes no hole, while clicking 5 makes
        ' hole 5 active.
        If iHole = _iActiveHole Then iHole = 0
        _iActiveHole = iHole
        btnActiveHole1.BackColor = IIf(iHole = 1, Color.Green, Color.Gray)
        btnActiveHole2.BackColor = IIf(iHole = 2, Color.Green, Color.Gray)
        btnActiveHole3.BackColor = IIf(iHole = 3, Color.Green, Color.Gray)
        btnActiveHole4.BackColor = IIf(iHole = 4, Color.Green, Color.Gray)
        btnActiveHole5.BackColor = IIf(iHole = 5, Color.Green, Color.Gray)
        btnActiveHole6.BackColor = IIf(iHole = 6, Color.Green, Color.Gray)
        ' The value saved is the final one, so 0 is stored when the active hole is toggled off.
        Call SetConfigSetting("ACTIVEHOLE", iHole.ToString)
    End Sub

    Private Sub btnActiveHole1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActiveHole1.Click, btnActiveHole2.Click, btnActiveHole3.Click, btnActiveHole4.Click, btnActiveHole5.Click, btnActiveHole6.Click
        ' sender is read late-bound for its text, and the caption must parse to a hole number from
        ' 1 to 6.
        Dim sHole As String = sender.text
        Call ActivateHole(ToInt(sHole))
    End Sub

    Private Sub txtXML_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXML.TextChanged

    End Sub

    Private Sub txtWCYfolderFB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWCYfolderFB.TextChanged

    End Sub
    Private Sub txtWCYfolderFB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWCYfolderFB.Leave
        ' This folder setting and the ones that follow are saved on Leave, after focus moves away.
        Call SetConfigSetting("WCFFB", txtWCYfolderFB.Text)
    End Sub
    Private Sub txtWCYfolderLR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWCYfolderLR.Leave
        Call SetConfigSetting("WCFLR", txtWCYfolderLR.Text)
    End Sub

    Private Sub chkLeftPos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLeftPos.CheckedChanged
        ' The checkbox state is saved as "1" or "0", the same encoding CHKCELLIMAGES uses.
        Call SetConfigSetting("POSASLEFT", IIf(chkLeftPos.Checked, "1", "0"))
    End Sub

    Private Sub txtReadFolder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReadFolder.Leave
        Call SetConfigSetting("READFOLDER", txtReadFolder.Text)
    End Sub
    Private Sub txtWriteFolder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWriteFolder.Leave
        Call SetConfigSetting("WRITEFOLDER", txtWriteFolder.Text)
    End Sub

    Private Sub chkLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLog.CheckedChanged

    End Sub
    Private Sub txtGraphLower_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGraphLower.Leave

    End Sub

    Private Sub panelSettings_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelSettings.Paint

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is disposed only on an explicit Dispose call. The base Dispose runs in
            ' Finally, so it still runs if disposing components throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
