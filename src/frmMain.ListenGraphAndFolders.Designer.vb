Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents SingleMeter2 As evneLix.singleBoat
    Friend WithEvents SingleMeter1 As evneLix.singleBoat
    Friend WithEvents panelListen As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnActiveHole6 As System.Windows.Forms.Button
    Friend WithEvents btnActiveHole5 As System.Windows.Forms.Button
    Friend WithEvents btnActiveHole4 As System.Windows.Forms.Button
    Friend WithEvents btnActiveHole3 As System.Windows.Forms.Button
    Friend WithEvents btnActiveHole2 As System.Windows.Forms.Button
    Friend WithEvents btnActiveHole1 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtWCYfolderLR As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtWCYfolderFB As System.Windows.Forms.TextBox
    Friend WithEvents chkLeftPos As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtGraphUpper As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtGraphLower As System.Windows.Forms.TextBox
    Friend WithEvents chkGraph As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtReadFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtWriteFolder As System.Windows.Forms.TextBox
    Friend WithEvents chkClarityEnabled As System.Windows.Forms.CheckBox
End Class
