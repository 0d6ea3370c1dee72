' Stand-in for the maker's utility library (kmtUtils), which cannot be had here: only the members
' that evneLix calls, written from its callers. Settings are kept as key=value lines in
' evneLix.settings in the program's folder.
Imports System.IO

Namespace Global

    Public Module kmtUtils

        Private _settings As Dictionary(Of String, String)

        Private Function SettingsFile() As String
            Return Path.Combine(getAppPath(), "evneLix.settings")
        End Function

        Private Function Settings() As Dictionary(Of String, String)
            If _settings Is Nothing Then
                _settings = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                If File.Exists(SettingsFile()) Then
                    For Each sLine As String In File.ReadAllLines(SettingsFile())
                        Dim i As Integer = sLine.IndexOf("="c)
                        If i > 0 Then _settings(sLine.Substring(0, i)) = sLine.Substring(i + 1)
                    Next
                End If
            End If
            Return _settings
        End Function

        Public Function GetConfigSetting(sKey As String) As String
            Dim sValue As String = Nothing
            If Settings().TryGetValue(sKey, sValue) Then Return sValue
            Return ""
        End Function

        Public Sub SetConfigSetting(sKey As String, sValue As String)
            Settings()(sKey) = sValue
            File.WriteAllLines(SettingsFile(), Settings().Select(Function(kv) kv.Key & "=" & kv.Value).ToArray())
        End Sub

        Public Function ToInt(sText As String) As Integer
            Return CInt(Val(sText))
        End Function

        Public Function ToDouble(sText As String) As Double
            Return Val(sText)
        End Function

        Public Function getCSVField(iField As Integer, sText As String, sSeparator As String) As String
            Dim sBits() As String = sText.Split(sSeparator)
            If iField < 0 Or iField >= sBits.Length Then Return ""
            Return sBits(iField)
        End Function

        Public Function getCSVFieldI(iField As Integer, sText As String, sSeparator As String) As Integer
            Return ToInt(getCSVField(iField, sText, sSeparator))
        End Function

        Public Function getCSVFieldN(iField As Integer, sText As String, sSeparator As String) As Double
            Return ToDouble(getCSVField(iField, sText, sSeparator))
        End Function

        Public Function getCharCount(sText As String, sChar As String) As Integer
            Return sText.Split(sChar).Length - 1
        End Function

        Public Function ShortReadableDate(dt As Date) As String
            Return dt.ToString("dd-MMM-yyyy", Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Function StandardDate(dt As Date, bWithTime As Boolean) As String
            Return dt.ToString(If(bWithTime, "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd"), Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Function GetAppVer() As String
            Return Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        End Function

        Public Function getAppPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        End Function

        Public Function ReadCompleteFile(sFile As String) As String
            If Not File.Exists(sFile) Then Return ""
            Return File.ReadAllText(sFile)
        End Function

        Public Function ReadAllLines(sFile As String) As List(Of String)
            Return New List(Of String)(File.ReadAllLines(sFile))
        End Function

        Public Sub WriteCompleteFile(sFile As String, sText As String)
            File.WriteAllText(sFile, sText)
        End Sub

        Public Sub AppendToFile(sFile As String, sLine As String)
            File.AppendAllText(sFile, sLine & Environment.NewLine)
        End Sub

        Public Sub CopyFile(sFrom As String, sTo As String)
            File.Copy(sFrom, sTo, True)
        End Sub

        ''' <summary>Other programs read the feeds while they are written, so a busy file is tried again.</summary>
        Public Function RetriedWriteCompleteFile(sFile As String, sText As String, bAppend As Boolean) As Boolean
            For iTry As Integer = 1 To 5
                Try
                    If bAppend Then File.AppendAllText(sFile, sText) Else File.WriteAllText(sFile, sText)
                    Return True
                Catch ex As DirectoryNotFoundException
                    Return False
                Catch ex As IOException
                    Threading.Thread.Sleep(100)
                Catch ex As UnauthorizedAccessException
                    Return False
                End Try
            Next
            Return False
        End Function

        ''' <summary>The image is read from memory, so the file stays free for the next write.</summary>
        Public Function LoadImageFromFileNoLocking(sFile As String) As Image
            Using ms As New MemoryStream(File.ReadAllBytes(sFile)), img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Function

        Public Sub pauseForSecs(dSecs As Double)
            Dim dtEnd As Date = Date.Now.AddSeconds(dSecs)
            While Date.Now < dtEnd
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        End Sub

    End Module

End Namespace
