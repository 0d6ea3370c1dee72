' Shows one hole's wind-adjusted yardage and an arrow image for the wind relative to the hole. It
' saves that hole's inputs as config settings keyed by the control's Name. myInit loads the saved
' settings and two CSV tables (front-back and left-right), chosen by the entered yardage; editing
' the yardage reloads them. GetXML asks the host for wind readings through eRequestWindSpeed,
' looks up both corrections for the direction set through setMasterWindDir, and returns an XML
' fragment while caching the results. getAllLatest hands those cached values out, so it reflects
' only the last GetXML call.
Imports System
Imports kmtUtils


Imports System.Windows.Forms

Public Class singleHole
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised to fetch the wind for a meter number; handlers write speed and bearing back through
    ''' the ByRef arguments, which is how the wind fields get filled. Fields no handler assigns keep
    ''' their previous values.
    ''' </summary>
    Public Event eRequestWindSpeed(ByVal iMeter As Integer, ByRef dSpeed As Double, ByRef dBrg As Double)

    ''' <summary>
    ''' Front-back table: column 0 of each row holds a direction key, and column n holds the yardage
    ''' adjustment for a rounded wind speed of n. Rows follow the CSV order, with header lines
    ''' excluded.
    ''' </summary>
    Private _iWindCorrectionArray(,) As Integer
    ''' <summary>
    ''' Left-right table with the same layout; its values are sideways distances whose sign picks
    ''' the side.
    ''' </summary>
    Private _iWindCorrectionArrayLR(,) As Integer

    ''' <summary>
    ''' Upper bounds passed to ReDim, so each table has indices 0 to 75 in both dimensions.
    ''' </summary>
    Private Const MAXROWS As Integer = 75
    Private Const MAXCOLS As Integer = 75

    Private _sImageFolder As String
    Private _dWindSpeed As Double = 0
    Private _dWindBrg As Double = 0
    ''' <summary>
    ''' Reading from the second (lower) meter; refreshed only when cboWCYMeter2 has text.
    ''' </summary>
    Private _dWindSpeedLOWER As Double = 0
    Private _dWindBrgLOWER As Double = 0
    ''' <summary>
    ''' Direction key matched against column 0 of both tables; set by setMasterWindDir.
    ''' </summary>
    Private _iMasterWindDir As Integer
    Private _sWindCorFB As String
    Private _sWindCorLR As String
    ''' <summary>
    ''' From the POSASLEFT setting; decides which side a positive left-right value means.
    ''' </summary>
    Private _bLeftPos As Boolean = False

    ''' <summary>
    ''' Results of the last WindCorrections and GetXML calls, read back by getAllLatest.
    ''' </summary>
    Private _sNewYardage As String
    Private _sLRDir As String
    Private _sLRDIST As String
    Private _sImageFileCELL As String

    ''' <summary>
    ''' Rebuilds the front-back table from &lt;folder&gt;\&lt;yardage&gt;-FB.CSV, so yardage 150
    ''' gives 150-FB.CSV. ReDim clears the old table first, so a missing file leaves it all zeros.
    ''' WindCorrections then finds no row and reports an adjustment of 0, and the red label flags
    ''' that case.
    ''' </summary>
    Private Sub LoadWindArray()
        ReDim _iWindCorrectionArray(MAXROWS, MAXCOLS)
        lblRelYards.ForeColor = Color.White
        Dim sFile As String = _sWindCorFB & "\" & txtWCY.Text & "-FB.CSV"
        If Not System.IO.File.Exists(sFile) Then
            lblRelYards.ForeColor = Color.Red
            Exit Sub
        End If
        Dim rows As List(Of String) = kmtUtils.ReadAllLines(sFile)
        Dim irow As Integer = 0
        For Each sLine As String In rows
            Dim items() As String = sLine.Split(","c)
            ' Lines whose first cell is Headers are skipped without using up a row, so data rows
            ' start at index 0.
            If items(0) = "Headers" Then Continue For
            Dim icol As Integer = 0
            For Each sItm As String In items
                ' Each cell is stored at its CSV column position; the rows and cells in the file
                ' must stay within the 76 by 76 table.
                _iWindCorrectionArray(irow, icol) = kmtUtils.ToInt(sItm)
                icol += 1
            Next
            irow += 1
        Next
    End Sub
    ''' <summary>
    ''' Same loading as LoadWindArray, but for the -LR.CSV file, the left-right table and its label.
    ''' </summary>
    Private Sub LoadWindArrayLR()
        ReDim _iWindCorrectionArrayLR(MAXROWS, MAXCOLS)
        lblRelYardsLR.ForeColor = Color.White
        Dim sFile As String = _sWindCorLR & "\" & txtWCY.Text & "-LR.CSV"
        If Not System.IO.File.Exists(sFile) Then
            lblRelYardsLR.ForeColor = Color.Red
            Exit Sub
        End If
        Dim rows As List(Of String) = kmtUtils.ReadAllLines(sFile)
        Dim irow As Integer = 0
        For Each sLine As String In rows
            Dim items() As String = sLine.Split(","c)
            If items(0) = "Headers" Then Continue For
            Dim icol As Integer = 0
            For Each sItm As String In items
                _iWindCorrectionArrayLR(irow, icol) = kmtUtils.ToInt(sItm)
                icol += 1
            Next
            irow += 1
        Next
    End Sub
    ''' <summary>
    ''' Keys take the form &lt;control Name&gt;-&lt;field&gt;, so each hole control on a form keeps
    ''' its own values; two controls with the same Name would share them.
    ''' </summary>
    Private Function GetHoleSpecificSetting(ByVal sField As String) As String
        Dim sHoleName As String = Me.Name
        Return kmtUtils.GetConfigSetting(sHoleName & "-" & sField)
    End Function
    Private Sub SetHoleSpecificSetting(ByVal sField As String, ByVal sValue As String)
        Dim sHoleName As String = Me.Name
        kmtUtils.SetConfigSetting(sHoleName & "-" & sField, sValue)
    End Sub

    ''' <summary>
    ''' Asks the host for the primary meter's wind and, when a lower meter is chosen, for that one
    ''' too, writing straight into the wind fields. Callers read those fields rather than a return
    ''' value.
    ''' </summary>
    Private Function GetActiveWindSpeed() As Double
        Dim iMeter As Integer = kmtUtils.ToInt(cboWCYMeter.Text)
        RaiseEvent eRequestWindSpeed(iMeter, _dWindSpeed, _dWindBrg)
        If (cboWCYMeter2.Text <> "") Then
            'get lower wind speed
            Dim iMeter2 As Integer = kmtUtils.ToInt(cboWCYMeter2.Text)
            RaiseEvent eRequestWindSpeed(iMeter2, _dWindSpeedLOWER, _dWindBrgLOWER)
        End If

    End Function
    ''' <summary>
    ''' Builds the correction part of the hole's XML and updates the two labels. When the yardage or
    ''' the primary meter is blank, it returns an empty string without requesting wind or changing
    ''' any cached value.
    ''' </summary>
    Public Function WindCorrections() As String

        If txtWCY.Text = "" Then Return ""
        If cboWCYMeter.Text = "" Then Return ""

        Dim sRes As String = ""

        GetActiveWindSpeed()

        ' Convert.ToInt32 rounds to the nearest integer with ties to even, so 12.5 gives 12 and
        ' 13.5 gives 14. The result is the column index read from both tables.
        Dim iSpeed As Integer = Convert.ToInt32(_dWindSpeed)

        Dim iWCY As Integer = kmtUtils.ToInt(txtWCY.Text)

        Dim iAdjust As Integer = 0
        Dim irWind As Integer = 0
        Dim sLR As String = ""
        Dim iLRYardage As Integer = 0


        ' Scans rows until it meets a zero key or the row limit. A row whose key equals the master
        ' direction supplies the adjustment, and when several rows match, the last one wins; no
        ' match leaves 0. Example: master direction 90 and speed 12, with a row keyed 90 holding 5
        ' in column 12, gives iAdjust 5.
        While (True)
            ' lookup the adjust.
            Dim yRow As Integer = _iWindCorrectionArray(irWind, 0)
            If yRow = 0 Then Exit While
            If yRow = _iMasterWindDir Then
                If iSpeed = 0 Then
                    iAdjust = 0
                Else
                    iAdjust = _iWindCorrectionArray(irWind, iSpeed)
                End If
            End If
            irWind += 1
            If irWind >= MAXROWS Then Exit While
        End While
        ' LR YARDAGE
        irWind = 0
        ' Same scan over the left-right table.
        While (True)
            ' lookup the adjust.
            Dim yRow As Integer = _iWindCorrectionArrayLR(irWind, 0)
            If yRow = 0 Then Exit While
            If yRow = _iMasterWindDir Then
                If iSpeed = 0 Then
                    iLRYardage = 0
                Else
                    iLRYardage = _iWindCorrectionArrayLR(irWind, iSpeed)
                End If
            End If
            irWind += 1
            If irWind >= MAXROWS Then Exit While
        End While
        ' handle LEFT or RIGHT
        If (_bLeftPos = True) Then
            sLR = "LEFT"
            If iLRYardage < 0 Then sLR = "RIGHT"
        Else
            sLR = "RIGHT"
            If iLRYardage < 0 Then sLR = "LEFT"
        End If
        If (iLRYardage < 0) Then iLRYardage = -1 * iLRYardage

        ' Cached for getAllLatest before the XML text is built.
        _sNewYardage = (iWCY + iAdjust).ToString()
        _sLRDir = sLR
        _sLRDIST = iLRYardage.ToString()

        sRes &= "    <WINDCALCDIRECTION>" & _iMasterWindDir.ToString() & "</WINDCALCDIRECTION>" & Environment.NewLine
        sRes &= "    <ACTUAL-YARDAGE>" & txtWCY.Text & "</ACTUAL-YARDAGE>" & Environment.NewLine
        sRes &= "    <ADJUSTMENT>" & iAdjust.ToString() & "</ADJUSTMENT>" & Environment.NewLine
        sRes &= "    <NEW-YARDAGE>" & (iWCY + iAdjust).ToString() & "</NEW-YARDAGE>" & Environment.NewLine
        sRes &= "    <LRDIR>" & sLR & "</LRDIR>" & Environment.NewLine
        sRes &= "    <LRDIST>" & iLRYardage.ToString() & "</LRDIST>" & Environment.NewLine

        lblRelYards.Text = (iWCY + iAdjust).ToString()
        lblRelYardsLR.Text = iLRYardage.ToString() & sLR
        Return sRes
    End Function

    ''' <summary>
    ''' Loads this hole's saved values, the shared folder and side settings, and then the two
    ''' tables. It must run after the control's Name is set, because every hole key uses it. The
    ''' animation box stays disabled while its index is restored, so its change handler does not
    ''' write the value back.
    ''' </summary>
    Public Sub myInit()
        cboAnimationType.Enabled = False
        txtHoleName.Text = GetHoleSpecificSetting("HOLENAME")
        txtWCY.Text = GetHoleSpecificSetting("WCY")
        _sWindCorFB = kmtUtils.GetConfigSetting("WCFFB")
        _sWindCorLR = kmtUtils.GetConfigSetting("WCFLR")
        cboWCYMeter.Text = GetHoleSpecificSetting("WCYMeter")
        cboWCYMeter2.Text = GetHoleSpecificSetting("WCYMeterLOWER")

        cboAnimationType.SelectedIndex = kmtUtils.ToInt(GetHoleSpecificSetting("ANIMATIONSTYLE"))
        _sImageFolder = kmtUtils.GetConfigSetting("IMAGEFOLDER")

        txtHoleOffset.Text = GetHoleSpecificSetting("HOLEOFFSET")
        ' An empty offset is shown as 0, so the offset element in GetXML is not blank.
        If txtHoleOffset.Text = "" Then txtHoleOffset.Text = "0"
        txtHoleSuffix.Text = GetHoleSpecificSetting("HOLESUFFIX")
        If (kmtUtils.GetConfigSetting("POSASLEFT") = "1") Then
            _bLeftPos = True
        Else
            _bLeftPos = False
        End If
        LoadWindArray()
        LoadWindArrayLR()
        cboAnimationType.Enabled = True
    End Sub

    Private Sub txtWCY_TextChanged(sender As System.Object, e As System.EventArgs)
        SetHoleSpecificSetting("WCY", txtWCY.Text)
    End Sub

    Private Sub cboWCYMeter_LostFocus(sender As Object, e As System.EventArgs) Handles cboWCYMeter.LostFocus
        SetHoleSpecificSetting("WCYMeter", cboWCYMeter.Text)
    End Sub
    ''' <summary>
    ''' Maps a relative wind direction in degrees to an image path. Cell images split the circle
    ''' into 32 bands of about 11 degrees each. For example, 240 falls in 230-241 and gives
    ''' &lt;animation&gt;\ArrowWiggle_022.cel, while 354 and above or below 5 give the north image.
    ''' Otherwise the file is Arrow plus the direction as four digits, such as Arrow0240.tga.
    ''' </summary>
    Private Function DecideImageFile(ByVal iDir As Integer, ByVal bCellImages As Boolean) As String
        Dim sCur As String = ""
        Dim sExt As String = ""
        If (bCellImages) Then
            sExt = "cel"
            If (iDir >= 354 Or iDir < 5) Then
                sCur = "N_ArrowWiggle"
            ElseIf (iDir >= 5 And iDir < 16) Then
                sCur = "ArrowWiggle_002"
            ElseIf (iDir >= 16 And iDir < 28) Then
                sCur = "NNE_ArrowWiggle"
            ElseIf (iDir >= 28 And iDir < 39) Then
                sCur = "ArrowWiggle_004"
            ElseIf (iDir >= 39 And iDir < 50) Then
                sCur = "NE_ArrowWiggle"
            ElseIf (iDir >= 50 And iDir < 61) Then
                sCur = "ArrowWiggle_006"
            ElseIf (iDir >= 61 And iDir < 73) Then
                sCur = "ENE_ArrowWiggle"
            ElseIf (iDir >= 73 And iDir < 84) Then
                sCur = "ArrowWiggle_008"
            ElseIf (iDir >= 84 And iDir < 95) Then
                sCur = "E_ArrowWiggle"
            ElseIf (iDir >= 95 And iDir < 106) Then
                sCur = "ArrowWiggle_010"
            ElseIf (iDir >= 106 And iDir < 118) Then
                sCur = "ESE_ArrowWiggle"
            ElseIf (iDir >= 118 And iDir < 129) Then
                sCur = "ArrowWiggle_012"
            ElseIf (iDir >= 129 And iDir < 140) Then
                sCur = "SE_ArrowWiggle"
            ElseIf (iDir >= 140 And iDir < 151) Then
                sCur = "ArrowWiggle_014"
            ElseIf (iDir >= 151 And iDir < 163) Then
                sCur = "SSE_ArrowWiggle"
            ElseIf (iDir >= 163 And iDir < 174) Then
                sCur = "ArrowWiggle_016"
            ElseIf (iDir >= 174 And iDir < 185) Then
                sCur = "S_ArrowWiggle"
            ElseIf (iDir >= 185 And iDir < 196) Then
                sCur = "ArrowWiggle_018"
            ElseIf (iDir >= 196 And iDir < 208) Then
                sCur = "SSW_ArrowWiggle"
            ElseIf (iDir >= 208 And iDir < 219) Then
                sCur = "ArrowWiggle_020"
            ElseIf (iDir >= 219 And iDir < 230) Then
                sCur = "SW_ArrowWiggle"
            ElseIf (iDir >= 230 And iDir < 241) Then
                sCur = "ArrowWiggle_022"
            ElseIf (iDir >= 241 And iDir < 253) Then
                sCur = "WSW_ArrowWiggle"
            ElseIf (iDir >= 253 And iDir < 264) Then
                sCur = "ArrowWiggle_024"
            ElseIf (iDir >= 264 And iDir < 275) Then
                sCur = "W_ArrowWiggle"
            ElseIf (iDir >= 275 And iDir < 286) Then
                sCur = "ArrowWiggle_026"
            ElseIf (iDir >= 286 And iDir < 298) Then
                sCur = "WNW_ArrowWiggle"
            ElseIf (iDir >= 298 And iDir < 309) Then
                sCur = "ArrowWiggle_028"
            ElseIf (iDir >= 309 And iDir < 320) Then
                sCur = "NW_ArrowWiggle"
            ElseIf (iDir >= 320 And iDir < 331) Then
                sCur = "ArrowWiggle_030"
            ElseIf (iDir >= 331 And iDir < 343) Then
                sCur = "NNW_ArrowWiggle"
            ElseIf (iDir >= 343 And iDir < 354) Then
                sCur = "ArrowWiggle_032"
            End If
            ' The animation style's text names the subfolder that holds the cell images.
            sCur = cboAnimationType.Text & "\" & sCur
        Else
            sExt = "tga"
            sCur = "Arrow" & iDir.ToString("0000")
        End If

        Return _sImageFolder & "\" & sCur & "." & sExt
    End Function
    ''' <summary>
    ''' Ignored while myInit has the box disabled, so restoring the saved index does not save it
    ''' again.
    ''' </summary>
    Private Sub cboAnimationType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboAnimationType.SelectedIndexChanged
        If (cboAnimationType.Enabled = False) Then Return
        SetHoleSpecificSetting("ANIMATIONSTYLE", CStr(cboAnimationType.SelectedIndex))
    End Sub
    ''' <summary>
    ''' Copies out values cached by the last GetXML call and its WindCorrections step, without
    ''' recomputing anything. Call GetXML first, otherwise the image cell and yardage strings are
    ''' unset or stale. Returns True in every case.
    ''' </summary>
    Public Function getAllLatest(ByRef sHoleNum As String, ByRef sHoleSuffix As String, ByRef sWindSpeed As String, ByRef sActualYard As String, ByRef sNewYard As String, ByRef sArrowCell As String, ByRef sLRDir As String, ByRef sLRDist As String, ByRef sOffset As String, ByRef sWindSpeedLOWER As String, ByRef sWindBearingLOWER As String, ByRef sWindDir As String) As Boolean
        sHoleNum = txtHoleName.Text
        sHoleSuffix = txtHoleSuffix.Text
        sNewYard = _sNewYardage
        sWindSpeed = _dWindSpeed.ToString("0")
        sActualYard = txtWCY.Text
        sArrowCell = _sImageFileCELL
        sLRDir = _sLRDir
        sLRDist = _sLRDIST
        sOffset = txtHoleOffset.Text
        sWindSpeedLOWER = _dWindSpeedLOWER.ToString("0")
        sWindBearingLOWER = _dWindBrgLOWER.ToString("0")
        sWindDir = _dWindBrg.ToString("0")
        Return True
    End Function
    ''' <summary>
    ''' Builds the hole's XML fragment. WindCorrections runs first because it refreshes the wind
    ''' fields that the relative direction below is computed from.
    ''' </summary>
    Public Function GetXML() As String
        Dim sRes As String = ""
        Dim dOffset As Double = kmtUtils.ToDouble(txtHoleOffset.Text)
        Dim sWC As String = WindCorrections()
        ' Turns the wind bearing round by 180, subtracts the hole offset, then wraps once into
        ' 0-360. Example: bearing 90 with offset 30 gives 240, and bearing 300 with offset 0 gives
        ' 480, wrapped to 120. A result of exactly 360 is kept and maps to the north image.
        Dim iCalculatedDir As Integer = CInt(_dWindBrg + 180 - dOffset)
        If (iCalculatedDir > 360) Then iCalculatedDir = iCalculatedDir - 360
        If (iCalculatedDir < 0) Then iCalculatedDir = iCalculatedDir + 360
        Dim sImageCell As String = DecideImageFile(iCalculatedDir, True)
        Dim sImage As String = DecideImageFile(iCalculatedDir, False)

        Dim sDeg As String = "°"
        Dim sMPH As String = "mph"
        _sImageFileCELL = sImageCell

        ' Unit suffixes are blanked, so the elements carry bare numbers.
        sDeg = ""
        sMPH = ""
        sRes &= "  <HOLEA>" & Environment.NewLine
        sRes &= "    <SPEED>" & _dWindSpeed.ToString("0") & sMPH & "</SPEED>" & Environment.NewLine
        sRes &= "    <DIRECTION>" & _dWindBrg.ToString("0") & sDeg & "</DIRECTION>" & Environment.NewLine
        sRes &= "    <LOWERSPEED>" & _dWindSpeedLOWER.ToString("0") & sMPH & "</LOWERSPEED>" & Environment.NewLine
        sRes &= "    <LOWERDIRECTION>" & _dWindBrgLOWER.ToString("0") & sDeg & "</LOWERDIRECTION>" & Environment.NewLine
        sRes &= "    <OFFSETEDDIRECTION>" & iCalculatedDir.ToString() & sDeg & "</OFFSETEDDIRECTION>" & Environment.NewLine
        sRes &= "    <OFFSET>" & txtHoleOffset.Text & sDeg & "</OFFSET>" & Environment.NewLine
        sRes &= "    <IMAGECELL>" & sImageCell & "</IMAGECELL>" & Environment.NewLine
        sRes &= "    <HOLENUMBER>" & txtHoleName.Text & "</HOLENUMBER>" & Environment.NewLine
        sRes &= "    <HOLESUFFIX>" & txtHoleSuffix.Text & "</HOLESUFFIX>" & Environment.NewLine
        sRes &= sWC
        sRes &= "  </HOLEA>" & Environment.NewLine

        lblRelWind.Text = iCalculatedDir.ToString() & sDeg
        ' Rounds to one decimal and then reparses, which drops a trailing .0: 7.04 shows as 7 and
        ' 7.26 as 7.3.
        lblSpeed.Text = CStr(CDbl(_dWindSpeed.ToString("0.0")))
        Return sRes
    End Function
    Private Sub txtHoleName_LostFocus(sender As Object, e As System.EventArgs) Handles txtHoleName.LostFocus
        SetHoleSpecificSetting("HOLENAME", txtHoleName.Text)
    End Sub

    Private Sub txtHoleName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHoleName.TextChanged
    End Sub

    Private Sub cboWCYMeter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboWCYMeter.SelectedIndexChanged
    End Sub

    Private Sub txtHoleOffset_LostFocus(sender As Object, e As System.EventArgs) Handles txtHoleOffset.LostFocus
        SetHoleSpecificSetting("HOLEOFFSET", txtHoleOffset.Text)
    End Sub

    Private Sub txtHoleOffset_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHoleOffset.TextChanged

    End Sub

    Private Sub singleHole_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtHoleSuffix_LostFocus(sender As Object, e As System.EventArgs) Handles txtHoleSuffix.LostFocus
        SetHoleSpecificSetting("HOLESUFFIX", txtHoleSuffix.Text)
    End Sub

    Private Sub txtHoleSuffix_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHoleSuffix.TextChanged

    End Sub

    Private Sub txtWCYCSV_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Leaving the yardage box saves the value and reloads the settings and both tables, since the
    ''' table file names depend on the yardage.
    ''' </summary>
    Private Sub txtWCY_LostFocus(sender As Object, e As System.EventArgs) Handles txtWCY.LostFocus
        SetHoleSpecificSetting("WCY", txtWCY.Text)
        _sWindCorFB = kmtUtils.GetConfigSetting("WCFFB")
        _sWindCorLR = kmtUtils.GetConfigSetting("WCFLR")
        If (kmtUtils.GetConfigSetting("POSASLEFT") = "1") Then
            _bLeftPos = True
        Else
            _bLeftPos = False
        End If
        LoadWindArray()
        LoadWindArrayLR()
    End Sub

    Private Sub txtWCY_TextChanged_1(sender As System.Object, e As System.EventArgs) Handles txtWCY.TextChanged

    End Sub
    ''' <summary>
    ''' Zero becomes 360 because the table scans stop at a row key of 0, so a north wind can only
    ''' match a row keyed 360.
    ''' </summary>
    Public Sub setMasterWindDir(ByVal iDir As Integer)
        _iMasterWindDir = iDir
        If _iMasterWindDir = 0 Then _iMasterWindDir = 360
    End Sub

    Private Sub lblRelYards_Click(sender As System.Object, e As System.EventArgs) Handles lblRelYards.Click

    End Sub

    Private Sub cboWCYMeter2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboWCYMeter2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Saved when the box loses focus rather than when the selection changes.
    ''' </summary>
    Private Sub cboWCYMeter2_LostFocus(sender As Object, e As System.EventArgs) Handles cboWCYMeter2.LostFocus
        SetHoleSpecificSetting("WCYMeterLOWER", cboWCYMeter2.Text)
    End Sub
End Class
