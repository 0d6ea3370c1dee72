<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts and drives the main window the way the program does.</summary>
Public Module Helpers

    Public Function NewFolder() As String
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "evneLixTest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        Return sFolder
    End Function

    ''' <summary>Stores the settings, then opens frmMain, which runs its Load.</summary>
    Public Function StartMain(ParamArray settings() As String) As evneLix.frmMain
        For i As Integer = 0 To settings.Length - 1 Step 2
            kmtUtils.SetConfigSetting(settings(i), settings(i + 1))
        Next
        Dim frm As New evneLix.frmMain()
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Starts the main window with every meter cleared and its feed in sFolder.</summary>
    Public Function StartClean(sFolder As String, ParamArray settings() As String) As evneLix.frmMain
        Dim common() As String = {"WINDXML", sFolder & "\Wind.xml", "DEVICESCHKCELLIMAGES", "0", "READFOLDER", "", "WRITEFOLDER", "",
                                  "TIMEOUTALERT", "10", "INTERVAL", "1", "WINDMSTXML", "", "WINDSKYXML", "", "WINDSPEEDSUFFIX", "", "WINDDIRSUFFIX", ""}
        For i As Integer = 1 To 12
            common = common.Concat({"WINDMETER" & i & "PORT", "", "BOOST" & i, "", "WINDMINSPEEDTOREPORT" & i, "", "WINDMAXSPEEDTOREPORT" & i, "", "WINDDIRADJUST" & i, ""}).ToArray()
        Next
        Return StartMain(common.Concat(settings).ToArray())
    End Function

    ''' <summary>Lets the window handle its events for a while.</summary>
    Public Sub Pump(dSecs As Double)
        kmtUtils.pauseForSecs(dSecs)
    End Sub

    ''' <summary>Calls a private member of a form, as its own event handlers do.</summary>
    Public Function CallPrivate(obj As Object, sName As String, ParamArray args() As Object) As Object
        Dim m = obj.GetType().GetMethod(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return m.Invoke(obj, args)
    End Function

    Public Function GetPrivate(obj As Object, sName As String) As Object
        Return obj.GetType().GetField(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(obj)
    End Function

    ''' <summary>A sentence as the meter's NMEA control hands it on.</summary>
    Public Sub Feed(meter As evneLix.singleBoat, sSentence As String)
        CallPrivate(meter, "NMEA_eNMEAonLaser", sSentence)
    End Sub

    ''' <summary>Handles the window's events until the condition holds or the time is up.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), dSecs As Double) As Boolean
        Dim dtEnd As Date = Date.Now.AddSeconds(dSecs)
        While Not condition() And Date.Now < dtEnd
            Pump(0.05)
        End While
        Return condition()
    End Function

End Module

''' <summary>Closes every window a test leaves open.</summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub

End Class

''' <summary>Answers the modal dialogs that open while it runs: types the answer into an input box,
''' presses OK, and keeps each dialog's message.</summary>
Public Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly _sAnswer As String
    Private WithEvents _timer As New Timer With {.Interval = 100}

    Public Sub New(Optional sAnswer As String = "")
        _sAnswer = sAnswer
        _timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
            Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If fld IsNot Nothing Then Messages.Add(CStr(fld.GetValue(f)))
            For Each t As TextBox In f.Controls.OfType(Of TextBox)()
                Messages.Add(String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                t.Text = _sAnswer
            Next
            f.DialogResult = DialogResult.OK
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub

End Class
