<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class singleHole
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblLocation = New System.Windows.Forms.Label
        Me.txtHoleName = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cboWCYMeter = New System.Windows.Forms.ComboBox
        Me.txtHoleOffset = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboAnimationType = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHoleSuffix = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtWCY = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblRelWind = New System.Windows.Forms.Label
        Me.lblRelYards = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblRelYardsLR = New System.Windows.Forms.Label
        Me.cboWCYMeter2 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.ForeColor = System.Drawing.Color.White
        Me.lblLocation.Location = New System.Drawing.Point(7, 54)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(90, 20)
        Me.lblLocation.TabIndex = 33
        Me.lblLocation.Text = "Wind Meter"
        '
        'txtHoleName
        '
        Me.txtHoleName.BackColor = System.Drawing.Color.DarkGray
        Me.txtHoleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHoleName.ForeColor = System.Drawing.Color.White
        Me.txtHoleName.Location = New System.Drawing.Point(171, 7)
        Me.txtHoleName.Name = "txtHoleName"
        Me.txtHoleName.Size = New System.Drawing.Size(145, 31)
        Me.txtHoleName.TabIndex = 32
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(6, 15)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(102, 20)
        Me.lblTitle.TabIndex = 31
        Me.lblTitle.Text = "Hole Number"
        '
        'cboWCYMeter
        '
        Me.cboWCYMeter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboWCYMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.cboWCYMeter.FormattingEnabled = True
        Me.cboWCYMeter.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cboWCYMeter.Location = New System.Drawing.Point(171, 47)
        Me.cboWCYMeter.Name = "cboWCYMeter"
        Me.cboWCYMeter.Size = New System.Drawing.Size(100, 33)
        Me.cboWCYMeter.TabIndex = 35
        '
        'txtHoleOffset
        '
        Me.txtHoleOffset.BackColor = System.Drawing.Color.DarkGray
        Me.txtHoleOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHoleOffset.ForeColor = System.Drawing.Color.White
        Me.txtHoleOffset.Location = New System.Drawing.Point(171, 125)
        Me.txtHoleOffset.Name = "txtHoleOffset"
        Me.txtHoleOffset.Size = New System.Drawing.Size(100, 31)
        Me.txtHoleOffset.TabIndex = 41
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(6, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 20)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Offset (Degs)"
        '
        'cboAnimationType
        '
        Me.cboAnimationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnimationType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboAnimationType.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAnimationType.FormattingEnabled = True
        Me.cboAnimationType.Items.AddRange(New Object() {"Small", "Medium", "Large"})
        Me.cboAnimationType.Location = New System.Drawing.Point(171, 162)
        Me.cboAnimationType.Name = "cboAnimationType"
        Me.cboAnimationType.Size = New System.Drawing.Size(152, 33)
        Me.cboAnimationType.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(4, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 20)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Animation Type"
        '
        'txtHoleSuffix
        '
        Me.txtHoleSuffix.BackColor = System.Drawing.Color.DarkGray
        Me.txtHoleSuffix.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHoleSuffix.ForeColor = System.Drawing.Color.White
        Me.txtHoleSuffix.Location = New System.Drawing.Point(171, 201)
        Me.txtHoleSuffix.Name = "txtHoleSuffix"
        Me.txtHoleSuffix.Size = New System.Drawing.Size(100, 31)
        Me.txtHoleSuffix.TabIndex = 45
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 20)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Hole Suffix"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(5, 245)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(149, 20)
        Me.Label23.TabIndex = 61
        Me.Label23.Text = "Actual hole yardage"
        '
        'txtWCY
        '
        Me.txtWCY.BackColor = System.Drawing.Color.DarkGray
        Me.txtWCY.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWCY.ForeColor = System.Drawing.Color.White
        Me.txtWCY.Location = New System.Drawing.Point(171, 238)
        Me.txtWCY.Name = "txtWCY"
        Me.txtWCY.Size = New System.Drawing.Size(75, 31)
        Me.txtWCY.TabIndex = 62
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(4, 274)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 20)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Angle of Wind"
        '
        'lblRelWind
        '
        Me.lblRelWind.AutoSize = True
        Me.lblRelWind.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblRelWind.ForeColor = System.Drawing.Color.White
        Me.lblRelWind.Location = New System.Drawing.Point(167, 274)
        Me.lblRelWind.Name = "lblRelWind"
        Me.lblRelWind.Size = New System.Drawing.Size(87, 20)
        Me.lblRelWind.TabIndex = 67
        Me.lblRelWind.Text = "<RelWind>"
        '
        'lblRelYards
        '
        Me.lblRelYards.AutoSize = True
        Me.lblRelYards.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblRelYards.ForeColor = System.Drawing.Color.White
        Me.lblRelYards.Location = New System.Drawing.Point(167, 302)
        Me.lblRelYards.Name = "lblRelYards"
        Me.lblRelYards.Size = New System.Drawing.Size(93, 20)
        Me.lblRelYards.TabIndex = 69
        Me.lblRelYards.Text = "<RelYards>"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(4, 302)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 20)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "Adjusted Yardage"
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblSpeed.ForeColor = System.Drawing.Color.White
        Me.lblSpeed.Location = New System.Drawing.Point(311, 274)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(87, 20)
        Me.lblSpeed.TabIndex = 71
        Me.lblSpeed.Text = "<RelWind>"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(260, 274)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 20)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Speed"
        '
        'lblRelYardsLR
        '
        Me.lblRelYardsLR.AutoSize = True
        Me.lblRelYardsLR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblRelYardsLR.ForeColor = System.Drawing.Color.White
        Me.lblRelYardsLR.Location = New System.Drawing.Point(260, 302)
        Me.lblRelYardsLR.Name = "lblRelYardsLR"
        Me.lblRelYardsLR.Size = New System.Drawing.Size(114, 20)
        Me.lblRelYardsLR.TabIndex = 72
        Me.lblRelYardsLR.Text = "<RelYardsLR>"
        '
        'cboWCYMeter2
        '
        Me.cboWCYMeter2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboWCYMeter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.cboWCYMeter2.FormattingEnabled = True
        Me.cboWCYMeter2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cboWCYMeter2.Location = New System.Drawing.Point(171, 86)
        Me.cboWCYMeter2.Name = "cboWCYMeter2"
        Me.cboWCYMeter2.Size = New System.Drawing.Size(100, 33)
        Me.cboWCYMeter2.TabIndex = 74
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(7, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 20)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "Lower Wind Meter"
        '
        'singleHole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.cboWCYMeter2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblRelYardsLR)
        Me.Controls.Add(Me.lblSpeed)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblRelYards)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblRelWind)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtWCY)
        Me.Controls.Add(Me.txtHoleSuffix)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboAnimationType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHoleOffset)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboWCYMeter)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.txtHoleName)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "singleHole"
        Me.Size = New System.Drawing.Size(396, 399)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents txtHoleName As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cboWCYMeter As System.Windows.Forms.ComboBox
    Friend WithEvents txtHoleOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboAnimationType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHoleSuffix As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtWCY As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblRelWind As System.Windows.Forms.Label
    Friend WithEvents lblRelYards As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblRelYardsLR As System.Windows.Forms.Label
    Friend WithEvents cboWCYMeter2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
