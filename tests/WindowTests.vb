''' <summary>
''' Drives the main form's own title-bar buttons by calling their private click handlers and checks
''' the window state, border and layout each one leaves. The maximized look is set by hand first,
''' then restore, a maximise/restore toggle, minimise and close run in that order on one form. After
''' restore, panelMain sits below lblCompany with a gap equal to that label's top margin and ends
''' ten pixels above panelHome. After closing, the form is disposed and meter 1's age label reads
''' &lt;off&gt;.
''' </summary>
Public Class WindowTests
    Inherits FormTest

    <Fact>
    Public Sub WindowControlsMaximiseRestoreMinimiseAndClose()
        Dim frm = StartClean(NewFolder(), "WINDMETER1PORT", "COM77")
        Assert.False(frm.panelControl.Visible)
        ' Mono never reports a window as maximized, so the maximized look that Resize gives is set here.
        frm.FormBorderStyle = FormBorderStyle.None
        frm.panelControl.Visible = True
        CallPrivate(frm, "btnNormal_Click", frm, EventArgs.Empty)
        Assert.Equal(FormWindowState.Normal, frm.WindowState)
        Assert.Equal(FormBorderStyle.Sizable, frm.FormBorderStyle)
        Assert.False(frm.panelControl.Visible)

        CallPrivate(frm, "btnMax_Click", frm, EventArgs.Empty)
        Assert.Equal(DockStyle.Fill, frm.panelMain.Dock)
        Assert.Equal("v", frm.btnMax.Text)
        CallPrivate(frm, "btnMax_Click", frm, EventArgs.Empty)
        Assert.Equal(DockStyle.None, frm.panelMain.Dock)
        Assert.Equal(frm.lblCompany.Top * 2 + frm.lblCompany.Height, frm.panelMain.Top)
        Assert.Equal(frm.panelHome.Top - 10, frm.panelMain.Bottom)

        CallPrivate(frm, "btnMin_Click", frm, EventArgs.Empty)
        Assert.True(WaitFor(Function() frm.WindowState = FormWindowState.Minimized, 3))

        CallPrivate(frm, "panelHome_Click", frm, EventArgs.Empty)
        CallPrivate(frm, "btnClose_Click", frm, EventArgs.Empty)
        Assert.True(frm.IsDisposed)
        Assert.Equal("<off>", frm.SingleMeter1.lblAge.Text)
    End Sub

End Class
