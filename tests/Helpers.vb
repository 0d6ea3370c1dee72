<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the main window the way the program does, with its settings stored beforehand.</summary>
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

    ''' <summary>Lets the window handle its events for a while.</summary>
    Public Sub Pump(dSecs As Double)
        kmtUtils.pauseForSecs(dSecs)
    End Sub

    ''' <summary>Calls a private member of a form, as its own event handlers do.</summary>
    Public Function CallPrivate(obj As Object, sName As String, ParamArray args() As Object) As Object
        Dim m = obj.GetType().GetMethod(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return m.Invoke(obj, args)
    End Function

End Module
