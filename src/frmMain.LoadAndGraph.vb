' Lays out and drives twelve SingleMeter gauges and the hole and wind-direction panels, loading
' its settings from config when the form loads and starting the meters and TimerXML when the home
' panel is clicked. GetActiveWindSpeed and GetActiveWindDir map a meter number to its control.
' HistoryGraphXML takes meter 1's chart history, has BuildHistoryGraph composite it into a PNG,
' previews a copy of that PNG and returns a GRAPH1 XML fragment. Readings, hole data and graphic
' file names are pushed into numbered global values on _frmClarity, which StartListening creates
' if it is still Nothing, and are sent only while chkClarityEnabled is checked. The output flags
' read in frmMain_Load decide which graphics and values BuildHistoryGraph produces.
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Dim _iTimeSinceRefresh As Integer = 0
    ''' <summary>
    ''' Black acts as an unset marker: ConfigureWindBirectionButtons replaces it with the top-left
    ''' pixel of the first arrow image it loads, and later images leave it alone.
    ''' </summary>
    Dim _colHighlightColor As Color = Color.Black
    ''' <summary>
    ''' Declared with upper bound 32, so it has slots 0 through 32; frmMain_Load fills slots 0
    ''' through 30 with LightGray.
    ''' </summary>
    Dim _colStatusLights(32) As Color
    Dim _bRefreshPanel As Boolean = False
    Dim _iActiveHole As Integer = 1

    ''' <summary>
    ''' Appended straight after the rounded Min and Max values in the XML, so a minimum of 40
    ''' becomes "40MPH" with the default suffix; frmMain_Load sets the default when the config value
    ''' is blank.
    ''' </summary>
    Dim _sGraphSpeedSuffix As String = ""
    ''' <summary>
    ''' Folder prefix for the .tga bar file names that BuildHistoryGraph sends to slots 1025 and up;
    ''' no trailing backslash is expected, because one is added when the name is built.
    ''' </summary>
    Dim _sNewBarFolder As String = ""
    Dim _bOutputOriginalGraphic As Boolean = False 'Build the original bar graphic
    Dim _bOutputGraphicVer2 As Boolean = True 'Build the version 2 bar graphic
    Dim _bOutputRawValues As Boolean = False 'Send the bar file names to Clarity (1025+)
    Dim _bOutputGraphicOverClarity As Boolean = True 'Send the graphic file name to Clarity (1050)
    Dim _bDisplayPreviewGraphic As Boolean = True 'If false then Clarity is controlling the image display and we should save memory

    ''' <summary>
    ''' Counter behind CalcImageSuffix; it runs 1, 2, 3, 4 and is reset to 0 after 4, so between
    ''' calls it is always 0 to 3.
    ''' </summary>
    Dim _iSuffixCount As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' SelectedIndex is zero-based, so index 0 starts meter 1 only and index 3 starts meters 1 to
    ''' 4. Each test uses &gt;=, so all meters below the chosen count start too. An index of -1
    ''' (nothing selected) gives iPort 0, and no meter starts.
    ''' </summary>
    Private Sub StartListening()

        Dim iPort As Integer = 1 + cboDevices.SelectedIndex
        If iPort >= 1 Then SingleMeter1.Start()
        If iPort >= 2 Then SingleMeter2.Start()
        If iPort >= 3 Then SingleMeter3.Start()
        If iPort >= 4 Then SingleMeter4.Start()
        If iPort >= 5 Then SingleMeter5.Start()
        If iPort >= 6 Then SingleMeter6.Start()
        If iPort >= 7 Then SingleMeter7.Start()
        If iPort >= 8 Then SingleMeter8.Start()
        If iPort >= 9 Then SingleMeter9.Start()
        If iPort >= 10 Then SingleMeter10.Start()
        If iPort >= 11 Then SingleMeter11.Start()
        If iPort >= 12 Then SingleMeter12.Start()
        ' Enabled whatever number of meters was started, including none.
        TimerXML.Enabled = True

        ' Creates and shows the frmTCPverso window only on the first call; a later click on
        ' panelHome calls Start on the meters again but reuses this window.
        If _frmClarity Is Nothing Then
            _frmClarity = New frmTCPverso
            _frmClarity.Show()
        End If


    End Sub


    Private Sub panelHome_Click(sender As Object, e As System.EventArgs) Handles panelHome.Click
        StartListening()
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ClosePorts()
    End Sub


    ''' <summary>
    ''' Any number outside 1 to 12 matches no branch, so dSpeed keeps its default value and the
    ''' function returns 0.
    ''' </summary>
    Private Function GetActiveWindSpeed(iMeter As Integer) As Double
        Dim dSpeed As Double
        If iMeter = 1 Then
            dSpeed = SingleMeter1.getLatestSpeed

        ElseIf iMeter = 2 Then
            dSpeed = SingleMeter2.getLatestSpeed

        ElseIf iMeter = 3 Then
            dSpeed = SingleMeter3.getLatestSpeed

        ElseIf iMeter = 4 Then
            dSpeed = SingleMeter4.getLatestSpeed

        ElseIf iMeter = 5 Then
            dSpeed = SingleMeter5.getLatestSpeed

        ElseIf iMeter = 6 Then
            dSpeed = SingleMeter6.getLatestSpeed

        ElseIf iMeter = 7 Then
            dSpeed = SingleMeter7.getLatestSpeed

        ElseIf iMeter = 8 Then
            dSpeed = SingleMeter8.getLatestSpeed

        ElseIf iMeter = 9 Then
            dSpeed = SingleMeter9.getLatestSpeed

        ElseIf iMeter = 10 Then
            dSpeed = SingleMeter10.getLatestSpeed

        ElseIf iMeter = 11 Then
            dSpeed = SingleMeter11.getLatestSpeed

        ElseIf iMeter = 12 Then
            dSpeed = SingleMeter12.getLatestSpeed

        End If
        Return dSpeed
    End Function

    ''' <summary>
    ''' Same mapping as GetActiveWindSpeed: a meter number outside 1 to 12 returns 0.
    ''' </summary>
    Private Function GetActiveWindDir(iMeter As Integer) As Double
        Dim dDir As Double
        If iMeter = 1 Then
            dDir = SingleMeter1.getLatestDir

        ElseIf iMeter = 2 Then
            dDir = SingleMeter2.getLatestDir

        ElseIf iMeter = 3 Then
            dDir = SingleMeter3.getLatestDir

        ElseIf iMeter = 4 Then
            dDir = SingleMeter4.getLatestDir

        ElseIf iMeter = 5 Then
            dDir = SingleMeter5.getLatestDir

        ElseIf iMeter = 6 Then
            dDir = SingleMeter6.getLatestDir

        ElseIf iMeter = 7 Then
            dDir = SingleMeter7.getLatestDir

        ElseIf iMeter = 8 Then
            dDir = SingleMeter8.getLatestDir

        ElseIf iMeter = 9 Then
            dDir = SingleMeter9.getLatestDir

        ElseIf iMeter = 10 Then
            dDir = SingleMeter10.getLatestDir

        ElseIf iMeter = 11 Then
            dDir = SingleMeter11.getLatestDir

        ElseIf iMeter = 12 Then
            dDir = SingleMeter12.getLatestDir

        End If
        Return dDir
    End Function

    ''' <summary>
    ''' The order matters here. txtXML is completed at the point where a file name may be appended,
    ''' before its directory is created and before that directory is used as the base for the
    ''' DailyLogs folder handed to each meter. Blank config values fall back to the defaults shown
    ''' on each line.
    ''' </summary>
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.panelControl.Visible = False


        'Load settings
        txtCSV.Text = GetConfigSetting("WINDCSV")
        If txtCSV.Text = "" Then txtCSV.Text = "c:"
        txtXML.Text = GetConfigSetting("WINDXML")
        If txtXML.Text = "" Then txtXML.Text = "c:"
        txtMST.Text = GetConfigSetting("WINDMSTXML")
        txtMSTinterval.Text = GetConfigSetting("WINDMSTXMLINTERVAL")
        txtSKY.Text = GetConfigSetting("WINDSKYXML")
        txtSKYinterval.Text = GetConfigSetting("WINDSKYXMLINTERVAL")
        txtImages.Text = GetConfigSetting("IMAGEFOLDER")
        If txtImages.Text = "" Then txtImages.Text = "c:\images"

        TxtTimeOutAlert.Text = GetConfigSetting("TIMEOUTALERT")
        ' Any stored value that pelritoUtils.ToInt turns into a number below 1 is replaced by 10.
        If pelritoUtils.ToInt(TxtTimeOutAlert.Text) < 1 Then TxtTimeOutAlert.Text = 10

        txtGraphLower.Text = GetConfigSetting("GRAPHLOWER")
        ' The minimum and maximum read here are written into the Min and Max elements by
        ' HistoryGraphXML.
        _dGraphMin = pelritoUtils.ToDouble(txtGraphLower.Text)
        txtGraphUpper.Text = GetConfigSetting("GRAPHUPPER")
        _dGraphMax = pelritoUtils.ToDouble(txtGraphUpper.Text)

        txtInstantHistory.Text = GetConfigSetting("INSTANTHISTORYINTERVAL")
        If pelritoUtils.ToInt(txtInstantHistory.Text) < 1 Then txtInstantHistory.Text = 5
        ' With the fallback value this reads "Gen 5min History".
        Label16.Text = "Gen " & txtInstantHistory.Text & "min History"

        If GetConfigSetting("CHKCELLIMAGES") = "1" Then chkCellImages.Checked = True
        ' This index later decides how many meters StartListening starts. A stored index that is
        ' not a valid item index makes the ComboBox throw ArgumentOutOfRangeException, which ends
        ' Load early.
        cboDevices.SelectedIndex = pelritoUtils.ToInt(GetConfigSetting("DEVICESCHKCELLIMAGES"))

        cboHoles.SelectedIndex = pelritoUtils.ToInt(GetConfigSetting("HOLESTOMONITOR"))
        _sGraphSpeedSuffix = GetConfigSetting("GRAPHWINDSPEEDSUFFIX")
        If _sGraphSpeedSuffix = "" Then _sGraphSpeedSuffix = "MPH"

        txtHistoryDevice.Text = GetConfigSetting("HISTORYDEVICE") 'Confirm that this device has data to properly display the history.
        If txtHistoryDevice.Text = "" Then txtHistoryDevice.Text = "1"

        ' A path without a dot is treated as a folder and given a fixed file name, so "c:" becomes
        ' a file in the root of C. A folder whose name contains a dot is taken as a file path as
        ' it stands, and its parent becomes the output folder.
        If Not txtXML.Text.Contains(".") Then txtXML.Text = txtXML.Text & "\PinPointf-Wind.xml" 'It does not seem to have a path.lets use the pinPoint location
        ' CreateDirectory does nothing if the folder already exists.
        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(txtXML.Text)) 'Verify that the output folder exists

        txtInterval.Text = GetConfigSetting("INTERVAL")
        If txtInterval.Text = "" Then txtInterval.Text = "1" 'Minutes


        txtWCYfolderFB.Text = GetConfigSetting("WCFFB")
        txtWCYfolderLR.Text = GetConfigSetting("WCFLR")
        If GetConfigSetting("POSASLEFT") = "1" Then chkLeftPos.Checked = True

        txtReadFolder.Text = GetConfigSetting("READFOLDER")
        txtWriteFolder.Text = GetConfigSetting("WRITEFOLDER")

        _sNewBarFolder = GetConfigSetting("CLARITYBARFOLDER")
        If _sNewBarFolder = "" Then _sNewBarFolder = "C:\Wind Data\Bars"

        'Check the flags for turning on/off the different output methods.
        If GetConfigSetting("OUTPUTORIGINALGRAPHIC") = "1" Then _bOutputOriginalGraphic = True
        ' The flags that default to True are turned off only by an exact "0", and the ones that
        ' default to False are turned on only by an exact "1"; any other stored text keeps the
        ' default.
        If GetConfigSetting("OUTPUTGRAPHICVER2") = "0" Then _bOutputGraphicVer2 = False
        If GetConfigSetting("OUTPUTRAWVALUES") = "1" Then _bOutputRawValues = True
        If GetConfigSetting("OUTPUTGRAPICOVERCLARITY") = "0" Then _bOutputGraphicOverClarity = False
        If GetConfigSetting("DISPLAYPREVIEWGRAPHIC") = "0" Then _bDisplayPreviewGraphic = False 'If false then Clarity is controlling the image display and we should save memory

        ActivateHole(0) 'Turn off the bottom green line that indicates which hole we are currently showing

        'Because I cannot seem to size things properly I will grab the size of one object to use as the template for the rest of them.
        SingleMeter2.Size = SingleMeter1.Size
        SingleMeter3.Size = SingleMeter1.Size
        SingleMeter4.Size = SingleMeter1.Size
        SingleMeter5.Size = SingleMeter1.Size
        SingleMeter6.Size = SingleMeter1.Size
        SingleMeter7.Size = SingleMeter1.Size
        SingleMeter8.Size = SingleMeter1.Size
        SingleMeter9.Size = SingleMeter1.Size
        SingleMeter10.Size = SingleMeter1.Size
        SingleMeter11.Size = SingleMeter1.Size
        SingleMeter12.Size = SingleMeter1.Size

        ' Lays the meters out as three rows of four, 16 px apart across and 10 px apart down. With
        ' meter 1 at Left 10 and Width 200, meters 2 to 4 land at 226, 442 and 658, and each lower
        ' row reuses those Left values.
        SingleMeter2.Left = SingleMeter1.Left + SingleMeter1.Width + 16
        SingleMeter3.Left = SingleMeter2.Left + SingleMeter1.Width + 16
        SingleMeter4.Left = SingleMeter3.Left + SingleMeter1.Width + 16

        SingleMeter5.Left = SingleMeter1.Left
        SingleMeter6.Left = SingleMeter2.Left
        SingleMeter7.Left = SingleMeter3.Left
        SingleMeter8.Left = SingleMeter4.Left

        SingleMeter9.Left = SingleMeter1.Left
        SingleMeter10.Left = SingleMeter2.Left
        SingleMeter11.Left = SingleMeter3.Left
        SingleMeter12.Left = SingleMeter4.Left


        ' Rows are stacked from meter 1's Top and the height shared by all meters, which was
        ' copied from meter 1 above.
        SingleMeter5.Top = SingleMeter1.Top + SingleMeter1.Height + 10
        SingleMeter6.Top = SingleMeter5.Top
        SingleMeter7.Top = SingleMeter5.Top
        SingleMeter8.Top = SingleMeter5.Top

        SingleMeter9.Top = SingleMeter5.Top + SingleMeter5.Height + 10
        SingleMeter10.Top = SingleMeter9.Top
        SingleMeter11.Top = SingleMeter9.Top
        SingleMeter12.Top = SingleMeter9.Top

        ' Each meter gets its own number and the same DailyLogs folder under the XML output
        ' folder. The meters are initialised only after their positions and sizes are set.
        Dim sFolder As String = System.IO.Path.GetDirectoryName(txtXML.Text) & "\DailyLogs"

        'Set the gauge Faces 
        SingleMeter1.myInit(1, sFolder)
        SingleMeter2.myInit(2, sFolder)
        SingleMeter3.myInit(3, sFolder)
        SingleMeter4.myInit(4, sFolder)
        SingleMeter5.myInit(5, sFolder)
        SingleMeter6.myInit(6, sFolder)
        SingleMeter7.myInit(7, sFolder)
        SingleMeter8.myInit(8, sFolder)
        SingleMeter9.myInit(9, sFolder)
        SingleMeter10.myInit(10, sFolder)
        SingleMeter11.myInit(11, sFolder)
        SingleMeter12.myInit(12, sFolder)


        'Preset the history File to todays date
        txtHistoryDate.Text = pelritoUtils.ShortReadableDate(Date.Now)

        chkLog.Checked = True 'Turn on the logging


        ' Adds the application version to whatever title the designer gave the form.
        Dim sVer As String = "v" & pelritoUtils.GetAppVer()
        Me.Text = Me.Text & " " & sVer
        panelHoles.Dock = DockStyle.Fill


        ' Paints the status light slots LightGray before any readings arrive.
        For I As Integer = 0 To 30
            _colStatusLights(I) = Color.LightGray
        Next

    End Sub


    'Pass the new TCP readings to every meter
    Private Sub eNewTCPreadings(sEntries As List(Of String))
        ' The same list goes to all twelve meters, in order 1 to 12, whether or not StartListening
        ' started them; any filtering of entries happens inside each meter.
        SingleMeter1.TCPupdate(sEntries)
        SingleMeter2.TCPupdate(sEntries)
        SingleMeter3.TCPupdate(sEntries)
        SingleMeter4.TCPupdate(sEntries)
        SingleMeter5.TCPupdate(sEntries)
        SingleMeter6.TCPupdate(sEntries)
        SingleMeter7.TCPupdate(sEntries)
        SingleMeter8.TCPupdate(sEntries)
        SingleMeter9.TCPupdate(sEntries)
        SingleMeter10.TCPupdate(sEntries)
        SingleMeter11.TCPupdate(sEntries)
        SingleMeter12.TCPupdate(sEntries)
    End Sub

    Private Sub ConfigureWindBirectionButtons()
        'Lets base the height of the direction buttons on the Height of the panelMain
        Dim iHeight As Integer = CInt((panelMain.Height - 4) / 18 - 2)
        btnDirection1.Top = 2

        For Each c As Control In panelHoles.Controls
            If c.Name.StartsWith("btnDirection") Then
                c.Left = btnDirection1.Left
                ' The number after "btnDirection" becomes a zero-based index, so btnDirection1 is
                ' index 0 and is labelled "0", and btnDirection4 is index 3 and is labelled "60",
                ' in 20 degree steps.
                Dim iNum As Integer = pelritoUtils.ToInt(c.Name.Replace("btnDirection", "")) - 1
                c.Height = iHeight
                c.Top = btnDirection1.Top + (iHeight + 2) * iNum
                c.Text = (iNum * 20).ToString

                ' The index times 20 is padded to four digits, so index 3 loads Arrow0060.jpg from
                ' the resources folder; a missing file leaves the button showing only its text.
                Dim sImageFile As String = getAppPath() & "\resources\Arrow" & (iNum * 20).ToString("0000") & ".jpg"
                If System.IO.File.Exists(sImageFile) Then
                    Dim btn As Button = CType(c, Button)
                    Dim bmp As New Bitmap(sImageFile)
                    btn.Image = bmp
                    If _colHighlightColor = Color.Black Then _colHighlightColor = bmp.GetPixel(0, 0)
                End If

            End If
        Next

        'Setup the left side holes (A,D) in comparison to the size of the wind direction buttons
        'The hole panels are about twice the height of a button.
        HoleA.Left = btnDirection1.Left + btnDirection1.Width + 4
        HoleA.Top = btnDirection1.Top

        ' Holes B and C follow A across in one row with 4 px gaps, and D, E and F form a second
        ' row under them. Every hole takes HoleA's width and height, so resizing HoleA in the
        ' designer resizes all six.
        HoleB.Left = HoleA.Left + HoleA.Width + 4
        HoleB.Width = HoleA.Width
        HoleB.Top = HoleA.Top
        HoleB.Height = HoleA.Height

        HoleC.Left = HoleB.Left + HoleA.Width + 4
        HoleC.Width = HoleA.Width
        HoleC.Top = HoleA.Top
        HoleC.Height = HoleA.Height

        HoleD.Left = HoleA.Left
        HoleD.Width = HoleA.Width
        HoleD.Top = HoleA.Top + HoleA.Height + 4
        HoleD.Height = HoleA.Height


        HoleE.Left = HoleB.Left
        HoleE.Width = HoleA.Width
        HoleE.Top = HoleD.Top
        HoleE.Height = HoleA.Height

        HoleF.Left = HoleC.Left
        HoleF.Width = HoleA.Width
        HoleF.Top = HoleD.Top
        HoleF.Height = HoleA.Height

    End Sub

    'Set all direction buttons to the default colors
    Private Sub ResetWindSelectionHighlight()
        ' Clears any highlight by giving every direction button the panel's own background color.
        For Each c As Control In panelHoles.Controls
            If c.Name.StartsWith("btnDirection") Then
                c.BackColor = panelHoles.BackColor
            End If
        Next
    End Sub


    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reverses what frmMain_Resize does on maximise: the border comes back and panelControl is
    ''' hidden again.
    ''' </summary>
    Private Sub btnNormal_Click(sender As System.Object, e As System.EventArgs) Handles btnNormal.Click
        Me.WindowState = FormWindowState.Normal
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.panelControl.Visible = False
    End Sub

    Private Sub btnMin_Click(sender As System.Object, e As System.EventArgs) Handles btnMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnMax_Click(sender As System.Object, e As System.EventArgs) Handles btnMax.Click
        ' "^" marks the docked-normal state, so this branch fills the form with panelMain, and the
        ' else branch puts it back under the title label.
        If btnMax.Text = "^" Then
            panelMain.Dock = DockStyle.Fill
            panelMain.BringToFront()
            btnMax.Text = "v"

        Else
            panelMain.Dock = DockStyle.None

            panelMain.Left = 0
            panelMain.Width = panelMain.Parent.Width
            ' Leaves a gap below lblCompany equal to its own Top margin; with Top 10 and Height
            ' 30, panelMain starts at 50 and stretches to 10 px above panelHome.
            panelMain.Top = lblCompany.Top * 2 + lblCompany.Height
            panelMain.Height = panelHome.Top - panelMain.Top - 10

            btnMax.Text = "^"
        End If
        ' Keeps the toggle button clickable over panelMain after panelMain has been brought to the
        ' front.
        btnMax.BringToFront()

    End Sub

    Private Sub frmMain_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        ' Only the change into Maximized is handled here; going back to normal is handled by
        ' btnNormal_Click.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.panelControl.Visible = True
            Me.Refresh()
        End If
    End Sub

    'Save the settings - 
    Private Sub txtXML_LostFocus(sender As Object, e As System.EventArgs) Handles txtXML.LostFocus
        ' The text is saved as typed, with none of the fallbacks that frmMain_Load applies when it
        ' reads the value back.
        SetConfigSetting("WINDXML", txtXML.Text)
    End Sub

    Private Sub txtCSV_LostFocus(sender As Object, e As System.EventArgs) Handles txtCSV.LostFocus
        SetConfigSetting("WINDCSV", txtCSV.Text)
    End Sub


    'Take the bar images and create a history graph.  This was first designed for the Select Direction screen to show 
    'the last two hours of readings, and then the last several hours.  It is based on the bars that are included with the install.
    'We could probably make our own sets instead of messing with the F1 bars.
    'Note that this creates a monstrous png file that is rather tall.  It does not seem to display correctly on the Extra Territorial page
    'when scrolling down, so we are going to just create the same bars vertical and have the picture again
    Private Sub BuildHistoryGraph(sFileName As String, sInstantHistory As String, sAverageHistory As String, dCurentSpeed As Double)
        'Create the combined history graph.  The F1 files include a file "All Bars" that gives the background.  
        'Then separated images that will show the last two hours, then the last 8 hours.  The top slot (#15) will be the current value

        If File.Exists("C:\temp\pinpoint\WindAssets\All Bars.png") And _bOutputOriginalGraphic Then

            ' The 15 instant-history bars are drawn from right to left. With a 600 px background
            ' and 40 px bars, field 0 lands at 560 and field 14 at 0. If a Bar file for a value is
            ' missing, the Bitmap constructor throws, the Catch logs it, and the PNG is not saved.
            Dim bmpOut As New Bitmap("C:\temp\pinpoint\WindAssets\All Bars.png")
            Dim grDest As Graphics = Nothing
            Try
                grDest = Graphics.FromImage(bmpOut)
                For I As Integer = 0 To 14
                    Dim iSpeed As Integer = getCSVFieldI(I, sInstantHistory, ",")
                    Dim bmp As New Bitmap("C:\temp\pinpoint\WindAssets\Bar-" & iSpeed.ToString & ".png")
                    Dim iLeft As Integer = bmpOut.Width - ((I + 1) * bmp.Width)

                    grDest.DrawImage(bmp, New Point(iLeft, 0))
                    bmp.Dispose()

                    Dim iSpeedAVG As Integer = getCSVFieldI(I, sAverageHistory, ",")
                    ' An average overlay is drawn only for values above zero, at the same left
                    ' edge as that slot's instant bar.
                    If iSpeedAVG > 0 Then
                        Dim bmpAVG As New Bitmap("C:\temp\pinpoint\WindAssets\Bar-AVG-" & iSpeedAVG.ToString & ".png")
                        grDest.DrawImage(bmpAVG, New Point(iLeft, 0))
                        bmpAVG.Dispose()
                    End If

                Next

                grDest.Dispose()
                ' Saving sits inside the Try, so any earlier failure skips the save and leaves
                ' whatever file already had this name.
                bmpOut.Save(sFileName, ImageFormat.Png)

            Catch ex As Exception
                Debug.WriteLine(ex.Message)
            Finally
                If grDest IsNot Nothing Then grDest.Dispose()
                bmpOut.Dispose()
            End Try

        End If

        'Build the new bar graph style
        If File.Exists("C:\temp\pinpoint\WindAssets2\Second1-Bar0.png") And _bOutputGraphicVer2 Then

            Dim bmpOut As New Bitmap("C:\temp\pinpoint\WindAssets2\Second1-Bar0.png")
            Dim grDest As Graphics = Nothing
            Try
                grDest = Graphics.FromImage(bmpOut)
                For I As Integer = 1 To 10
                    Dim iSpeed As Integer = getCSVFieldI(I - 1, sInstantHistory, ",")

                    Dim sImageFile As String = "C:\temp\pinpoint\WindAssets2\Second" & I & "-Bar" & iSpeed.ToString & ".png"
                    If System.IO.File.Exists(sImageFile) Then
                        Dim bmp As New Bitmap(sImageFile)

                        grDest.DrawImage(bmp, New Point(0, 0))
                        bmp.Dispose()
                    End If


                    If I = 1 Then
                        ' Convert.ToInt32 rounds halves to even, so 12.5 picks 12.png and 13.5
                        ' picks 14.png. The numbers overlay is drawn once, on the first pass.
                        iSpeed = Convert.ToInt32(dCurentSpeed)
                        sImageFile = "C:\temp\pinpoint\WindAssets2\Numbers\" & iSpeed.ToString & ".png"
                        If System.IO.File.Exists(sImageFile) Then
                            Dim bmpn As New Bitmap(sImageFile)
                            grDest.DrawImage(bmpn, New Point(0, 0))
                            bmpn.Dispose()
                        End If

                    End If
                Next

                grDest.Dispose()
                bmpOut.Save(sFileName, ImageFormat.Png)

            Catch ex As Exception
                Debug.WriteLine(ex.Message)
            Finally
                If grDest IsNot Nothing Then grDest.Dispose()
                bmpOut.Dispose()
            End Try


        End If

        'Send to Clarity
        If _frmClarity IsNot Nothing Then

            'Send the bar file names to 1025-1039
            If _bOutputRawValues Then
                Try
                    ' Fields 0 to 14 go to slots 1025 to 1039. These names are sent even when
                    ' neither graphic was built.
                    For I As Integer = 0 To 14
                        Dim iSpeed As Integer = getCSVFieldI(I, sInstantHistory, ",")
                        Dim sFile As String = _sNewBarFolder & "\Bar" & iSpeed.ToString & ".tga" 'With my seting in photoshop the history bars cannot seem to output as PNG
                        If chkClarityEnabled.Checked Then _frmClarity.SetGlobalValue(1025 + I, sFile)
                    Next
                Catch ex As Exception
                    Debug.WriteLine(ex.Message)
                End Try
            End If

            'Send the full image to Clarity
            If _bOutputGraphicOverClarity Then
                Try
                    ' Slot 1050 gets the file name whether or not a PNG was actually written to it
                    ' in this call.
                    If chkClarityEnabled.Checked Then _frmClarity.SetGlobalValue(1050, sFileName)
                Catch ex As Exception
                    Debug.WriteLine(ex.Message)
                End Try
            End If

        End If

    End Sub

    'If there is ever a suffix, then lets cycle it so we get a differnt name than the last time.
    Private Function CalcImageSuffix() As String
        ' Consecutive calls return A, B, C, D and then start again at A, so each of the four file
        ' names is rewritten only every fourth call.
        Me._iSuffixCount += 1
        Debug.WriteLine("Suffix:" & _iSuffixCount.ToString)
        If _iSuffixCount = 1 Then
            Return "A"
        ElseIf _iSuffixCount = 2 Then
            Return "B"
        ElseIf _iSuffixCount = 3 Then
            Return "C"
        Else
            _iSuffixCount = 0
            Return "D"
        End If
    End Function

    'Create the history graphic
    Private Function HistoryGraphXML() As String
        Dim sInstantHistory As String = ""
        Dim sAverageHistory As String = ""
        ' The history strings always come from meter 1, whatever txtHistoryDevice holds.
        SingleMeter1.GetChartHistory(sInstantHistory, sAverageHistory)

        Dim sbXML As String = ""
        ' Speed and direction also come from meter 1, which is why GRAPH1 describes that meter.
        Dim dSpeed As Double = Me.GetActiveWindSpeed(1)
        Dim dDir As Double = Me.GetActiveWindDir(1)

        sbXML = "  <GRAPH1>" & Environment.NewLine

        Dim sSuffix As String = CalcImageSuffix() 'If there is ever a suffix, then lets cycle it so we get a differnt name than the last time.
        ' With an output folder of c:\out and suffix A, this is c:\out\TestGraphicA.PNG.
        Dim sFile As String = System.IO.Path.GetDirectoryName(Me.txtXML.Text) & "\TestGraphic" & sSuffix & ".PNG"


        'Create the graphic
        BuildHistoryGraph(sFile, sInstantHistory, sAverageHistory, dSpeed)

        'Show the Graphic on the preview
        If _bDisplayPreviewGraphic Then
            Try
                ' The preview loads a copy, TestGraphicZ.PNG, rather than the rotating file. The
                ' old image is disposed only after the new one is assigned, so the PictureBox
                ' never holds a disposed image. Any failure is swallowed, and the previous preview
                ' stays.
                Dim sCopyFile As String = System.IO.Path.GetDirectoryName(Me.txtXML.Text) & "\TestGraphicZ.PNG"
                CopyFile(sFile, sCopyFile)
                Dim imgOld As Image = PictureBox1.Image
                PictureBox1.Image = LoadImageFromFileNoLocking(sCopyFile)
                If imgOld IsNot Nothing Then imgOld.Dispose()
            Catch ex As Exception

            End Try
        Else
            ' The graphic is still built and reported in the XML; only the on-screen preview is
            ' hidden.
            PictureBox1.Visible = False
        End If


        ' Speed and direction are rounded to whole numbers; the GRAPHIC element carries the
        ' rotating file path, not the preview copy.
        sbXML &= "    <SPEED>" & dSpeed.ToString("0") & "</SPEED>" & Environment.NewLine
        sbXML &= "    <DIRECTION>" & dDir.ToString("0") & "</DIRECTION>" & Environment.NewLine
        sbXML &= "    <GRAPHIC>" & sFile & "</GRAPHIC>" & Environment.NewLine
        sbXML &= "    <Min>" & _dGraphMin.ToString("0") & _sGraphSpeedSuffix & "</Min>" & Environment.NewLine
        sbXML &= "    <Max>" & _dGraphMax.ToString("0") & _sGraphSpeedSuffix & "</Max>" & Environment.NewLine

        sbXML &= "  </GRAPH1>" & Environment.NewLine

        Return sbXML

    End Function

    'Sent the wind updates to Clarity (Keep the code in a simple place)
    Private Sub SendUpdatesOut(iMeterNum As Integer, singleMeter As singleBoat)
        ' Each meter gets a block of ten slots: meter 3 writes speed to 30 and direction to 31.
        ' The readings are taken before the check for _frmClarity, so they are read even when
        ' nothing is sent.
        Dim dblSpeed As Double = singleMeter.getLatestSpeed
        Dim dblDir As Double = singleMeter.getLatestDir
        Dim iBase As Integer = iMeterNum * 10

        If _frmClarity Is Nothing Then Exit Sub
        If chkClarityEnabled.Checked Then
            _frmClarity.SetGlobalValue(iBase, dblSpeed.ToString("0"))
            _frmClarity.SetGlobalValue(iBase + 1, dblDir.ToString("0")) 'Add one to the Direction descriptor to get that variable.
        End If
    End Sub

    Private Sub SendHoleUpdatesOut(sHoleID As String, singleHoleObj As singleHole)

        Dim sHoleNum As String = "", sHoleSuffix As String = "", sWindSpeed As String = "", sActualYard As String = ""
        Dim sArrowCell As String = "", sLRDir As String = "", sLRDist As String = "", sOffset As String = ""
        Dim sNewYard As String = "", sWindSpeedLOWER As String = "", sWindBearingLOWER As String = "", sWindDir As String = ""

        ' getAllLatest fills all twelve strings at once, and they start out empty before the call.
        singleHoleObj.getAllLatest(sHoleNum, sHoleSuffix, sWindSpeed, sActualYard, sNewYard,
                                   sArrowCell, sLRDir, sLRDist, sOffset, sWindSpeedLOWER,
                                   sWindBearingLOWER, sWindDir)
        If _frmClarity Is Nothing Then Exit Sub
        If chkClarityEnabled.Checked Then
            ' Only non-empty fields are sent, so an empty field leaves that slot's previous value
            ' unchanged. The slots used are 1001 to 1003, 1007, and 1009 to 1016.
            If sHoleNum <> "" Then _frmClarity.SetGlobalValue(1001, sHoleNum)
            If sHoleSuffix <> "" Then _frmClarity.SetGlobalValue(1002, sHoleSuffix)
            If sWindSpeed <> "" Then _frmClarity.SetGlobalValue(1003, sWindSpeed)
            If sActualYard <> "" Then _frmClarity.SetGlobalValue(1007, sActualYard)

            If sNewYard <> "" Then _frmClarity.SetGlobalValue(1009, sNewYard)
            If sArrowCell <> "" Then _frmClarity.SetGlobalValue(1010, sArrowCell)
            If sLRDir <> "" Then _frmClarity.SetGlobalValue(1011, sLRDir)
            If sLRDist <> "" Then _frmClarity.SetGlobalValue(1012, sLRDist)
            If sOffset <> "" Then _frmClarity.SetGlobalValue(1013, sOffset)
            If sWindBearingLOWER <> "" Then _frmClarity.SetGlobalValue(1014, sWindBearingLOWER)
            If sWindSpeedLOWER <> "" Then _frmClarity.SetGlobalValue(1015, sWindSpeedLOWER)
            If sWindDir <> "" Then _frmClarity.SetGlobalValue(1016, sWindDir)
        End If

    End Sub

End Class
