' Runs one wind-meter panel. Sentences arrive from the NMEA control, either live or replayed from
' a shared folder file, and TCP entries arrive through TCPupdate. Each reading is boosted, clamped
' and direction-adjusted for display, and it also feeds per-minute averages that go to a daily
' log. Each GetXML call snapshots the displayed values into XML, the chart strings and the
' instant, daily-maximum and hourly-limit files, and GenHistory and GenInstantHistory later turn
' the minute log into XML summaries. myInit must run before Start so the meter number, limits and
' folders are set, and readings reset an age counter that makes the panel flash red when it passes
' the timeout, unless a backup pair of other meters is supplying values.
Imports System.IO

Public Class singleBoat
    ''' <summary>
    ''' Raised for every accepted reading, including while backup is enabled and the labels are not
    ''' being updated from this meter.
    ''' </summary>
    Public Event eNewWindReading()
    Public Event eStatusChange(iBoat As Integer, c As Color)
    ''' <summary>
    ''' Handlers fill dBrg and dSpd for the meter number given. A negative speed tells
    ''' TimerBackupCalc that meter has no value, and values no handler sets stay 0.
    ''' </summary>
    Public Event eRequestBackupSource(iBoat As Integer, ByRef dBrg As Double, ByRef dSpd As Double)
    ''' <summary>
    ''' Ticks of TimerAgeCounter since the last accepted reading, compared against _iTimeOut to
    ''' decide when to flash.
    ''' </summary>
    Private _iAge As Integer = 0
    Private _iBoat As Integer
    ''' <summary>
    ''' Raw speeds summed between format-1 GetXML calls, which average and then reset them.
    ''' </summary>
    Private _iNumObs As Integer = 0
    Private _dTotalSpeed As Double = 0
    ''' <summary>
    ''' Running sums for the current minute. E and N are unit-vector components of each bearing, so
    ''' the averaged direction survives the wrap at north.
    ''' </summary>
    Private _iAvSpeedCount As Integer = 0
    Private _dAvTotalSpeed As Double = 0
    Private _dMaxSpeed As Double = 0
    Private _dAvTotalE As Double = 0
    Private _dAvTotalN As Double = 0
    Private _sLogFolder As String = ""
    Private _dOffset As Double = 0
    ''' <summary>
    ''' Every displayed speed is raised to the minimum, while the maximum is only applied when it is
    ''' above 0.
    ''' </summary>
    Private _dMinReportedSpeed As Double = 0
    Private _dMaxReportedSpeed As Double = 0
    Private _dDirAdjust As Double = 0
    Private _iTimeOut As Integer = 10
    Private _sBackupSource As String
    Private _sChartPos As String = ""
    Private _sAveragePos As String = ""
    ''' <summary>
    ''' Replaced in Start from settings. DecideGraphVal maps a speed into 0 to _dNumSegments using
    ''' these bounds.
    ''' </summary>
    Private _dGraphLower As Double = 10
    Private _dGraphUpper As Double = 25
    ''' <summary>
    ''' One speed per AddToChartHistory call, trimmed to 300 entries by dropping the oldest.
    ''' </summary>
    Private lst5minuteHistory As New List(Of Single)
    Private _dNumSegments As Double = 13
    Private _bOKToAddToHistory As Boolean = True
    Private _sXMLfolder As String
    Private _sReadComDataFolder As String = ""
    Private _sWriteComDataFolder As String = ""
    ''' <summary>
    ''' Hourly extremes for the -Hour file. The minimum uses 1000 as "no positive reading yet", and
    ''' the bearings start at -1.
    ''' </summary>
    Private _dHrMaxSpeed As Double = 0
    Private _dHrMaxSpeedBrg As Double = -1
    Private _dtHrMaxTime As DateTime
    Private _dHrMinSpeed As Double = 0
    Private _dHrMinSpeedBrg As Double = -1
    Private _dtHrMinTime As DateTime
    ''' <summary>
    ''' -1 until the first AddToInstantHistory call, which takes the current hour.
    ''' </summary>
    Private _iLastReportedHour As Integer = -1
    ''' <summary>
    ''' Extremes of the current minute, where 0 means not yet set.
    ''' </summary>
    Private _dMinuteMinSpeed As Double = 0
    Private _dMinuteMaxSpeed As Double = 0
    ''' <summary>
    ''' Write time of the replay file at the last read. A file whose write time still equals it is
    ''' skipped.
    ''' </summary>
    Private _dtLastComRead As DateTime
    Private Sub lblLocation_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub singleBoat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Shows the configured pair beside the link, for example "Backup Source (2,3)". An empty
    ''' setting leaves the plain text.
    ''' </summary>
    Private Sub SetBackupLabel()
        lnkFallBack.Text = "Backup Source"

        Dim sBackup As String = kmtUtils.GetConfigSetting("BACKUPSOURCE" & _iBoat.ToString)
        If sBackup = "" Then Return
        lnkFallBack.Text &= " (" & sBackup & ")"
    End Sub

    ''' <summary>
    ''' Setting keys carry the meter number, so meter 2 reads "WINDMETER2PORT", "BOOST2" and so on.
    ''' The numeric fields are parsed from the text boxes after those are filled, so the saved
    ''' values reach both the boxes and the fields.
    ''' </summary>
    Public Sub myInit(iBoat As Integer, sFolder As String)
        _iBoat = iBoat
        lblTitle.Text = "Meter Name"
        txtTeamName.Text = "WIND" & iBoat.ToString
        txtPort.Text = kmtUtils.GetConfigSetting("WINDMETER" & _iBoat.ToString & "PORT")

        txtSpeedSuffix.Text = kmtUtils.GetConfigSetting("WINDSPEEDSUFFIX")
        txtDirSuffix.Text = kmtUtils.GetConfigSetting("WINDDIRSUFFIX")
        txtDirAdjust.Text = kmtUtils.GetConfigSetting("WINDDIRADJUST" & _iBoat.ToString)
        txtMinSpeed.Text = kmtUtils.GetConfigSetting("WINDMINSPEEDTOREPORT" & _iBoat.ToString)
        txtMaxSpeed.Text = kmtUtils.GetConfigSetting("WINDMAXSPEEDTOREPORT" & _iBoat.ToString)
        txtLocationDesc.Text = kmtUtils.GetConfigSetting("WINDLOCATIONDESC" & _iBoat.ToString)
        txtBoost.Text = kmtUtils.GetConfigSetting("BOOST" & _iBoat.ToString)

        ' A default path is stored when none exists. Only its folder is kept, and GetXML uses it
        ' for the speed image path.
        If kmtUtils.GetConfigSetting("WINDXML") = "" Then kmtUtils.SetConfigSetting("WINDXML", "C:\Temp\PinPoint\Wind.xml")
        _sXMLfolder = IO.Path.GetDirectoryName(kmtUtils.GetConfigSetting("WINDXML"))

        ' Needs _iBoat, which was set just above, to pick the per-meter BACKUPSOURCE key.
        SetBackupLabel()

        _dMinReportedSpeed = kmtUtils.ToDouble(txtMinSpeed.Text)
        _dMaxReportedSpeed = kmtUtils.ToDouble(txtMaxSpeed.Text)
        _dDirAdjust = kmtUtils.ToDouble(txtDirAdjust.Text)
        IO.Directory.CreateDirectory(sFolder)
        _sLogFolder = sFolder
        ' Must follow the assignment of _sLogFolder, because mkLogFileNameMax builds its path from
        ' it.
        RestoreMax()

        ' WRITEFOLDER takes priority: when it is set, this instance exports every sentence and
        ' never polls READFOLDER. Only when it is empty does READFOLDER turn on TimerComRead.
        _sWriteComDataFolder = kmtUtils.GetConfigSetting("WRITEFOLDER")
        If _sWriteComDataFolder <> "" Then
            IO.Directory.CreateDirectory(_sWriteComDataFolder)
        Else
            _sReadComDataFolder = kmtUtils.GetConfigSetting("READFOLDER")
            If _sReadComDataFolder <> "" Then TimerComRead.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Does nothing without a port.
    ''' </summary>
    Public Sub Start()
        If txtPort.Text = "" Then Return
        lblSpeed.Text = ""
        lblDir.Text = ""
        NMEA.kmtLoadConfig()
        ' The serial device is opened only for non-TCP ports when no read folder is in use. TCP
        ' meters are fed by TCPupdate and folder meters by TimerComRead.
        If Not txtPort.Text.StartsWith("TCP") And _sReadComDataFolder = "" Then
            NMEA.ManualSetPort(2, txtPort.Text)
            NMEA.StartLaser()
        End If
        _iAge = 0
        TimerAgeCounter.Enabled = True
        _iTimeOut = kmtUtils.ToInt(kmtUtils.GetConfigSetting("TIMEOUTALERT"))
        ' A missing or non-positive timeout falls back to 10 ticks. The graph upper bound falls
        ' back to 50 and the segment count to 13, while the lower bound is kept as read.
        If _iTimeOut < 1 Then _iTimeOut = 10
        _dGraphLower = kmtUtils.ToDouble(kmtUtils.GetConfigSetting("GRAPHLOWER"))
        _dGraphUpper = kmtUtils.ToDouble(kmtUtils.GetConfigSetting("GRAPHUPPER"))
        _dNumSegments = kmtUtils.ToDouble(kmtUtils.GetConfigSetting("GRAPHSEGMENTS"))
        If _dGraphUpper <= 0 Then _dGraphUpper = 50
        If _dNumSegments <= 0 Then _dNumSegments = 13
        ' The panel starts flagged. The first age tick, with _iAge still within the timeout, calls
        ' StopFlash and clears it.
        TimerFlash.Enabled = True
    End Sub
    Public Sub SetOffset(dOffset As Double)
        _dOffset = dOffset
    End Sub
    ''' <summary>
    ''' Releases the device and shows "&lt;off&gt;". The flash timer is left in whatever state it
    ''' was in.
    ''' </summary>
    Public Sub myStop()
        NMEA.StopLaser()
        NMEA.kmtRelease()
        _iAge = 0
        TimerAgeCounter.Enabled = False
        lblAge.Text = "<off>"
    End Sub
    Private Sub StartFlash()
        TimerFlash.Enabled = True
    End Sub

    ''' <summary>
    ''' Greys the panel and reports green to listeners.
    ''' </summary>
    Private Sub StopFlash()
        Me.BackColor = Color.Gray
        RaiseEvent eStatusChange(_iBoat, Color.Green)
        TimerFlash.Enabled = False
    End Sub

    ''' <summary>
    ''' The label shows the age before the increment. With a timeout of 10 the label reads
    ''' "10sec(s)", _iAge becomes 11, and flashing starts on that tick. A reading that resets the
    ''' age stops it on the next tick.
    ''' </summary>
    Private Sub TimerAgeCounter_Tick(sender As System.Object, e As System.EventArgs) Handles TimerAgeCounter.Tick
        If _iAge = 0 Then lblAge.ForeColor = Color.White
        lblAge.Text = _iAge.ToString & "sec(s)"
        _iAge += 1
        If _iAge > _iTimeOut Then 'flash screen
            If Not TimerFlash.Enabled Then StartFlash()
        Else
            If TimerFlash.Enabled Then StopFlash()
        End If
    End Sub

    ''' <summary>
    ''' Per-day minute log. GenHistory and GenInstantHistory rebuild the same name from a date
    ''' string in the same position.
    ''' </summary>
    Private Function mkLogFileName() As String
        Return _sLogFolder & "\" & txtTeamName.Text & "-" & kmtUtils.ShortReadableDate(DateTime.Now) & ".TXT"
    End Function

    ''' <summary>
    ''' Holds one line per GetXML call: hour, minute, second, speed and direction as displayed.
    ''' </summary>
    Private Function mkLogFileNameInstant() As String
        Return _sLogFolder & "\" & txtTeamName.Text & "-" & kmtUtils.ShortReadableDate(DateTime.Now) & "-Instant.TXT"
    End Function
    ''' <summary>
    ''' Holds one line each time AddToInstantHistory sees the hour change.
    ''' </summary>
    Private Function mkLogFileNameHourLimits() As String
        Return _sLogFolder & "\" & txtTeamName.Text & "-" & kmtUtils.ShortReadableDate(DateTime.Now) & "-Hour.TXT"
    End Function
    ' "X.TXT" becomes "Xmax.TXT", so the maximum survives a restart while mkLogFileName still gives
    ' the same name.
    Private Function mkLogFileNameMax() As String
        Return mkLogFileName().Replace(".TXT", "max.TXT")
    End Function

    ''' <summary>
    ''' Splits the range into equal bands. With lower 10, upper 36 and 13 segments, each band is 2
    ''' wide, so a speed of 17 gives 3.5, which the assignment to Integer rounds to even as 4.
    ''' Speeds below the lower bound give 0, and results above the segment count are capped at 13.
    ''' </summary>
    Private Function DecideGraphVal(dSpeed As Double) As Integer
        Dim dSpeedRange As Double = (_dGraphUpper - _dGraphLower) / _dNumSegments
        If dSpeed < _dGraphLower Then Return 0
        Dim dRange As Double = (dSpeed - _dGraphLower) / dSpeedRange
        Dim iVal As Integer = dRange
        If iVal > _dNumSegments Then iVal = _dNumSegments
        Return iVal
    End Function
    ''' <summary>
    ''' Callers add a speed before calling, so the count is at least 1. The sum is kept in Single.
    ''' </summary>
    Private Function Calc5minAverage() As Double
        Dim dTotal As Single = 0
        For Each iSpeed As Single In lst5minuteHistory
            dTotal += iSpeed
        Next
        Return dTotal / lst5minuteHistory.Count
    End Function
    ''' <summary>
    ''' Feeds the chart strings from the instant speed and from the running average of the history
    ''' list.
    ''' </summary>
    Private Sub AddToChartHistory(dSpeed As Double)
        lst5minuteHistory.Add(dSpeed)
        Dim dAverageSpeed As Double = Calc5minAverage()

        Dim iGraphVal As Integer = DecideGraphVal(dSpeed)
        Dim iAverageGraphVal As Integer = DecideGraphVal(dAverageSpeed)
        Debug.WriteLine("BarPos:" & iGraphVal)
        ' Entries are prepended, so the strings list the newest value first. Once a string passes
        ' 100 characters it keeps only its first 50, which are the most recent values.
        _sChartPos = iGraphVal.ToString & "," & _sChartPos
        _sAveragePos = iAverageGraphVal.ToString & "," & _sAveragePos
        If _sChartPos.Length > 100 Then _sChartPos = _sChartPos.Substring(0, 50)
        If _sAveragePos.Length > 100 Then _sAveragePos = _sAveragePos.Substring(0, 50)
        ' The average above is taken before this trim, so it can cover 301 samples.
        If lst5minuteHistory.Count > 300 Then lst5minuteHistory.RemoveAt(0)
        Debug.WriteLine(_sChartPos)
    End Sub
    ''' <summary>
    ''' Hands back both strings through ByRef and always returns "OK".
    ''' </summary>
    Public Function GetChartHistory(ByRef sInstantHistory As String, ByRef sAverageHistory As String) As String
        sInstantHistory = _sChartPos
        sAverageHistory = _sAveragePos
        Return "OK"
    End Function


    ''' <summary>
    ''' The statics persist between calls on this instance and hold the last minute flushed and the
    ''' time of the last sample.
    ''' </summary>
    Private Sub AddToHistory(dSpeed As Double, dBrg As Double)
        Static iLastAddedMinute As Integer = -1
        Static dtLastAdded As DateTime
        ' The flush happens on the first reading of a new minute, and it stamps the line with the
        ' hour and minute of the last sample it averages. Samples taken during 14:05 are therefore
        ' written as "14,5,...".
        If iLastAddedMinute <> DateTime.Now.Minute Then
            If _iAvSpeedCount > 0 Then
                If _sLogFolder <> "" Then
                    Dim sFile As String = mkLogFileName()
                    ' The sums are divided in place and then cleared below, so each minute line
                    ' averages only its own samples.
                    _dAvTotalSpeed = _dAvTotalSpeed / _iAvSpeedCount
                    _dAvTotalE = _dAvTotalE / _iAvSpeedCount
                    _dAvTotalN = _dAvTotalN / _iAvSpeedCount
                    ' The mean unit vector turns back into a bearing. Samples at 350 and 10 give E
                    ' components that cancel and an N sum near 2, so the result is 0 rather than
                    ' the 180 a plain average would give.
                    Dim dAvBrg As Double = kmtMaths.asDegs(kmtMaths.GetBearing(0, 0, _dAvTotalE, _dAvTotalN))
                    ' Line fields are hour, minute, sample count, average speed, average bearing,
                    ' minimum and maximum. CalcAveragesforPeriod and CalcAveragesforSpecificPeriod
                    ' read the same positions back.
                    Dim sData As String = dtLastAdded.Hour & "," & dtLastAdded.Minute & "," & _iAvSpeedCount & "," & _dAvTotalSpeed.ToString("0.00") & "," & dAvBrg.ToString("0") & "," & _dMinuteMinSpeed.ToString("0.0") & "," & _dMinuteMaxSpeed.ToString("0.0")
                    kmtUtils.AppendToFile(sFile, sData)

                End If
            End If
            ' Runs even when nothing was logged, so an empty minute only moves the marker on.
            iLastAddedMinute = DateTime.Now.Minute
            _iAvSpeedCount = 0
            _dAvTotalSpeed = 0
            _dAvTotalE = 0
            _dAvTotalN = 0
            _dMinuteMinSpeed = 0
            _dMinuteMaxSpeed = 0
        End If

        Dim dE As Double = 0
        Dim dN As Double = 0
        ' A unit distance means each sample's direction counts equally, whatever its speed.
        kmtMaths.BrgDistCalc2D(0, 0, kmtMaths.asRads(dBrg), 1, dE, dN)
        _iAvSpeedCount += 1
        _dAvTotalSpeed += dSpeed
        _dAvTotalE += dE
        _dAvTotalN += dN
        dtLastAdded = DateTime.Now

        ' Zero speeds are left out of the extremes, because 0 also marks "not set".
        If dSpeed > 0 Then
            If dSpeed < _dMinuteMinSpeed Or _dMinuteMinSpeed = 0 Then _dMinuteMinSpeed = dSpeed
            If dSpeed > _dMinuteMaxSpeed Or _dMinuteMaxSpeed = 0 Then _dMinuteMaxSpeed = dSpeed
        End If
    End Sub


    ''' <summary>
    ''' Takes the display strings from GetXML, so it records the shown values, not the raw ones.
    ''' </summary>
    Private Sub AddToInstantHistory(sSpeed As String, sBrg As String)
        Dim sFile As String = mkLogFileNameInstant()
        Dim sData As String = DateTime.Now.Hour & "," & DateTime.Now.Minute &
                                "," & DateTime.Now.Second & "," & sSpeed & "," & sBrg
        kmtUtils.AppendToFile(sFile, sData)


        ' Starts the hourly tracking from the hour of the first call.
        If _iLastReportedHour = -1 Then 'First Call Initialization
            _iLastReportedHour = DateTime.Now.Hour
            _dHrMaxSpeed = 0
            _dHrMinSpeed = 1000
        End If
        Dim dSpeed As Double = kmtUtils.ToDouble(sSpeed)

        ' The maximum is kept per day, so a day with no max file yet starts again from 0.
        If Not File.Exists(mkLogFileNameMax()) Then _dMaxSpeed = 0
        If dSpeed > _dMaxSpeed Then
            _dMaxSpeed = dSpeed
            lblMaxSpd.Text = _dMaxSpeed.ToString("0")
            ' Rewrites the day's max file, so RestoreMax after a restart starts from the same
            ' figure.
            StoreMax(dSpeed)
        End If

        ' The bearing and time of the hour's peak are kept alongside it, though the -Hour line
        ' writes only the speeds.
        If dSpeed > _dHrMaxSpeed Then
            _dHrMaxSpeed = dSpeed
            _dHrMaxSpeedBrg = kmtUtils.ToDouble(sBrg)
            _dtHrMaxTime = DateTime.Now
        End If

        'Only reports higher than zero speeds count as min speed
        If (dSpeed > 0) And (dSpeed < _dHrMinSpeed) Then
            _dHrMinSpeed = dSpeed
            _dHrMinSpeedBrg = kmtUtils.ToDouble(sBrg)
            _dtHrMinTime = DateTime.Now
        End If

        ' While the hour is unchanged, only the figures above are updated.
        If _iLastReportedHour = DateTime.Now.Hour Then Exit Sub

        'Hour has just ended
        Dim sBigFile As String = mkLogFileNameHourLimits()
        ' Each hour's figures are updated before this hour-change check, so the first reading of a
        ' new hour still counts towards the hour being closed. If no positive speed arrived in
        ' that hour, its minimum is written as 0.
        If _dHrMinSpeed = 1000 Then _dHrMinSpeed = 0
        ' Line format is date, closed hour, new hour, minimum, maximum, for example
        ' "...,14,15,3.2,18".
        Dim sBigData As String = kmtUtils.StandardDate(DateTime.Now, False) & "," & _iLastReportedHour &
            "," & DateTime.Now.Hour & "," & _dHrMinSpeed & "," & _dHrMaxSpeed
        kmtUtils.AppendToFile(sBigFile, sBigData)

        ' Starts the next hour with the sentinels restored.
        _iLastReportedHour = DateTime.Now.Hour
        _dHrMaxSpeed = 0
        _dHrMinSpeed = 1000
        Exit Sub

    End Sub
    ''' <summary>
    ''' The count and raw total feed GetXML's average, while the labels show the adjusted values.
    ''' </summary>
    Private Sub ProcessNewMeasurment(dSpeed As Double, dDir As Double, dRawSpeed As Double)
        _iNumObs += 1
        _dTotalSpeed += dRawSpeed
        lblCount.Text = _iNumObs.ToString
        lblSpeed.Text = dSpeed.ToString("0")
        lblDir.Text = dDir.ToString("0")
    End Sub

    ''' <summary>
    ''' Port "COM3" becomes "PORT3.TXT" in the write folder. The file is replaced by the latest
    ''' sentence, and TimerComRead on another instance reads the same name.
    ''' </summary>
    Private Sub ExportDataToComsFile(sNMEA As String)
        Dim sFile As String = _sWriteComDataFolder & "\" & txtPort.Text.ToUpper().Replace("COM", "PORT") & ".TXT"
        kmtUtils.RetriedWriteCompleteFile(sFile, sNMEA, False)
    End Sub
    ''' <summary>
    ''' Parses either sentence format, adjusts the reading for display, and records it.
    ''' </summary>
    Private Sub NMEA_eNMEAonLaser(sNMEA As String) Handles NMEA.eNMEAonLaser
        Dim dSpeed As Double = 0
        Dim dBrg As Double = 0
        Dim bProcess As Boolean = False
        If _sWriteComDataFolder <> "" Then ExportDataToComsFile(sNMEA)
        ' The second character is tested because sentences begin with a marker character, such as
        ' the ">" in lnkTest.
        If sNMEA.Substring(1, 1) = "Q" Then 'QNH
            Dim sBits() As String = sNMEA.Split(",")
            ' Needs at least six comma fields. Field 1 is the bearing, field 2 the speed and field
            ' 3 the unit letter.
            If sBits.Count > 5 Then
                dSpeed = kmtUtils.ToDouble(sBits(2))
                dBrg = kmtUtils.ToDouble(sBits(1))
                Dim sUnit As String = sBits(3)
                ' Each unit is first converted to metres per second: M is left as is, N is knots,
                ' P is miles per hour, K is kilometres per hour and F is feet per minute. The next
                ' step then converts the result to miles per hour.
                Select Case sUnit
                    Case "M"
                    Case "N" : dSpeed *= 0.51444529694889
                    Case "P" : dSpeed *= 0.44704074119232157
                    Case "K" : dSpeed *= 0.2777782383333565
                    Case "F" : dSpeed *= 0.00508
                    Case Else : dSpeed = -1
                End Select
                ' For the test sentence from lnkTest, 3.0 with unit P multiplies and divides by
                ' the same factor and stays 3.
                dSpeed /= 0.44704074119232157 'convert to MPH
                bProcess = True
            End If
        Else
            ' The tab-separated format needs at least 14 fields, with the speed in field 13 and
            ' the bearing in field 11.
            Dim sBits() As String = sNMEA.Split(Chr(9))
            If sBits.Count > 13 Then
                dSpeed = kmtUtils.ToDouble(sBits(13))
                dBrg = kmtUtils.ToDouble(sBits(11))
                bProcess = True
            End If
        End If

        ' The values are kept before boost, clamping and direction adjustment, because the minute
        ' log receives these unadjusted figures.
        Dim dActualSpeed As Double = dSpeed
        Dim dActualDir As Double = dBrg
        Debug.WriteLine("ActualSpeed:" & dSpeed)
        If chkBoost.Checked Then dSpeed += kmtUtils.ToDouble(txtBoost.Text)
        If dSpeed < _dMinReportedSpeed Then dSpeed = _dMinReportedSpeed
        If dSpeed > _dMaxReportedSpeed And _dMaxReportedSpeed > 0 Then dSpeed = _dMaxReportedSpeed

        dBrg += _dDirAdjust
        ' An unparsed sentence records nothing and does not reset the age, so repeated bad input
        ' still leads to flashing.
        If bProcess Then
            ' While backup is on, TimerBackupCalc owns the labels and status colour, but this
            ' meter's own readings still reach the minute log.
            If Not chkBackupEnabled.Checked Then 'if not backing up from elsewhere
                ProcessNewMeasurment(dSpeed, dBrg, dActualSpeed)
                RaiseEvent eStatusChange(_iBoat, Color.Green)
            End If
            RaiseEvent eNewWindReading() 'raised regardless of backup or not
            AddToHistory(dActualSpeed, dActualDir)
            _iAge = 0
        End If

    End Sub
    ''' <summary>
    ''' Stores the maximum as whole-number text, replacing the previous content.
    ''' </summary>
    Private Sub StoreMax(dSpeed As Double)
        Dim sFile As String = mkLogFileNameMax()
        kmtUtils.WriteCompleteFile(sFile, dSpeed.ToString("0"))
    End Sub

    ''' <summary>
    ''' Restores today's maximum, if a file exists, into the field and label.
    ''' </summary>
    Private Sub RestoreMax()
        Dim sFile As String = mkLogFileNameMax()
        If Not File.Exists(sFile) Then Exit Sub
        Dim sMax As String = kmtUtils.ReadCompleteFile(sFile)
        If sMax = "" Then Exit Sub
        _dMaxSpeed = kmtUtils.ToDouble(sMax)
        lblMaxSpd.Text = _dMaxSpeed.ToString("0")
        Exit Sub

    End Sub

    Private Sub NMEA_Load(sender As System.Object, e As System.EventArgs) Handles NMEA.Load

    End Sub

    ''' <summary>
    ''' Clicking the title toggles the NMEA control's visibility.
    ''' </summary>
    Private Sub lblTitle_Click(sender As System.Object, e As System.EventArgs) Handles lblTitle.Click
        NMEA.Visible = Not NMEA.Visible
    End Sub
    ''' <summary>
    ''' With no port it blanks the labels and returns an empty string.
    ''' </summary>
    Public Function GetXML(iFormat) As String
        Dim sXML As String = ""
        If txtPort.Text = "" Then
            lblSpeed.Text = ""
            lblDir.Text = ""
            Return ""
        End If

        ' Averages raw speeds only when there is more than one, then applies boost and clamping.
        ' Raw speeds 10, 12 and 14 with boost off and minimum 0 show 12. With one or none, the
        ' label keeps the last reading.
        If _iNumObs > 1 Then
            Dim dSpeed As Double = _dTotalSpeed / _iNumObs
            If chkBoost.Checked Then dSpeed += kmtUtils.ToDouble(txtBoost.Text)
            If dSpeed < _dMinReportedSpeed Then dSpeed = _dMinReportedSpeed
            If dSpeed > _dMaxReportedSpeed And _dMaxReportedSpeed > 0 Then dSpeed = _dMaxReportedSpeed
            lblSpeed.Text = dSpeed.ToString("0")
        End If
        Dim sImageFolder As String = _sXMLfolder & "\SpeedImage"
        ' Only format 1 resets the sums. Other formats leave them, so a later format-1 call
        ' averages over the longer span.
        If iFormat = 1 Then
            sXML &= "  <" & txtTeamName.Text & ">" & Environment.NewLine
            sXML &= "    <SPEED>" & lblSpeed.Text & txtSpeedSuffix.Text & "</SPEED>" & Environment.NewLine
            sXML &= "    <DIRECTION>" & lblDir.Text & txtDirSuffix.Text & "</DIRECTION>" & Environment.NewLine
            sXML &= "    <LOCATION>" & txtLocationDesc.Text & "</LOCATION>" & Environment.NewLine
            ' The image name is the displayed speed, for example "...\SpeedImage\12.tga".
            sXML &= "    <SPEEDIMAGE>" & sImageFolder & "\" & lblSpeed.Text & ".tga</SPEEDIMAGE>" & Environment.NewLine
            sXML &= "  </" & txtTeamName.Text & ">" & Environment.NewLine
            _iNumObs = 0
            _dTotalSpeed = 0
        Else
            sXML &= "  <" & txtTeamName.Text & ">" & Environment.NewLine
            sXML &= "    <SPEED>" & lblSpeed.Text & txtSpeedSuffix.Text & "</SPEED>" & Environment.NewLine
            sXML &= "    <DIRECTION>" & lblDir.Text & txtDirSuffix.Text & "</DIRECTION>" & Environment.NewLine
            sXML &= "    <LOCATION>" & txtLocationDesc.Text & "</LOCATION>" & Environment.NewLine
            sXML &= "    <SPEEDIMAGE>" & sImageFolder & "\" & lblSpeed.Text & ".tga</SPEEDIMAGE>" & Environment.NewLine
            sXML &= "  </" & txtTeamName.Text & ">" & Environment.NewLine
        End If
        ' The chart and instant logs advance once per GetXML call, not once per reading.
        AddToChartHistory(kmtUtils.ToDouble(lblSpeed.Text))
        AddToInstantHistory(lblSpeed.Text, lblDir.Text)
        Return sXML

    End Function
    Public Sub ResetDistances()
    End Sub
    Public Sub SaveHistory(sFile As String)

    End Sub

    Private Sub lblAv1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves the port on leaving the box. A running meter keeps its old port until restarted.
    ''' </summary>
    Private Sub txtPort_LostFocus(sender As Object, e As System.EventArgs) Handles txtPort.LostFocus
        kmtUtils.SetConfigSetting("WINDMETER" & _iBoat.ToString & "PORT", txtPort.Text)
        If TimerAgeCounter.Enabled Then MsgBox("Application Restart Required")
    End Sub

    Private Sub txtPort_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPort.TextChanged

    End Sub

    Private Sub txtTeamName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTeamName.TextChanged

    End Sub
    ''' <summary>
    ''' Each click injects a Q sentence at bearing 358 in miles per hour through the normal path.
    ''' Speeds cycle 3, 4, and so on up to 25: after 25 is sent, dVal becomes 26 and resets to 3.
    ''' </summary>
    Private Sub lnkTest_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkTest.LinkClicked
        Static dVal As Double = 3

        Dim dSpeed As Double = dVal
        dVal += 1
        If dVal > 25 Then dVal = 3

        NMEA_eNMEAonLaser(">Q,358," & dSpeed.ToString("0.0") & ",P,Chk,Chk")

    End Sub

    Private Sub txtSpeedSuffix_LostFocus(sender As Object, e As System.EventArgs) Handles txtSpeedSuffix.LostFocus
        kmtUtils.SetConfigSetting("WINDSPEEDSUFFIX", txtSpeedSuffix.Text)
    End Sub

    Private Sub txtSpeedSuffix_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSpeedSuffix.TextChanged

    End Sub

    Private Sub txtDirSuffix_LostFocus(sender As Object, e As System.EventArgs) Handles txtDirSuffix.LostFocus
        kmtUtils.SetConfigSetting("WINDDIRSUFFIX", txtDirSuffix.Text)
    End Sub

    Private Sub txtDirSuffix_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDirSuffix.TextChanged

    End Sub

    ''' <summary>
    ''' Averages the minute lines whose first field equals the hour. The minimum and maximum are
    ''' taken only from positive values, with 0 meaning unset. The speed and bearing outputs are
    ''' written only when at least one line matched, and the count is returned.
    ''' </summary>
    Private Function CalcAveragesforPeriod(sLines() As String, iPeriod As Integer, ByRef dAvSpeed As Double, ByRef dAvBrg As Double, ByRef dPeriodMinSpeed As Double, ByRef dPeriodMaxSpeed As Double) As Integer
        'PERIOD,B0,B1,Spd,angle,min,max
        Dim iCount As Integer
        Dim dTotalSpeed As Double = 0
        Dim dTotalE As Double = 0
        Dim dTotalN As Double = 0
        For Each sLine In sLines
            Dim sBits() As String = sLine.Split(",")
            If sBits.Count < 4 Then
                Continue For
            End If
            Dim iThisPeriod As Integer = kmtUtils.ToInt(sBits(0))
            Dim dThisSpeed As Double = kmtUtils.ToDouble(sBits(3))
            Dim dThisBrg As Double = kmtUtils.ToDouble(sBits(4))
            Dim dThisMinSpeed As Double = kmtUtils.ToDouble(sBits(5))
            Dim dThisMaxSpeed As Double = kmtUtils.ToDouble(sBits(6))
            If iThisPeriod <> iPeriod Then Continue For
            Dim dE As Double = 0
            Dim dN As Double = 0
            kmtMaths.BrgDistCalc2D(0, 0, kmtMaths.asRads(dThisBrg), 1, dE, dN)
            dTotalSpeed += dThisSpeed
            dTotalE += dE
            dTotalN += dN
            If dThisMinSpeed > 0 Then
                If dThisMinSpeed < dPeriodMinSpeed Or dPeriodMinSpeed = 0 Then dPeriodMinSpeed = dThisMinSpeed
            End If
            If dThisMaxSpeed > 0 Then
                If dThisMaxSpeed > dPeriodMaxSpeed Or dPeriodMaxSpeed = 0 Then dPeriodMaxSpeed = dThisMaxSpeed
            End If
            iCount += 1
        Next
        ' With no lines for the hour, the caller's zeros are left as they are.
        If iCount = 0 Then Return 0
        dAvSpeed = dTotalSpeed / iCount
        ' The same unit-vector mean as AddToHistory, so per-minute bearings on either side of
        ' north average correctly.
        dAvBrg = kmtMaths.asDegs(kmtMaths.GetBearing(0, 0, dTotalE / iCount, dTotalN / iCount))
        Return iCount
    End Function

    ''' <summary>
    ''' Rebuilds the hourly summary for one day. A missing log returns 0 and writes no XML.
    ''' </summary>
    Public Function GenHistory(sHistoryFolder As String, sDate As String, ByRef sMsg As String) As Integer
        Dim sInFile As String = _sLogFolder & "\" & txtTeamName.Text & "-" & sDate & ".TXT"
        If Not File.Exists(sInFile) Then Return 0
        Dim sLines() As String = File.ReadAllLines(sInFile)
        Dim sOutFile As String = sHistoryFolder & "\WindHistory-" & txtTeamName.Text & "-" & sDate & ".XML"
        ' Opening with StreamWriter replaces any earlier summary for that date.
        Dim sw As New StreamWriter(sOutFile)
        Dim iNumperiods As Integer = 0
        sw.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        sw.WriteLine("<PINPOINT>")
        sw.WriteLine("  <" & txtTeamName.Text & ">")
        ' Hours with no lines are skipped. Each kept hour becomes an element named like "14-15".
        For iPeriod As Integer = 0 To 23
            Dim dAvSpeed As Double = 0
            Dim dAvBrg As Double = 0
            Dim dPeriodMinSpeed As Double = 0
            Dim dPeriodMaxSpeed As Double = 0
            If CalcAveragesforPeriod(sLines, iPeriod, dAvSpeed, dAvBrg, dPeriodMinSpeed, dPeriodMaxSpeed) <= 0 Then Continue For
            Dim sPeriod As String = iPeriod.ToString & "-" & (iPeriod + 1).ToString
            Dim sData As String = ""
            sData &= "    <" & sPeriod & ">" & Environment.NewLine
            sData &= "      <AVGSPEED>" & dAvSpeed.ToString("0") & "</AVGSPEED>" & Environment.NewLine
            sData &= "      <AVGDIRECTION>" & dAvBrg.ToString("0") & "</AVGDIRECTION>" & Environment.NewLine
            sData &= "      <MINSPEED>" & dPeriodMinSpeed.ToString("0") & "</MINSPEED>" & Environment.NewLine
            sData &= "      <MAXSPEED>" & dPeriodMaxSpeed.ToString("0") & "</MAXSPEED>" & Environment.NewLine
            sData &= "    </" & sPeriod & ">"
            sw.WriteLine(sData)
            iNumperiods += 1
        Next
        ' Appends a status line to sMsg for the caller to show.
        sMsg &= txtTeamName.Text & ":" & iNumperiods & "hrly Summaries produced" & Environment.NewLine
        sw.WriteLine("  </" & txtTeamName.Text & ">")
        sw.WriteLine("</PINPOINT>")
        sw.Close()
        Return iNumperiods

    End Function

    ''' <summary>
    ''' Keeps minute lines whose time, placed at second 30 on dtNow's date, is within iMins of
    ''' dtNow. At 14:10:45 with iMins 5, "14,6" (4.25 minutes ago) is kept and "14,5" (5.25 minutes
    ''' ago) is dropped.
    ''' </summary>
    Private Function CalcAveragesforSpecificPeriod(sLines() As String, dtNow As DateTime, iMins As Integer, ByRef dAvSpeed As Double, ByRef dAvBrg As Double, ByRef dMinSpeed As Double, ByRef dMaxSpeed As Double) As Integer

        Dim iCount As Integer
        Dim dTotalSpeed As Double = 0
        Dim dTotalE As Double = 0
        Dim dTotalN As Double = 0
        For Each sLine In sLines
            Dim sBits() As String = sLine.Split(",")
            If sBits.Count < 4 Then
                Continue For
            End If
            Dim iHour As Integer = kmtUtils.ToInt(sBits(0))
            Dim iMinute As Integer = kmtUtils.ToInt(sBits(1))

            Dim dtThisTime As DateTime = New DateTime(dtNow.Year, dtNow.Month, dtNow.Day, iHour, iMinute, 30)
            Dim dThisSpeed As Double = kmtUtils.ToDouble(sBits(3))
            Dim dThisBrg As Double = kmtUtils.ToDouble(sBits(4))
            Dim dThisMinSpeed As Double = kmtUtils.ToDouble(sBits(5))
            Dim dThisMaxSpeed As Double = kmtUtils.ToDouble(sBits(6))
            If dtNow.Subtract(dtThisTime).TotalMinutes > iMins Then Continue For
            Dim dE As Double = 0
            Dim dN As Double = 0
            kmtMaths.BrgDistCalc2D(0, 0, kmtMaths.asRads(dThisBrg), 1, dE, dN)
            If dThisMinSpeed > 0 Then
                If dThisMinSpeed < dMinSpeed Or dMinSpeed = 0 Then dMinSpeed = dThisMinSpeed
            End If
            ' The maximum needs no zero check, because the caller starts it at 0.
            If dThisMaxSpeed > dMaxSpeed Then dMaxSpeed = dThisMaxSpeed
            dTotalSpeed += dThisSpeed
            dTotalE += dE
            dTotalN += dN
            iCount += 1
        Next
        If iCount = 0 Then Return 0
        dAvSpeed = dTotalSpeed / iCount
        dAvBrg = kmtMaths.asDegs(kmtMaths.GetBearing(0, 0, dTotalE / iCount, dTotalN / iCount))
        Return iCount
    End Function

    ''' <summary>
    ''' Writes one element, named from StandardDate, covering the last iMins minutes, or an empty
    ''' team element when no lines fall in the window. The count of minute lines is returned and
    ''' reported as minutes in sMsg.
    ''' </summary>
    Public Function GenInstantHistory(sHistoryFolder As String, sDate As String, iMins As Integer, ByRef sMsg As String) As Integer
        Dim sInFile As String = _sLogFolder & "\" & txtTeamName.Text & "-" & sDate & ".TXT"
        If Not File.Exists(sInFile) Then Return 0
        Dim sLines() As String = File.ReadAllLines(sInFile)
        Dim dMinSpeed As Double = 0
        Dim dMaxSpeed As Double = 0
        Dim sOutFile As String = sHistoryFolder & "\WindIntantHistory-" & txtTeamName.Text & "-" & sDate & ".XML"
        Dim sw As New StreamWriter(sOutFile)
        Dim iNumperiods As Integer = 0
        sw.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        sw.WriteLine("<PINPOINT>")
        sw.WriteLine("  <" & txtTeamName.Text & ">")
        Dim dtNow As DateTime = DateTime.Now()

        Dim dAvSpeed As Double = 0
        Dim dAvBrg As Double = 0
        iNumperiods = CalcAveragesforSpecificPeriod(sLines, dtNow, iMins, dAvSpeed, dAvBrg, dMinSpeed, dMaxSpeed)
        If iNumperiods > 0 Then
            Dim sPeriod As String = kmtUtils.StandardDate(dtNow, True)
            Dim sData As String = ""
            sData &= "    <" & sPeriod & ">" & Environment.NewLine
            sData &= "      <MINS>" & iMins.ToString("0") & "</MINS>" & Environment.NewLine
            sData &= "      <AVGSPEED>" & dAvSpeed.ToString("0") & "</AVGSPEED>" & Environment.NewLine
            sData &= "      <MINSPEED>" & dMinSpeed.ToString("0") & "</MINSPEED>" & Environment.NewLine
            sData &= "      <MAXSPEED>" & dMaxSpeed.ToString("0") & "</MAXSPEED>" & Environment.NewLine
            sData &= "      <AVGDIRECTION>" & dAvBrg.ToString("0") & "</AVGDIRECTION>" & Environment.NewLine
            sData &= "    </" & sPeriod & ">"
            sw.WriteLine(sData)
            sMsg &= txtTeamName.Text & " : " & dAvSpeed.ToString("0") & "mph at " & dAvBrg.ToString("0") & "degs Averaged:" & iNumperiods & "mins" & Environment.NewLine
        End If
        sw.WriteLine("  </" & txtTeamName.Text & ">")
        sw.WriteLine("</PINPOINT>")
        sw.Close()
        Return iNumperiods

    End Function

    Private Sub lblMaxSpd_Click(sender As System.Object, e As System.EventArgs) Handles lblMaxSpd.Click

    End Sub

    Private Sub txtLocationDesc_LostFocus(sender As Object, e As System.EventArgs) Handles txtLocationDesc.LostFocus
        kmtUtils.SetConfigSetting("WINDLOCATIONDESC" & _iBoat.ToString, txtLocationDesc.Text)
    End Sub
    Private Sub txtLocationDesc_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLocationDesc.TextChanged

    End Sub

    Private Sub txtMinSpeed_LostFocus(sender As Object, e As System.EventArgs) Handles txtMinSpeed.LostFocus
        kmtUtils.SetConfigSetting("WINDMINSPEEDTOREPORT" & _iBoat.ToString, txtMinSpeed.Text)
        ' Takes effect for the next reading and the next GetXML average.
        _dMinReportedSpeed = kmtUtils.ToDouble(txtMinSpeed.Text)
    End Sub
    Private Sub txtMinSpeed_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMinSpeed.TextChanged

    End Sub

    ''' <summary>
    ''' Parses the label, so it returns the displayed value: boosted, clamped and rounded, or
    ''' GetXML's average.
    ''' </summary>
    Public Function getLatestSpeed() As Double
        Return kmtUtils.ToDouble(lblSpeed.Text)
    End Function
    Public Function getLatestDir() As Double
        Return kmtUtils.ToDouble(lblDir.Text)
    End Function


    ''' <summary>
    ''' Paints red on every tick. The status event is held back while backup is on, because
    ''' TimerBackupCalc reports the colour then.
    ''' </summary>
    Private Sub TimerFlash_Tick(sender As System.Object, e As System.EventArgs) Handles TimerFlash.Tick

        Me.BackColor = Color.Red
        If Not chkBackupEnabled.Checked Then
            RaiseEvent eStatusChange(_iBoat, Color.Red)
        End If
    End Sub

    ''' <summary>
    ''' Accepts exactly one comma, as in "2,3". Empty input, which InputBox also returns on cancel,
    ''' leaves the setting unchanged.
    ''' </summary>
    Private Sub lnkFallBack_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFallBack.LinkClicked
        'BACKUPSOURCE1
        Dim sCurrent As String = kmtUtils.GetConfigSetting("BACKUPSOURCE" & _iBoat.ToString)
        Dim sDesc As String = InputBox("Enter Back Source (Device Number,Device Number)", "Wind", sCurrent)
        If sDesc = "" Then Exit Sub
        If kmtUtils.getCharCount(sDesc, ",") <> 1 Then
            MessageBox.Show("Format not recognised")
            Exit Sub
        End If
        kmtUtils.SetConfigSetting("BACKUPSOURCE" & _iBoat.ToString, sDesc)
        SetBackupLabel()

    End Sub

    ''' <summary>
    ''' The source is read only here, so a pair changed through the link while backup is on is
    ''' picked up only after toggling the check box.
    ''' </summary>
    Private Sub chkBackupEnabled_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBackupEnabled.CheckedChanged
        TimerBackupCalc.Enabled = chkBackupEnabled.Checked
        _sBackupSource = kmtUtils.GetConfigSetting("BACKUPSOURCE" & _iBoat.ToString)
    End Sub

    ''' <summary>
    ''' Returns the polar mean of two bearings in degrees, in the range 0 to under 360.
    ''' </summary>
    Private Function AverageBearings(dBrg1 As Double, dBrg2 As Double) As Double
        'Average 2 bearings (in degrees)
        'This function calculates the angle and includes direction
        'so, if one say 355 and one says 5, then the average is 0
        '    5 + (355 - 5)/2
        'i.e. The difference then halved then added to the smaller
        'but what if one is 359 and the other 1
        'then the average should be 0, not 180
        'so need to check if first degree GT second degree
        ' 1   + (359 - 1)/2
        '  Since the difference is greater than 180 
        '  Then we need to add 180 to the average, but if average > 360 then subtract 360 

        Dim dDiff As Double = dBrg1 - dBrg2
        If dDiff > 180 Then dDiff = 360 - dDiff
        If dDiff < -180 Then dDiff = 360 + dDiff
        Dim dAv As Double = dBrg1 + dDiff / 2
        If dAv > 360 Then dAv -= 360
        'Now doing the polar average in radians
        Dim dBrg1r As Double = kmtMaths.asRads(dBrg1)
        Dim dBrg2r As Double = kmtMaths.asRads(dBrg2)
        ' Sums of sines and cosines form the mean direction. For 359 and 1, the sines cancel and
        ' the cosines add to about 2, so Atan2 gives 0.
        Dim dAvx As Double = Math.Sin(dBrg1r) + Math.Sin(dBrg2r)
        Dim dAvy As Double = Math.Cos(dBrg1r) + Math.Cos(dBrg2r)
        Dim dAvrads As Double = Math.Atan2(dAvx, dAvy)
        Dim dAvDegs As Double = kmtMaths.asDegs(dAvrads)
        ' Atan2 returns negative angles for western bearings, and adding 360 brings them into
        ' range.
        If dAvDegs < 0 Then dAvDegs += 360
        Return dAvDegs
    End Function

    ''' <summary>
    ''' Requests both meters named in "a,b" and averages their speeds and bearings. Speeds 10 and 14
    ''' with bearings 350 and 20 give 12 at 5.
    ''' </summary>
    Private Sub TimerBackupCalc_Tick(sender As System.Object, e As System.EventArgs) Handles TimerBackupCalc.Tick
        Dim iBrgSource As Integer = kmtUtils.getCSVFieldI(0, _sBackupSource, ",")
        Dim dBrg1 As Double
        Dim dSpd1 As Double
        RaiseEvent eRequestBackupSource(iBrgSource, dBrg1, dSpd1)
        ' A negative speed from the handler marks that meter as missing: the status goes red and
        ' nothing is updated.
        If dSpd1 < 0 Then 'missing from X
            RaiseEvent eStatusChange(_iBoat, Color.Red)
            Exit Sub
        End If

        Dim iSpdSource As Integer = kmtUtils.getCSVFieldI(1, _sBackupSource, ",")
        Dim dBrg2 As Double
        Dim dSpd2 As Double
        RaiseEvent eRequestBackupSource(iSpdSource, dBrg2, dSpd2)
        If dSpd2 < 0 Then 'missing from X
            RaiseEvent eStatusChange(_iBoat, Color.Red)
            Exit Sub
        End If

        Dim dSpd As Double = (dSpd2 + dSpd1) / 2
        Dim dBrg As Double
        dBrg = AverageBearings(dBrg1, dBrg2)
        ' The averaged speed also serves as the raw value. No boost, clamping or direction
        ' adjustment is applied here, and yellow marks a backed-up reading.
        ProcessNewMeasurment(dSpd, dBrg, dSpd)
        RaiseEvent eStatusChange(_iBoat, Color.Yellow)
    End Sub

    ''' <summary>
    ''' Only ports starting with "TCP" take part. "TCP3" matches entries starting "3,", and in
    ''' "3,28.98,143" field 1 is the speed and field 2 the bearing.
    ''' </summary>
    Public Sub TCPupdate(sEntries As List(Of String))
        If txtPort.Text.StartsWith("TCP") = False Then Exit Sub
        Dim sDevNum As String = txtPort.Text.Substring(3) & ","
        For Each sEntry As String In sEntries
            If sEntry.StartsWith(sDevNum) Then
                'WIND1,28.98,143
                Dim dSpeed As Double = kmtUtils.getCSVFieldN(1, sEntry, ",")
                Dim dBrg As Double = kmtUtils.getCSVFieldN(2, sEntry, ",")
                Dim dRawSpeed As Double = dSpeed
                If chkBoost.Checked Then dSpeed += kmtUtils.ToDouble(txtBoost.Text)
                If dSpeed < _dMinReportedSpeed Then dSpeed = _dMinReportedSpeed
                If dSpeed > _dMaxReportedSpeed And _dMaxReportedSpeed > 0 Then dSpeed = _dMaxReportedSpeed
                dBrg += _dDirAdjust
                If Not chkBackupEnabled.Checked Then 'if not backing up from elsewhere
                    ProcessNewMeasurment(dSpeed, dBrg, dRawSpeed)
                    RaiseEvent eStatusChange(_iBoat, Color.Green)
                End If
                RaiseEvent eNewWindReading()
                ' Unlike the sentence path, the chart and the minute log receive the boosted,
                ' clamped speed and the adjusted bearing.
                AddToChartHistory(dSpeed)
                AddToHistory(dSpeed, dBrg)
                _iAge = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Port "com4" maps to "PORT4.TXT" in the read folder, the same name ExportDataToComsFile
    ''' writes.
    ''' </summary>
    Private Sub TimerComRead_Tick(sender As System.Object, e As System.EventArgs) Handles TimerComRead.Tick
        Dim sFile As String = _sReadComDataFolder & "\" & txtPort.Text.ToUpper().Replace("COM", "PORT") & ".TXT"
        ' A file that has not been written again since the last read holds no new sentence.
        Dim dtWritten As DateTime = File.GetLastWriteTime(sFile)
        If dtWritten = _dtLastComRead Then Exit Sub
        _dtLastComRead = dtWritten
        Dim sNMEA As String = kmtUtils.ReadCompleteFile(sFile)
        ' An empty file is skipped, but its write time is still recorded.
        If sNMEA <> "" Then NMEA_eNMEAonLaser(sNMEA)
    End Sub

    Private Sub txtBoost_LostFocus(sender As Object, e As System.EventArgs) Handles txtBoost.LostFocus
        ' Only saved here; readings read the boost box directly each time.
        kmtUtils.SetConfigSetting("BOOST" & _iBoat.ToString, txtBoost.Text)
    End Sub

    Private Sub txtDirAdjust_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDirAdjust.TextChanged

    End Sub

    Private Sub txtDirAdjust_LostFocus(sender As Object, e As System.EventArgs) Handles txtDirAdjust.LostFocus
        kmtUtils.SetConfigSetting("WINDDIRADJUST" & _iBoat.ToString, txtDirAdjust.Text)
        ' Applies to every later reading, both sentence and TCP.
        _dDirAdjust = kmtUtils.ToDouble(txtDirAdjust.Text)
    End Sub

    Private Sub txtMaxSpeed_LostFocus(sender As Object, e As System.EventArgs) Handles txtMaxSpeed.LostFocus
        kmtUtils.SetConfigSetting("WINDMAXSPEEDTOREPORT" & _iBoat.ToString, txtMaxSpeed.Text)
        ' A value of 0 turns the upper clamp off.
        _dMaxReportedSpeed = kmtUtils.ToDouble(txtMaxSpeed.Text)
    End Sub
    Private Sub lblSpeed_Click(sender As System.Object, e As System.EventArgs) Handles lblSpeed.Click

    End Sub

End Class
