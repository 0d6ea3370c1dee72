' Declares the main form's designer-generated partial class, holding integer, double and
' child-form fields (frmTCP, frmTCPverso) plus the designer's component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    ' modified as of v1.5


#Region "    'decare global variables"

    Private _iQuickTimeSinceRefresh As Integer
    Private _iMasterWindDirection As Integer

    Private _frmTCP As frmTCP
    Private _frmClarity As frmTCPverso

    ''' <summary>
    ''' As Double fields, both bounds start at 0 until assigned.
    ''' </summary>
    Private _dGraphMax As Double
    Private _dGraphMin As Double

#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
