<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTCPverso
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.txtTraffic = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TimerCheck = New System.Windows.Forms.Timer(Me.components)
        Me.btnSend = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TimerTO = New System.Windows.Forms.Timer(Me.components)
        Me.txtVar = New System.Windows.Forms.TextBox()
        Me.txtVal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPort2 = New System.Windows.Forms.TextBox()
        Me.txtPort3 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtTraffic
        '
        Me.txtTraffic.Location = New System.Drawing.Point(24, 125)
        Me.txtTraffic.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTraffic.Multiline = True
        Me.txtTraffic.Name = "txtTraffic"
        Me.txtTraffic.Size = New System.Drawing.Size(336, 275)
        Me.txtTraffic.TabIndex = 9
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(236, 8)
        Me.btnOpen.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(127, 29)
        Me.btnOpen.TabIndex = 8
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(141, 11)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(92, 22)
        Me.txtPort.TabIndex = 7
        Me.txtPort.Text = "2424"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Port Number"
        '
        'TimerCheck
        '
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(239, 79)
        Me.btnSend.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(124, 29)
        Me.btnSend.TabIndex = 11
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(232, 409)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 41)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "End"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TimerTO
        '
        Me.TimerTO.Interval = 1000
        '
        'txtVar
        '
        Me.txtVar.Location = New System.Drawing.Point(95, 86)
        Me.txtVar.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVar.Name = "txtVar"
        Me.txtVar.Size = New System.Drawing.Size(56, 22)
        Me.txtVar.TabIndex = 12
        Me.txtVar.Text = "1"
        '
        'txtVal
        '
        Me.txtVal.Location = New System.Drawing.Point(160, 86)
        Me.txtVal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVal.Name = "txtVal"
        Me.txtVal.Size = New System.Drawing.Size(73, 22)
        Me.txtVal.TabIndex = 13
        Me.txtVal.Text = "999"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 89)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Test"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(24, 409)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(127, 41)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Clear"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 48)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Extra Ports"
        '
        'txtPort2
        '
        Me.txtPort2.Location = New System.Drawing.Point(95, 45)
        Me.txtPort2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPort2.Name = "txtPort2"
        Me.txtPort2.Size = New System.Drawing.Size(136, 22)
        Me.txtPort2.TabIndex = 18
        '
        'txtPort3
        '
        Me.txtPort3.Location = New System.Drawing.Point(239, 45)
        Me.txtPort3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPort3.Name = "txtPort3"
        Me.txtPort3.Size = New System.Drawing.Size(120, 22)
        Me.txtPort3.TabIndex = 19
        '
        'frmTCPverso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 466)
        Me.Controls.Add(Me.txtPort3)
        Me.Controls.Add(Me.txtPort2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtVal)
        Me.Controls.Add(Me.txtVar)
        Me.Controls.Add(Me.txtTraffic)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.Button1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTCPverso"
        Me.Text = "frmTCPverso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtTraffic As TextBox
    Friend WithEvents btnOpen As Button
    Friend WithEvents txtPort As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TimerCheck As Timer
    Friend WithEvents btnSend As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents TimerTO As Timer
    Friend WithEvents txtVar As TextBox
    Friend WithEvents txtVal As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents txtPort2 As TextBox
    Friend WithEvents txtPort3 As TextBox
End Class
