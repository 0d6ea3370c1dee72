Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtInstantHistory As System.Windows.Forms.TextBox
    Friend WithEvents panelHoles As System.Windows.Forms.Panel
    Friend WithEvents btnDirection1 As System.Windows.Forms.Button
    Friend WithEvents btnDirection18 As System.Windows.Forms.Button
    Friend WithEvents btnDirection17 As System.Windows.Forms.Button
    Friend WithEvents btnDirection16 As System.Windows.Forms.Button
    Friend WithEvents btnDirection15 As System.Windows.Forms.Button
    Friend WithEvents btnDirection14 As System.Windows.Forms.Button
    Friend WithEvents btnDirection13 As System.Windows.Forms.Button
    Friend WithEvents btnDirection12 As System.Windows.Forms.Button
    Friend WithEvents btnDirection11 As System.Windows.Forms.Button
    Friend WithEvents btnDirection10 As System.Windows.Forms.Button
    Friend WithEvents btnDirection9 As System.Windows.Forms.Button
    Friend WithEvents btnDirection8 As System.Windows.Forms.Button
    Friend WithEvents btnDirection7 As System.Windows.Forms.Button
    Friend WithEvents btnDirection6 As System.Windows.Forms.Button
    Friend WithEvents btnDirection5 As System.Windows.Forms.Button
    Friend WithEvents btnDirection4 As System.Windows.Forms.Button
    Friend WithEvents btnDirection3 As System.Windows.Forms.Button
    Friend WithEvents btnDirection2 As System.Windows.Forms.Button
    Friend WithEvents panelShowHoles As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboHoles As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents HoleA As singleHole
    Friend WithEvents HoleE As singleHole
    Friend WithEvents HoleD As singleHole
    Friend WithEvents HoleC As singleHole
    Friend WithEvents HoleB As singleHole
    Friend WithEvents HoleF As singleHole
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents panelStatus As System.Windows.Forms.Panel
    Friend WithEvents SingleMeter12 As singleBoat
    Friend WithEvents SingleMeter11 As singleBoat
    Friend WithEvents SingleMeter10 As singleBoat
    Friend WithEvents SingleMeter9 As singleBoat
    Friend WithEvents SingleMeter8 As singleBoat
    Friend WithEvents SingleMeter7 As singleBoat
    Friend WithEvents SingleMeter6 As singleBoat
    Friend WithEvents SingleMeter5 As singleBoat
    Friend WithEvents SingleMeter4 As singleBoat
    Friend WithEvents SingleMeter3 As singleBoat
End Class
