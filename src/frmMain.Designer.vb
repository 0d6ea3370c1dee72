Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TimerXML = New System.Windows.Forms.Timer(Me.components)
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.chkGraph = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.panelSettings = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtReadFolder = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtWriteFolder = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtGraphUpper = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtGraphLower = New System.Windows.Forms.TextBox()
        Me.chkLeftPos = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtWCYfolderLR = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtWCYfolderFB = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtInstantHistory = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtTimeOutAlert = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSKYinterval = New System.Windows.Forms.TextBox()
        Me.lblSKYupdated = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMSTinterval = New System.Windows.Forms.TextBox()
        Me.lblMSTupdated = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSKY = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMST = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCSV = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtXML = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkCellImages = New System.Windows.Forms.CheckBox()
        Me.txtImages = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtInterval = New System.Windows.Forms.TextBox()
        Me.lblUpdated = New System.Windows.Forms.Label()
        Me.txtHistoryDate = New System.Windows.Forms.TextBox()
        Me.chkLog = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SingleMeter12 = New evneLix.singleBoat()
        Me.SingleMeter11 = New evneLix.singleBoat()
        Me.SingleMeter10 = New evneLix.singleBoat()
        Me.SingleMeter9 = New evneLix.singleBoat()
        Me.SingleMeter8 = New evneLix.singleBoat()
        Me.SingleMeter7 = New evneLix.singleBoat()
        Me.SingleMeter6 = New evneLix.singleBoat()
        Me.SingleMeter5 = New evneLix.singleBoat()
        Me.SingleMeter4 = New evneLix.singleBoat()
        Me.SingleMeter3 = New evneLix.singleBoat()
        Me.SingleMeter2 = New evneLix.singleBoat()
        Me.SingleMeter1 = New evneLix.singleBoat()
        Me.panelHoles = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnActiveHole6 = New System.Windows.Forms.Button()
        Me.btnActiveHole5 = New System.Windows.Forms.Button()
        Me.btnActiveHole4 = New System.Windows.Forms.Button()
        Me.btnActiveHole3 = New System.Windows.Forms.Button()
        Me.btnActiveHole2 = New System.Windows.Forms.Button()
        Me.btnActiveHole1 = New System.Windows.Forms.Button()
        Me.HoleF = New evneLix.singleHole()
        Me.HoleE = New evneLix.singleHole()
        Me.HoleD = New evneLix.singleHole()
        Me.HoleC = New evneLix.singleHole()
        Me.HoleB = New evneLix.singleHole()
        Me.HoleA = New evneLix.singleHole()
        Me.btnDirection18 = New System.Windows.Forms.Button()
        Me.btnDirection17 = New System.Windows.Forms.Button()
        Me.btnDirection16 = New System.Windows.Forms.Button()
        Me.btnDirection15 = New System.Windows.Forms.Button()
        Me.btnDirection14 = New System.Windows.Forms.Button()
        Me.btnDirection13 = New System.Windows.Forms.Button()
        Me.btnDirection12 = New System.Windows.Forms.Button()
        Me.btnDirection11 = New System.Windows.Forms.Button()
        Me.btnDirection10 = New System.Windows.Forms.Button()
        Me.btnDirection9 = New System.Windows.Forms.Button()
        Me.btnDirection8 = New System.Windows.Forms.Button()
        Me.btnDirection7 = New System.Windows.Forms.Button()
        Me.btnDirection6 = New System.Windows.Forms.Button()
        Me.btnDirection5 = New System.Windows.Forms.Button()
        Me.btnDirection4 = New System.Windows.Forms.Button()
        Me.btnDirection3 = New System.Windows.Forms.Button()
        Me.btnDirection2 = New System.Windows.Forms.Button()
        Me.btnDirection1 = New System.Windows.Forms.Button()
        Me.btnMax = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panelGen = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtHistoryDevice = New System.Windows.Forms.TextBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.panelHome = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelControl = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnMin = New System.Windows.Forms.Button()
        Me.btnNormal = New System.Windows.Forms.Button()
        Me.panelStop = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panelExport = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDevices = New System.Windows.Forms.ComboBox()
        Me.panelToggleSettings = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TimerHistory = New System.Windows.Forms.Timer(Me.components)
        Me.panelShowHoles = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboHoles = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.panelStatus = New System.Windows.Forms.Panel()
        Me.panelListen = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkClarityEnabled = New System.Windows.Forms.CheckBox()
        Me.panelMain.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSettings.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.panelHoles.SuspendLayout()
        Me.panelGen.SuspendLayout()
        Me.panelHome.SuspendLayout()
        Me.panelControl.SuspendLayout()
        Me.panelStop.SuspendLayout()
        Me.panelExport.SuspendLayout()
        Me.panelToggleSettings.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panelShowHoles.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panelListen.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerXML
        '
        Me.TimerXML.Interval = 500
        '
        'panelMain
        '
        Me.panelMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMain.BackColor = System.Drawing.Color.Gray
        Me.panelMain.Controls.Add(Me.chkGraph)
        Me.panelMain.Controls.Add(Me.PictureBox1)
        Me.panelMain.Controls.Add(Me.panelSettings)
        Me.panelMain.Controls.Add(Me.SingleMeter12)
        Me.panelMain.Controls.Add(Me.SingleMeter11)
        Me.panelMain.Controls.Add(Me.SingleMeter10)
        Me.panelMain.Controls.Add(Me.SingleMeter9)
        Me.panelMain.Controls.Add(Me.SingleMeter8)
        Me.panelMain.Controls.Add(Me.SingleMeter7)
        Me.panelMain.Controls.Add(Me.SingleMeter6)
        Me.panelMain.Controls.Add(Me.SingleMeter5)
        Me.panelMain.Controls.Add(Me.SingleMeter4)
        Me.panelMain.Controls.Add(Me.SingleMeter3)
        Me.panelMain.Controls.Add(Me.SingleMeter2)
        Me.panelMain.Controls.Add(Me.SingleMeter1)
        Me.panelMain.Controls.Add(Me.panelHoles)
        Me.panelMain.Controls.Add(Me.btnMax)
        Me.panelMain.Location = New System.Drawing.Point(-5, 54)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(1473, 797)
        Me.panelMain.TabIndex = 1
        '
        'chkGraph
        '
        Me.chkGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkGraph.AutoSize = True
        Me.chkGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGraph.ForeColor = System.Drawing.Color.White
        Me.chkGraph.Location = New System.Drawing.Point(14, 764)
        Me.chkGraph.Name = "chkGraph"
        Me.chkGraph.Size = New System.Drawing.Size(230, 29)
        Me.chkGraph.TabIndex = 79
        Me.chkGraph.Text = "Wind Graph Enabled"
        Me.chkGraph.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(14, 674)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(165, 88)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 54
        Me.PictureBox1.TabStop = False
        '
        'panelSettings
        '
        Me.panelSettings.Controls.Add(Me.Label34)
        Me.panelSettings.Controls.Add(Me.txtReadFolder)
        Me.panelSettings.Controls.Add(Me.Label33)
        Me.panelSettings.Controls.Add(Me.txtWriteFolder)
        Me.panelSettings.Controls.Add(Me.Label29)
        Me.panelSettings.Controls.Add(Me.Label30)
        Me.panelSettings.Controls.Add(Me.txtGraphUpper)
        Me.panelSettings.Controls.Add(Me.Label31)
        Me.panelSettings.Controls.Add(Me.Label32)
        Me.panelSettings.Controls.Add(Me.txtGraphLower)
        Me.panelSettings.Controls.Add(Me.chkLeftPos)
        Me.panelSettings.Controls.Add(Me.Label28)
        Me.panelSettings.Controls.Add(Me.txtWCYfolderLR)
        Me.panelSettings.Controls.Add(Me.Label25)
        Me.panelSettings.Controls.Add(Me.Label27)
        Me.panelSettings.Controls.Add(Me.txtWCYfolderFB)
        Me.panelSettings.Controls.Add(Me.Label20)
        Me.panelSettings.Controls.Add(Me.Label21)
        Me.panelSettings.Controls.Add(Me.txtInstantHistory)
        Me.panelSettings.Controls.Add(Me.Label19)
        Me.panelSettings.Controls.Add(Me.Label18)
        Me.panelSettings.Controls.Add(Me.TxtTimeOutAlert)
        Me.panelSettings.Controls.Add(Me.Label17)
        Me.panelSettings.Controls.Add(Me.txtSKYinterval)
        Me.panelSettings.Controls.Add(Me.lblSKYupdated)
        Me.panelSettings.Controls.Add(Me.Label15)
        Me.panelSettings.Controls.Add(Me.txtMSTinterval)
        Me.panelSettings.Controls.Add(Me.lblMSTupdated)
        Me.panelSettings.Controls.Add(Me.Label14)
        Me.panelSettings.Controls.Add(Me.txtSKY)
        Me.panelSettings.Controls.Add(Me.Label13)
        Me.panelSettings.Controls.Add(Me.txtMST)
        Me.panelSettings.Controls.Add(Me.Label12)
        Me.panelSettings.Controls.Add(Me.txtCSV)
        Me.panelSettings.Controls.Add(Me.lblTitle)
        Me.panelSettings.Controls.Add(Me.txtXML)
        Me.panelSettings.Controls.Add(Me.Label3)
        Me.panelSettings.Controls.Add(Me.Label5)
        Me.panelSettings.Controls.Add(Me.GroupBox1)
        Me.panelSettings.Controls.Add(Me.txtInterval)
        Me.panelSettings.Controls.Add(Me.lblUpdated)
        Me.panelSettings.Controls.Add(Me.txtHistoryDate)
        Me.panelSettings.Controls.Add(Me.chkLog)
        Me.panelSettings.Controls.Add(Me.Label7)
        Me.panelSettings.Location = New System.Drawing.Point(104, 104)
        Me.panelSettings.Name = "panelSettings"
        Me.panelSettings.Size = New System.Drawing.Size(1262, 586)
        Me.panelSettings.TabIndex = 40
        Me.panelSettings.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(11, 544)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(130, 25)
        Me.Label34.TabIndex = 81
        Me.Label34.Text = "Read Folder"
        '
        'txtReadFolder
        '
        Me.txtReadFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReadFolder.BackColor = System.Drawing.Color.DarkGray
        Me.txtReadFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReadFolder.ForeColor = System.Drawing.Color.White
        Me.txtReadFolder.Location = New System.Drawing.Point(168, 539)
        Me.txtReadFolder.Name = "txtReadFolder"
        Me.txtReadFolder.Size = New System.Drawing.Size(745, 31)
        Me.txtReadFolder.TabIndex = 82
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(11, 507)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(129, 25)
        Me.Label33.TabIndex = 79
        Me.Label33.Text = "Write Folder"
        '
        'txtWriteFolder
        '
        Me.txtWriteFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWriteFolder.BackColor = System.Drawing.Color.DarkGray
        Me.txtWriteFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWriteFolder.ForeColor = System.Drawing.Color.White
        Me.txtWriteFolder.Location = New System.Drawing.Point(168, 502)
        Me.txtWriteFolder.Name = "txtWriteFolder"
        Me.txtWriteFolder.Size = New System.Drawing.Size(745, 31)
        Me.txtWriteFolder.TabIndex = 80
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(812, 339)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 25)
        Me.Label29.TabIndex = 78
        Me.Label29.Text = "mph"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(479, 339)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(135, 25)
        Me.Label30.TabIndex = 76
        Me.Label30.Text = "Graph Upper"
        '
        'txtGraphUpper
        '
        Me.txtGraphUpper.BackColor = System.Drawing.Color.DarkGray
        Me.txtGraphUpper.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGraphUpper.ForeColor = System.Drawing.Color.White
        Me.txtGraphUpper.Location = New System.Drawing.Point(636, 335)
        Me.txtGraphUpper.Name = "txtGraphUpper"
        Me.txtGraphUpper.Size = New System.Drawing.Size(170, 31)
        Me.txtGraphUpper.TabIndex = 77
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(812, 302)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 25)
        Me.Label31.TabIndex = 75
        Me.Label31.Text = "mph"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(479, 302)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(135, 25)
        Me.Label32.TabIndex = 73
        Me.Label32.Text = "Graph Lower"
        '
        'txtGraphLower
        '
        Me.txtGraphLower.BackColor = System.Drawing.Color.DarkGray
        Me.txtGraphLower.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGraphLower.ForeColor = System.Drawing.Color.White
        Me.txtGraphLower.Location = New System.Drawing.Point(636, 298)
        Me.txtGraphLower.Name = "txtGraphLower"
        Me.txtGraphLower.Size = New System.Drawing.Size(170, 31)
        Me.txtGraphLower.TabIndex = 74
        '
        'chkLeftPos
        '
        Me.chkLeftPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLeftPos.AutoSize = True
        Me.chkLeftPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLeftPos.ForeColor = System.Drawing.Color.White
        Me.chkLeftPos.Location = New System.Drawing.Point(915, 459)
        Me.chkLeftPos.Name = "chkLeftPos"
        Me.chkLeftPos.Size = New System.Drawing.Size(159, 29)
        Me.chkLeftPos.TabIndex = 72
        Me.chkLeftPos.Text = "+ve as LEFT "
        Me.chkLeftPos.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(163, 460)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(116, 25)
        Me.Label28.TabIndex = 71
        Me.Label28.Text = "Left / Right"
        '
        'txtWCYfolderLR
        '
        Me.txtWCYfolderLR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWCYfolderLR.BackColor = System.Drawing.Color.DarkGray
        Me.txtWCYfolderLR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWCYfolderLR.ForeColor = System.Drawing.Color.White
        Me.txtWCYfolderLR.Location = New System.Drawing.Point(365, 457)
        Me.txtWCYfolderLR.Name = "txtWCYfolderLR"
        Me.txtWCYfolderLR.Size = New System.Drawing.Size(543, 31)
        Me.txtWCYfolderLR.TabIndex = 70
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(163, 423)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(196, 25)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "Forward/Backward "
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(9, 397)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(189, 25)
        Me.Label27.TabIndex = 68
        Me.Label27.Text = "Correction Folders"
        '
        'txtWCYfolderFB
        '
        Me.txtWCYfolderFB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWCYfolderFB.BackColor = System.Drawing.Color.DarkGray
        Me.txtWCYfolderFB.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWCYfolderFB.ForeColor = System.Drawing.Color.White
        Me.txtWCYfolderFB.Location = New System.Drawing.Point(365, 420)
        Me.txtWCYfolderFB.Name = "txtWCYfolderFB"
        Me.txtWCYfolderFB.Size = New System.Drawing.Size(543, 31)
        Me.txtWCYfolderFB.TabIndex = 67
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(344, 339)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 25)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "mins"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(11, 339)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(149, 25)
        Me.Label21.TabIndex = 50
        Me.Label21.Text = "Instant History"
        '
        'txtInstantHistory
        '
        Me.txtInstantHistory.BackColor = System.Drawing.Color.DarkGray
        Me.txtInstantHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstantHistory.ForeColor = System.Drawing.Color.White
        Me.txtInstantHistory.Location = New System.Drawing.Point(168, 335)
        Me.txtInstantHistory.Name = "txtInstantHistory"
        Me.txtInstantHistory.Size = New System.Drawing.Size(170, 31)
        Me.txtInstantHistory.TabIndex = 51
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(344, 302)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 25)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "secs"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(11, 302)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(143, 25)
        Me.Label18.TabIndex = 47
        Me.Label18.Text = "TimeOut Alert"
        '
        'TxtTimeOutAlert
        '
        Me.TxtTimeOutAlert.BackColor = System.Drawing.Color.DarkGray
        Me.TxtTimeOutAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTimeOutAlert.ForeColor = System.Drawing.Color.White
        Me.TxtTimeOutAlert.Location = New System.Drawing.Point(168, 298)
        Me.TxtTimeOutAlert.Name = "TxtTimeOutAlert"
        Me.TxtTimeOutAlert.Size = New System.Drawing.Size(170, 31)
        Me.TxtTimeOutAlert.TabIndex = 48
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(914, 228)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(147, 25)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "interval (secs)"
        Me.Label17.Visible = False
        '
        'txtSKYinterval
        '
        Me.txtSKYinterval.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtSKYinterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSKYinterval.BackColor = System.Drawing.Color.DarkGray
        Me.txtSKYinterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSKYinterval.ForeColor = System.Drawing.Color.White
        Me.txtSKYinterval.Location = New System.Drawing.Point(1067, 224)
        Me.txtSKYinterval.Name = "txtSKYinterval"
        Me.txtSKYinterval.Size = New System.Drawing.Size(62, 31)
        Me.txtSKYinterval.TabIndex = 44
        Me.txtSKYinterval.Visible = False
        '
        'lblSKYupdated
        '
        Me.lblSKYupdated.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblSKYupdated.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSKYupdated.AutoSize = True
        Me.lblSKYupdated.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSKYupdated.ForeColor = System.Drawing.Color.DarkGray
        Me.lblSKYupdated.Location = New System.Drawing.Point(1135, 228)
        Me.lblSKYupdated.Name = "lblSKYupdated"
        Me.lblSKYupdated.Size = New System.Drawing.Size(90, 25)
        Me.lblSKYupdated.TabIndex = 45
        Me.lblSKYupdated.Text = "updated"
        Me.lblSKYupdated.Visible = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(914, 191)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(147, 25)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "interval (secs)"
        Me.Label15.Visible = False
        '
        'txtMSTinterval
        '
        Me.txtMSTinterval.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtMSTinterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMSTinterval.BackColor = System.Drawing.Color.DarkGray
        Me.txtMSTinterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMSTinterval.ForeColor = System.Drawing.Color.White
        Me.txtMSTinterval.Location = New System.Drawing.Point(1067, 187)
        Me.txtMSTinterval.Name = "txtMSTinterval"
        Me.txtMSTinterval.Size = New System.Drawing.Size(62, 31)
        Me.txtMSTinterval.TabIndex = 41
        Me.txtMSTinterval.Visible = False
        '
        'lblMSTupdated
        '
        Me.lblMSTupdated.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblMSTupdated.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMSTupdated.AutoSize = True
        Me.lblMSTupdated.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSTupdated.ForeColor = System.Drawing.Color.DarkGray
        Me.lblMSTupdated.Location = New System.Drawing.Point(1135, 191)
        Me.lblMSTupdated.Name = "lblMSTupdated"
        Me.lblMSTupdated.Size = New System.Drawing.Size(90, 25)
        Me.lblMSTupdated.TabIndex = 42
        Me.lblMSTupdated.Text = "updated"
        Me.lblMSTupdated.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(6, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 25)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "SKY XML"
        '
        'txtSKY
        '
        Me.txtSKY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSKY.BackColor = System.Drawing.Color.DarkGray
        Me.txtSKY.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSKY.ForeColor = System.Drawing.Color.White
        Me.txtSKY.Location = New System.Drawing.Point(163, 224)
        Me.txtSKY.Name = "txtSKY"
        Me.txtSKY.Size = New System.Drawing.Size(745, 31)
        Me.txtSKY.TabIndex = 40
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(6, 192)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 25)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "MST XML"
        '
        'txtMST
        '
        Me.txtMST.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMST.BackColor = System.Drawing.Color.DarkGray
        Me.txtMST.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMST.ForeColor = System.Drawing.Color.White
        Me.txtMST.Location = New System.Drawing.Point(163, 187)
        Me.txtMST.Name = "txtMST"
        Me.txtMST.Size = New System.Drawing.Size(745, 31)
        Me.txtMST.TabIndex = 38
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(914, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 25)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "interval (secs)"
        '
        'txtCSV
        '
        Me.txtCSV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCSV.BackColor = System.Drawing.Color.DarkGray
        Me.txtCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSV.ForeColor = System.Drawing.Color.White
        Me.txtCSV.Location = New System.Drawing.Point(166, 13)
        Me.txtCSV.Name = "txtCSV"
        Me.txtCSV.Size = New System.Drawing.Size(1066, 31)
        Me.txtCSV.TabIndex = 18
        Me.txtCSV.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(9, 155)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(140, 25)
        Me.lblTitle.TabIndex = 15
        Me.lblTitle.Text = "Pinpoint XML"
        '
        'txtXML
        '
        Me.txtXML.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtXML.BackColor = System.Drawing.Color.DarkGray
        Me.txtXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXML.ForeColor = System.Drawing.Color.White
        Me.txtXML.Location = New System.Drawing.Point(162, 150)
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Size = New System.Drawing.Size(746, 31)
        Me.txtXML.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(13, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 25)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "CSV Folder"
        Me.Label3.Visible = False
        '
        'Label5
        '
        Me.Label5.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(-64, 600)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(147, 25)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Interval (secs)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkCellImages)
        Me.GroupBox1.Controls.Add(Me.txtImages)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1224, 60)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Animations"
        '
        'chkCellImages
        '
        Me.chkCellImages.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCellImages.AutoSize = True
        Me.chkCellImages.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCellImages.ForeColor = System.Drawing.Color.White
        Me.chkCellImages.Location = New System.Drawing.Point(738, 20)
        Me.chkCellImages.Name = "chkCellImages"
        Me.chkCellImages.Size = New System.Drawing.Size(214, 29)
        Me.chkCellImages.TabIndex = 37
        Me.chkCellImages.Text = "Use Animated Cell "
        Me.chkCellImages.UseVisualStyleBackColor = True
        Me.chkCellImages.Visible = False
        '
        'txtImages
        '
        Me.txtImages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImages.BackColor = System.Drawing.Color.DarkGray
        Me.txtImages.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImages.ForeColor = System.Drawing.Color.White
        Me.txtImages.Location = New System.Drawing.Point(159, 17)
        Me.txtImages.Name = "txtImages"
        Me.txtImages.Size = New System.Drawing.Size(561, 31)
        Me.txtImages.TabIndex = 36
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(5, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 25)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Image Folder"
        '
        'txtInterval
        '
        Me.txtInterval.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtInterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInterval.BackColor = System.Drawing.Color.DarkGray
        Me.txtInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterval.ForeColor = System.Drawing.Color.White
        Me.txtInterval.Location = New System.Drawing.Point(1067, 149)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(62, 31)
        Me.txtInterval.TabIndex = 23
        '
        'lblUpdated
        '
        Me.lblUpdated.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblUpdated.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUpdated.AutoSize = True
        Me.lblUpdated.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdated.ForeColor = System.Drawing.Color.DarkGray
        Me.lblUpdated.Location = New System.Drawing.Point(1135, 153)
        Me.lblUpdated.Name = "lblUpdated"
        Me.lblUpdated.Size = New System.Drawing.Size(90, 25)
        Me.lblUpdated.TabIndex = 24
        Me.lblUpdated.Text = "updated"
        Me.lblUpdated.Visible = False
        '
        'txtHistoryDate
        '
        Me.txtHistoryDate.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtHistoryDate.BackColor = System.Drawing.Color.DarkGray
        Me.txtHistoryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistoryDate.ForeColor = System.Drawing.Color.White
        Me.txtHistoryDate.Location = New System.Drawing.Point(226, 261)
        Me.txtHistoryDate.Name = "txtHistoryDate"
        Me.txtHistoryDate.Size = New System.Drawing.Size(112, 31)
        Me.txtHistoryDate.TabIndex = 29
        '
        'chkLog
        '
        Me.chkLog.AutoSize = True
        Me.chkLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLog.ForeColor = System.Drawing.Color.White
        Me.chkLog.Location = New System.Drawing.Point(163, 115)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.Size = New System.Drawing.Size(191, 29)
        Me.chkLog.TabIndex = 25
        Me.chkLog.Text = "Logging enabled"
        Me.chkLog.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(163, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 25)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Date"
        '
        'SingleMeter12
        '
        Me.SingleMeter12.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter12.Location = New System.Drawing.Point(896, 18)
        Me.SingleMeter12.Name = "SingleMeter12"
        Me.SingleMeter12.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter12.TabIndex = 53
        '
        'SingleMeter11
        '
        Me.SingleMeter11.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter11.Location = New System.Drawing.Point(815, 18)
        Me.SingleMeter11.Name = "SingleMeter11"
        Me.SingleMeter11.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter11.TabIndex = 52
        '
        'SingleMeter10
        '
        Me.SingleMeter10.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter10.Location = New System.Drawing.Point(734, 18)
        Me.SingleMeter10.Name = "SingleMeter10"
        Me.SingleMeter10.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter10.TabIndex = 51
        '
        'SingleMeter9
        '
        Me.SingleMeter9.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter9.Location = New System.Drawing.Point(666, 18)
        Me.SingleMeter9.Name = "SingleMeter9"
        Me.SingleMeter9.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter9.TabIndex = 50
        '
        'SingleMeter8
        '
        Me.SingleMeter8.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter8.Location = New System.Drawing.Point(585, 18)
        Me.SingleMeter8.Name = "SingleMeter8"
        Me.SingleMeter8.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter8.TabIndex = 49
        '
        'SingleMeter7
        '
        Me.SingleMeter7.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter7.Location = New System.Drawing.Point(504, 18)
        Me.SingleMeter7.Name = "SingleMeter7"
        Me.SingleMeter7.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter7.TabIndex = 48
        '
        'SingleMeter6
        '
        Me.SingleMeter6.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter6.Location = New System.Drawing.Point(416, 18)
        Me.SingleMeter6.Name = "SingleMeter6"
        Me.SingleMeter6.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter6.TabIndex = 47
        '
        'SingleMeter5
        '
        Me.SingleMeter5.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter5.Location = New System.Drawing.Point(335, 18)
        Me.SingleMeter5.Name = "SingleMeter5"
        Me.SingleMeter5.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter5.TabIndex = 46
        '
        'SingleMeter4
        '
        Me.SingleMeter4.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter4.Location = New System.Drawing.Point(254, 18)
        Me.SingleMeter4.Name = "SingleMeter4"
        Me.SingleMeter4.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter4.TabIndex = 45
        '
        'SingleMeter3
        '
        Me.SingleMeter3.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter3.Location = New System.Drawing.Point(176, 18)
        Me.SingleMeter3.Name = "SingleMeter3"
        Me.SingleMeter3.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter3.TabIndex = 44
        '
        'SingleMeter2
        '
        Me.SingleMeter2.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter2.Location = New System.Drawing.Point(95, 18)
        Me.SingleMeter2.Name = "SingleMeter2"
        Me.SingleMeter2.Size = New System.Drawing.Size(75, 37)
        Me.SingleMeter2.TabIndex = 43
        '
        'SingleMeter1
        '
        Me.SingleMeter1.BackColor = System.Drawing.Color.Gray
        Me.SingleMeter1.Location = New System.Drawing.Point(14, 18)
        Me.SingleMeter1.Name = "SingleMeter1"
        Me.SingleMeter1.Size = New System.Drawing.Size(333, 258)
        Me.SingleMeter1.TabIndex = 42
        '
        'panelHoles
        '
        Me.panelHoles.Controls.Add(Me.Label24)
        Me.panelHoles.Controls.Add(Me.btnActiveHole6)
        Me.panelHoles.Controls.Add(Me.btnActiveHole5)
        Me.panelHoles.Controls.Add(Me.btnActiveHole4)
        Me.panelHoles.Controls.Add(Me.btnActiveHole3)
        Me.panelHoles.Controls.Add(Me.btnActiveHole2)
        Me.panelHoles.Controls.Add(Me.btnActiveHole1)
        Me.panelHoles.Controls.Add(Me.HoleF)
        Me.panelHoles.Controls.Add(Me.HoleE)
        Me.panelHoles.Controls.Add(Me.HoleD)
        Me.panelHoles.Controls.Add(Me.HoleC)
        Me.panelHoles.Controls.Add(Me.HoleB)
        Me.panelHoles.Controls.Add(Me.HoleA)
        Me.panelHoles.Controls.Add(Me.btnDirection18)
        Me.panelHoles.Controls.Add(Me.btnDirection17)
        Me.panelHoles.Controls.Add(Me.btnDirection16)
        Me.panelHoles.Controls.Add(Me.btnDirection15)
        Me.panelHoles.Controls.Add(Me.btnDirection14)
        Me.panelHoles.Controls.Add(Me.btnDirection13)
        Me.panelHoles.Controls.Add(Me.btnDirection12)
        Me.panelHoles.Controls.Add(Me.btnDirection11)
        Me.panelHoles.Controls.Add(Me.btnDirection10)
        Me.panelHoles.Controls.Add(Me.btnDirection9)
        Me.panelHoles.Controls.Add(Me.btnDirection8)
        Me.panelHoles.Controls.Add(Me.btnDirection7)
        Me.panelHoles.Controls.Add(Me.btnDirection6)
        Me.panelHoles.Controls.Add(Me.btnDirection5)
        Me.panelHoles.Controls.Add(Me.btnDirection4)
        Me.panelHoles.Controls.Add(Me.btnDirection3)
        Me.panelHoles.Controls.Add(Me.btnDirection2)
        Me.panelHoles.Controls.Add(Me.btnDirection1)
        Me.panelHoles.Location = New System.Drawing.Point(383, 74)
        Me.panelHoles.Name = "panelHoles"
        Me.panelHoles.Size = New System.Drawing.Size(579, 546)
        Me.panelHoles.TabIndex = 41
        Me.panelHoles.Visible = False
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(111, 516)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(134, 13)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Active Hole for XML export"
        '
        'btnActiveHole6
        '
        Me.btnActiveHole6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnActiveHole6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActiveHole6.ForeColor = System.Drawing.Color.White
        Me.btnActiveHole6.Location = New System.Drawing.Point(488, 506)
        Me.btnActiveHole6.Name = "btnActiveHole6"
        Me.btnActiveHole6.Size = New System.Drawing.Size(39, 33)
        Me.btnActiveHole6.TabIndex = 30
        Me.btnActiveHole6.Text = "6"
        Me.btnActiveHole6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActiveHole6.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnActiveHole6.UseVisualStyleBackColor = True
        '
        'btnActiveHole5
        '
        Me.btnActiveHole5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnActiveHole5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActiveHole5.ForeColor = System.Drawing.Color.White
        Me.btnActiveHole5.Location = New System.Drawing.Point(443, 506)
        Me.btnActiveHole5.Name = "btnActiveHole5"
        Me.btnActiveHole5.Size = New System.Drawing.Size(39, 33)
        Me.btnActiveHole5.TabIndex = 29
        Me.btnActiveHole5.Text = "5"
        Me.btnActiveHole5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActiveHole5.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnActiveHole5.UseVisualStyleBackColor = True
        '
        'btnActiveHole4
        '
        Me.btnActiveHole4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnActiveHole4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActiveHole4.ForeColor = System.Drawing.Color.White
        Me.btnActiveHole4.Location = New System.Drawing.Point(398, 506)
        Me.btnActiveHole4.Name = "btnActiveHole4"
        Me.btnActiveHole4.Size = New System.Drawing.Size(39, 33)
        Me.btnActiveHole4.TabIndex = 28
        Me.btnActiveHole4.Text = "4"
        Me.btnActiveHole4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActiveHole4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnActiveHole4.UseVisualStyleBackColor = True
        '
        'btnActiveHole3
        '
        Me.btnActiveHole3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnActiveHole3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActiveHole3.ForeColor = System.Drawing.Color.White
        Me.btnActiveHole3.Location = New System.Drawing.Point(353, 506)
        Me.btnActiveHole3.Name = "btnActiveHole3"
        Me.btnActiveHole3.Size = New System.Drawing.Size(39, 33)
        Me.btnActiveHole3.TabIndex = 27
        Me.btnActiveHole3.Text = "3"
        Me.btnActiveHole3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActiveHole3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnActiveHole3.UseVisualStyleBackColor = True
        '
        'btnActiveHole2
        '
        Me.btnActiveHole2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnActiveHole2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActiveHole2.ForeColor = System.Drawing.Color.White
        Me.btnActiveHole2.Location = New System.Drawing.Point(308, 506)
        Me.btnActiveHole2.Name = "btnActiveHole2"
        Me.btnActiveHole2.Size = New System.Drawing.Size(39, 33)
        Me.btnActiveHole2.TabIndex = 26
        Me.btnActiveHole2.Text = "2"
        Me.btnActiveHole2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActiveHole2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnActiveHole2.UseVisualStyleBackColor = True
        '
        'btnActiveHole1
        '
        Me.btnActiveHole1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnActiveHole1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActiveHole1.ForeColor = System.Drawing.Color.White
        Me.btnActiveHole1.Location = New System.Drawing.Point(263, 506)
        Me.btnActiveHole1.Name = "btnActiveHole1"
        Me.btnActiveHole1.Size = New System.Drawing.Size(39, 33)
        Me.btnActiveHole1.TabIndex = 25
        Me.btnActiveHole1.Text = "1"
        Me.btnActiveHole1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActiveHole1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnActiveHole1.UseVisualStyleBackColor = True
        '
        'HoleF
        '
        Me.HoleF.BackColor = System.Drawing.Color.Gray
        Me.HoleF.Location = New System.Drawing.Point(385, 211)
        Me.HoleF.Name = "HoleF"
        Me.HoleF.Size = New System.Drawing.Size(328, 301)
        Me.HoleF.TabIndex = 24
        '
        'HoleE
        '
        Me.HoleE.BackColor = System.Drawing.Color.Gray
        Me.HoleE.Location = New System.Drawing.Point(353, 177)
        Me.HoleE.Name = "HoleE"
        Me.HoleE.Size = New System.Drawing.Size(328, 301)
        Me.HoleE.TabIndex = 23
        '
        'HoleD
        '
        Me.HoleD.BackColor = System.Drawing.Color.Gray
        Me.HoleD.Location = New System.Drawing.Point(317, 138)
        Me.HoleD.Name = "HoleD"
        Me.HoleD.Size = New System.Drawing.Size(328, 301)
        Me.HoleD.TabIndex = 21
        '
        'HoleC
        '
        Me.HoleC.BackColor = System.Drawing.Color.Gray
        Me.HoleC.Location = New System.Drawing.Point(266, 80)
        Me.HoleC.Name = "HoleC"
        Me.HoleC.Size = New System.Drawing.Size(328, 301)
        Me.HoleC.TabIndex = 20
        '
        'HoleB
        '
        Me.HoleB.BackColor = System.Drawing.Color.Gray
        Me.HoleB.Location = New System.Drawing.Point(223, 52)
        Me.HoleB.Name = "HoleB"
        Me.HoleB.Size = New System.Drawing.Size(328, 299)
        Me.HoleB.TabIndex = 19
        '
        'HoleA
        '
        Me.HoleA.BackColor = System.Drawing.Color.Gray
        Me.HoleA.Location = New System.Drawing.Point(182, 11)
        Me.HoleA.Name = "HoleA"
        Me.HoleA.Size = New System.Drawing.Size(400, 344)
        Me.HoleA.TabIndex = 18
        '
        'btnDirection18
        '
        Me.btnDirection18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection18.ForeColor = System.Drawing.Color.White
        Me.btnDirection18.Location = New System.Drawing.Point(97, 218)
        Me.btnDirection18.Name = "btnDirection18"
        Me.btnDirection18.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection18.TabIndex = 17
        Me.btnDirection18.Text = "0"
        Me.btnDirection18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection18.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection18.UseVisualStyleBackColor = True
        '
        'btnDirection17
        '
        Me.btnDirection17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection17.ForeColor = System.Drawing.Color.White
        Me.btnDirection17.Location = New System.Drawing.Point(97, 177)
        Me.btnDirection17.Name = "btnDirection17"
        Me.btnDirection17.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection17.TabIndex = 16
        Me.btnDirection17.Text = "0"
        Me.btnDirection17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection17.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection17.UseVisualStyleBackColor = True
        '
        'btnDirection16
        '
        Me.btnDirection16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection16.ForeColor = System.Drawing.Color.White
        Me.btnDirection16.Location = New System.Drawing.Point(97, 135)
        Me.btnDirection16.Name = "btnDirection16"
        Me.btnDirection16.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection16.TabIndex = 15
        Me.btnDirection16.Text = "0"
        Me.btnDirection16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection16.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection16.UseVisualStyleBackColor = True
        '
        'btnDirection15
        '
        Me.btnDirection15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection15.ForeColor = System.Drawing.Color.White
        Me.btnDirection15.Location = New System.Drawing.Point(97, 94)
        Me.btnDirection15.Name = "btnDirection15"
        Me.btnDirection15.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection15.TabIndex = 14
        Me.btnDirection15.Text = "0"
        Me.btnDirection15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection15.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection15.UseVisualStyleBackColor = True
        '
        'btnDirection14
        '
        Me.btnDirection14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection14.ForeColor = System.Drawing.Color.White
        Me.btnDirection14.Location = New System.Drawing.Point(97, 52)
        Me.btnDirection14.Name = "btnDirection14"
        Me.btnDirection14.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection14.TabIndex = 13
        Me.btnDirection14.Text = "0"
        Me.btnDirection14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection14.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection14.UseVisualStyleBackColor = True
        '
        'btnDirection13
        '
        Me.btnDirection13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection13.ForeColor = System.Drawing.Color.White
        Me.btnDirection13.Location = New System.Drawing.Point(97, 11)
        Me.btnDirection13.Name = "btnDirection13"
        Me.btnDirection13.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection13.TabIndex = 12
        Me.btnDirection13.Text = "0"
        Me.btnDirection13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection13.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection13.UseVisualStyleBackColor = True
        '
        'btnDirection12
        '
        Me.btnDirection12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection12.ForeColor = System.Drawing.Color.White
        Me.btnDirection12.Location = New System.Drawing.Point(12, 467)
        Me.btnDirection12.Name = "btnDirection12"
        Me.btnDirection12.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection12.TabIndex = 11
        Me.btnDirection12.Text = "0"
        Me.btnDirection12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection12.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection12.UseVisualStyleBackColor = True
        '
        'btnDirection11
        '
        Me.btnDirection11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection11.ForeColor = System.Drawing.Color.White
        Me.btnDirection11.Location = New System.Drawing.Point(12, 426)
        Me.btnDirection11.Name = "btnDirection11"
        Me.btnDirection11.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection11.TabIndex = 10
        Me.btnDirection11.Text = "0"
        Me.btnDirection11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection11.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection11.UseVisualStyleBackColor = True
        '
        'btnDirection10
        '
        Me.btnDirection10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection10.ForeColor = System.Drawing.Color.White
        Me.btnDirection10.Location = New System.Drawing.Point(12, 384)
        Me.btnDirection10.Name = "btnDirection10"
        Me.btnDirection10.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection10.TabIndex = 9
        Me.btnDirection10.Text = "0"
        Me.btnDirection10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection10.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection10.UseVisualStyleBackColor = True
        '
        'btnDirection9
        '
        Me.btnDirection9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection9.ForeColor = System.Drawing.Color.White
        Me.btnDirection9.Location = New System.Drawing.Point(12, 343)
        Me.btnDirection9.Name = "btnDirection9"
        Me.btnDirection9.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection9.TabIndex = 8
        Me.btnDirection9.Text = "0"
        Me.btnDirection9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection9.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection9.UseVisualStyleBackColor = True
        '
        'btnDirection8
        '
        Me.btnDirection8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection8.ForeColor = System.Drawing.Color.White
        Me.btnDirection8.Location = New System.Drawing.Point(12, 301)
        Me.btnDirection8.Name = "btnDirection8"
        Me.btnDirection8.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection8.TabIndex = 7
        Me.btnDirection8.Text = "0"
        Me.btnDirection8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection8.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection8.UseVisualStyleBackColor = True
        '
        'btnDirection7
        '
        Me.btnDirection7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection7.ForeColor = System.Drawing.Color.White
        Me.btnDirection7.Location = New System.Drawing.Point(12, 260)
        Me.btnDirection7.Name = "btnDirection7"
        Me.btnDirection7.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection7.TabIndex = 6
        Me.btnDirection7.Text = "0"
        Me.btnDirection7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection7.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection7.UseVisualStyleBackColor = True
        '
        'btnDirection6
        '
        Me.btnDirection6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection6.ForeColor = System.Drawing.Color.White
        Me.btnDirection6.Location = New System.Drawing.Point(12, 218)
        Me.btnDirection6.Name = "btnDirection6"
        Me.btnDirection6.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection6.TabIndex = 5
        Me.btnDirection6.Text = "0"
        Me.btnDirection6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection6.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection6.UseVisualStyleBackColor = True
        '
        'btnDirection5
        '
        Me.btnDirection5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection5.ForeColor = System.Drawing.Color.White
        Me.btnDirection5.Location = New System.Drawing.Point(12, 177)
        Me.btnDirection5.Name = "btnDirection5"
        Me.btnDirection5.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection5.TabIndex = 4
        Me.btnDirection5.Text = "0"
        Me.btnDirection5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection5.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection5.UseVisualStyleBackColor = True
        '
        'btnDirection4
        '
        Me.btnDirection4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection4.ForeColor = System.Drawing.Color.White
        Me.btnDirection4.Location = New System.Drawing.Point(12, 138)
        Me.btnDirection4.Name = "btnDirection4"
        Me.btnDirection4.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection4.TabIndex = 3
        Me.btnDirection4.Text = "0"
        Me.btnDirection4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection4.UseVisualStyleBackColor = True
        '
        'btnDirection3
        '
        Me.btnDirection3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection3.ForeColor = System.Drawing.Color.White
        Me.btnDirection3.Location = New System.Drawing.Point(12, 94)
        Me.btnDirection3.Name = "btnDirection3"
        Me.btnDirection3.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection3.TabIndex = 2
        Me.btnDirection3.Text = "0"
        Me.btnDirection3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection3.UseVisualStyleBackColor = True
        '
        'btnDirection2
        '
        Me.btnDirection2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection2.ForeColor = System.Drawing.Color.White
        Me.btnDirection2.Location = New System.Drawing.Point(12, 50)
        Me.btnDirection2.Name = "btnDirection2"
        Me.btnDirection2.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection2.TabIndex = 1
        Me.btnDirection2.Text = "0"
        Me.btnDirection2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection2.UseVisualStyleBackColor = True
        '
        'btnDirection1
        '
        Me.btnDirection1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDirection1.ForeColor = System.Drawing.Color.White
        Me.btnDirection1.Location = New System.Drawing.Point(12, 11)
        Me.btnDirection1.Name = "btnDirection1"
        Me.btnDirection1.Size = New System.Drawing.Size(86, 33)
        Me.btnDirection1.TabIndex = 0
        Me.btnDirection1.Text = "0"
        Me.btnDirection1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDirection1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDirection1.UseVisualStyleBackColor = True
        '
        'btnMax
        '
        Me.btnMax.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMax.BackColor = System.Drawing.Color.DarkOrange
        Me.btnMax.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMax.ForeColor = System.Drawing.Color.White
        Me.btnMax.Location = New System.Drawing.Point(657, -1)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.Size = New System.Drawing.Size(103, 13)
        Me.btnMax.TabIndex = 13
        Me.btnMax.Text = "^"
        Me.btnMax.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(1065, 822)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 25)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "History Device"
        Me.Label6.UseWaitCursor = True
        Me.Label6.Visible = False
        '
        'panelGen
        '
        Me.panelGen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelGen.BackColor = System.Drawing.Color.DarkOrange
        Me.panelGen.Controls.Add(Me.Label8)
        Me.panelGen.Location = New System.Drawing.Point(1219, 858)
        Me.panelGen.Name = "panelGen"
        Me.panelGen.Size = New System.Drawing.Size(105, 72)
        Me.panelGen.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(3, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Gen 1hr History"
        '
        'txtHistoryDevice
        '
        Me.txtHistoryDevice.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtHistoryDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHistoryDevice.BackColor = System.Drawing.Color.DarkGray
        Me.txtHistoryDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistoryDevice.ForeColor = System.Drawing.Color.White
        Me.txtHistoryDevice.Location = New System.Drawing.Point(1122, 850)
        Me.txtHistoryDevice.Name = "txtHistoryDevice"
        Me.txtHistoryDevice.Size = New System.Drawing.Size(94, 31)
        Me.txtHistoryDevice.TabIndex = 27
        Me.txtHistoryDevice.UseWaitCursor = True
        Me.txtHistoryDevice.Visible = False
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(2, 9)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(223, 37)
        Me.lblCompany.TabIndex = 2
        Me.lblCompany.Text = "Wind Monitors"
        '
        'panelHome
        '
        Me.panelHome.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelHome.BackColor = System.Drawing.Color.DarkOrange
        Me.panelHome.Controls.Add(Me.Label1)
        Me.panelHome.Location = New System.Drawing.Point(3, 858)
        Me.panelHome.Name = "panelHome"
        Me.panelHome.Size = New System.Drawing.Size(105, 72)
        Me.panelHome.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(7, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "start"
        '
        'panelControl
        '
        Me.panelControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelControl.BackColor = System.Drawing.Color.White
        Me.panelControl.Controls.Add(Me.btnClose)
        Me.panelControl.Controls.Add(Me.btnMin)
        Me.panelControl.Controls.Add(Me.btnNormal)
        Me.panelControl.Location = New System.Drawing.Point(1300, 1)
        Me.panelControl.Name = "panelControl"
        Me.panelControl.Size = New System.Drawing.Size(152, 52)
        Me.panelControl.TabIndex = 10
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(100, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(47, 47)
        Me.btnClose.TabIndex = 12
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnMin
        '
        Me.btnMin.BackColor = System.Drawing.Color.White
        Me.btnMin.FlatAppearance.BorderSize = 0
        Me.btnMin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMin.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnMin.Image = CType(resources.GetObject("btnMin.Image"), System.Drawing.Image)
        Me.btnMin.Location = New System.Drawing.Point(1, 0)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.Size = New System.Drawing.Size(47, 47)
        Me.btnMin.TabIndex = 11
        Me.btnMin.UseVisualStyleBackColor = False
        '
        'btnNormal
        '
        Me.btnNormal.BackColor = System.Drawing.Color.White
        Me.btnNormal.FlatAppearance.BorderSize = 0
        Me.btnNormal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNormal.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnNormal.Image = CType(resources.GetObject("btnNormal.Image"), System.Drawing.Image)
        Me.btnNormal.Location = New System.Drawing.Point(50, 0)
        Me.btnNormal.Name = "btnNormal"
        Me.btnNormal.Size = New System.Drawing.Size(47, 47)
        Me.btnNormal.TabIndex = 10
        Me.btnNormal.UseVisualStyleBackColor = False
        '
        'panelStop
        '
        Me.panelStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelStop.BackColor = System.Drawing.Color.DarkOrange
        Me.panelStop.Controls.Add(Me.Label2)
        Me.panelStop.Location = New System.Drawing.Point(124, 858)
        Me.panelStop.Name = "panelStop"
        Me.panelStop.Size = New System.Drawing.Size(105, 72)
        Me.panelStop.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(2, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "stop"
        '
        'panelExport
        '
        Me.panelExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelExport.BackColor = System.Drawing.Color.DarkOrange
        Me.panelExport.Controls.Add(Me.Label4)
        Me.panelExport.Location = New System.Drawing.Point(729, 858)
        Me.panelExport.Name = "panelExport"
        Me.panelExport.Size = New System.Drawing.Size(105, 72)
        Me.panelExport.TabIndex = 12
        Me.panelExport.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(2, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "export"
        '
        'cboDevices
        '
        Me.cboDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevices.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboDevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDevices.FormattingEnabled = True
        Me.cboDevices.Items.AddRange(New Object() {"(1 Device)", "(2 Devices)", "(3 Devices)", "(4 Devices)", "(5 Devices)", "(6 Devices)", "(7 Devices)", "(8 Devices)", "(9 Devices)", "(10 Devices)", "(11 Devices)", "(12 Devices)"})
        Me.cboDevices.Location = New System.Drawing.Point(254, 5)
        Me.cboDevices.Name = "cboDevices"
        Me.cboDevices.Size = New System.Drawing.Size(197, 45)
        Me.cboDevices.TabIndex = 13
        '
        'panelToggleSettings
        '
        Me.panelToggleSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelToggleSettings.BackColor = System.Drawing.Color.DarkOrange
        Me.panelToggleSettings.Controls.Add(Me.Label11)
        Me.panelToggleSettings.Location = New System.Drawing.Point(608, 858)
        Me.panelToggleSettings.Name = "panelToggleSettings"
        Me.panelToggleSettings.Size = New System.Drawing.Size(105, 72)
        Me.panelToggleSettings.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(3, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "settings"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.DarkOrange
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Location = New System.Drawing.Point(1343, 858)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(105, 72)
        Me.Panel1.TabIndex = 31
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(0, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Gen 5min History"
        '
        'TimerHistory
        '
        Me.TimerHistory.Enabled = True
        Me.TimerHistory.Interval = 60000
        '
        'panelShowHoles
        '
        Me.panelShowHoles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelShowHoles.BackColor = System.Drawing.Color.DarkOrange
        Me.panelShowHoles.Controls.Add(Me.Label26)
        Me.panelShowHoles.Location = New System.Drawing.Point(487, 858)
        Me.panelShowHoles.Name = "panelShowHoles"
        Me.panelShowHoles.Size = New System.Drawing.Size(105, 72)
        Me.panelShowHoles.TabIndex = 12
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(2, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(32, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "holes"
        '
        'cboHoles
        '
        Me.cboHoles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHoles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboHoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHoles.FormattingEnabled = True
        Me.cboHoles.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cboHoles.Location = New System.Drawing.Point(644, 5)
        Me.cboHoles.Name = "cboHoles"
        Me.cboHoles.Size = New System.Drawing.Size(59, 45)
        Me.cboHoles.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(523, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 37)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Holes"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.DarkOrange
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Location = New System.Drawing.Point(366, 858)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(105, 72)
        Me.Panel2.TabIndex = 34
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(2, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "devices"
        '
        'panelStatus
        '
        Me.panelStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelStatus.Location = New System.Drawing.Point(734, 9)
        Me.panelStatus.Name = "panelStatus"
        Me.panelStatus.Size = New System.Drawing.Size(560, 33)
        Me.panelStatus.TabIndex = 35
        '
        'panelListen
        '
        Me.panelListen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelListen.BackColor = System.Drawing.Color.DarkOrange
        Me.panelListen.Controls.Add(Me.Label23)
        Me.panelListen.Location = New System.Drawing.Point(245, 858)
        Me.panelListen.Name = "panelListen"
        Me.panelListen.Size = New System.Drawing.Size(105, 72)
        Me.panelListen.TabIndex = 12
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(2, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "TCP listen"
        '
        'chkClarityEnabled
        '
        Me.chkClarityEnabled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkClarityEnabled.AutoSize = True
        Me.chkClarityEnabled.Checked = True
        Me.chkClarityEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClarityEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClarityEnabled.ForeColor = System.Drawing.Color.Gray
        Me.chkClarityEnabled.Location = New System.Drawing.Point(840, 898)
        Me.chkClarityEnabled.Name = "chkClarityEnabled"
        Me.chkClarityEnabled.Size = New System.Drawing.Size(177, 29)
        Me.chkClarityEnabled.TabIndex = 80
        Me.chkClarityEnabled.Text = "Clarity Enabled"
        Me.chkClarityEnabled.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1456, 937)
        Me.Controls.Add(Me.chkClarityEnabled)
        Me.Controls.Add(Me.panelListen)
        Me.Controls.Add(Me.panelStatus)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.panelShowHoles)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboHoles)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtHistoryDevice)
        Me.Controls.Add(Me.panelToggleSettings)
        Me.Controls.Add(Me.cboDevices)
        Me.Controls.Add(Me.panelExport)
        Me.Controls.Add(Me.panelStop)
        Me.Controls.Add(Me.panelControl)
        Me.Controls.Add(Me.panelHome)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.panelMain)
        Me.Controls.Add(Me.panelGen)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "K-Console"
        Me.panelMain.ResumeLayout(False)
        Me.panelMain.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSettings.ResumeLayout(False)
        Me.panelSettings.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panelHoles.ResumeLayout(False)
        Me.panelHoles.PerformLayout()
        Me.panelGen.ResumeLayout(False)
        Me.panelGen.PerformLayout()
        Me.panelHome.ResumeLayout(False)
        Me.panelHome.PerformLayout()
        Me.panelControl.ResumeLayout(False)
        Me.panelStop.ResumeLayout(False)
        Me.panelStop.PerformLayout()
        Me.panelExport.ResumeLayout(False)
        Me.panelExport.PerformLayout()
        Me.panelToggleSettings.ResumeLayout(False)
        Me.panelToggleSettings.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panelShowHoles.ResumeLayout(False)
        Me.panelShowHoles.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panelListen.ResumeLayout(False)
        Me.panelListen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
