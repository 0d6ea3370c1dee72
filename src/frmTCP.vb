' A Windows form that waits for one TCP client on a configured port and reads its ASCII text on a
' timer into a shared buffer. It cuts complete wind messages out of that buffer and raises eUpdate
' with one record per matching entry. StartListening opens the listener and waits for a
' connection. After that, each TimerCheck tick reads what has arrived and calls SendBuffer, which
' uses GetSimpleJSON to pull the HoleId, LocId and Data fields. Button2 fills the buffer from a
' sample file instead of the socket, so the same tick path parses it.
Imports System.Net.Sockets
Imports System.Text
Public Class frmTCP
    Private _tcpListener As TcpListener
    Private _tcpClient As TcpClient
    Private _networkStream As NetworkStream
    ''' <summary>
    ''' Received text not yet parsed; SendBuffer removes each message it cuts out, along with
    ''' anything before it.
    ''' </summary>
    Private _sBuffer As String = ""
    ''' <summary>
    ''' Location filter: "*" accepts every LocId, any other value only an exact match.
    ''' </summary>
    Private _sReqLoc As String = ""

    ''' <summary>
    ''' Raised by SendBuffer with records shaped "HoleId-LocId,first,second"; the list may be empty.
    ''' </summary>
    Public Event eUpdate(ByVal sList As List(Of String))

    Private Sub addlog(ByVal sText As String)
        txtTraffic.Text &= sText
    End Sub

    Private Sub myInit()
        txtPort.Text = GetConfigSetting("TCPPort")
        _sReqLoc = GetConfigSetting("ReqTCPLoc")
        ' A missing setting becomes the wildcard, so nothing is filtered out.
        If _sReqLoc = "" Then _sReqLoc = "*"
    End Sub
    Private Sub mySave()
        SetConfigSetting("TCPPort", txtPort.Text)
    End Sub
    Private Sub frmTCP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myInit()
    End Sub


    Private Sub txtPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPort.TextChanged

    End Sub
    Public Sub StartListening()
        Dim nPort As Integer = ToInt(txtPort.Text)

        ' A session already listening is ended first, so its port is free for the new listener.
        TimerCheck.Enabled = False
        CloseDownSession()
        _tcpListener = New TcpListener(nPort)
        _tcpListener.Start()
        txtTraffic.Text = ""
        btnOpen.BackColor = Color.Yellow
        addlog("started" & Environment.NewLine)
        pauseForSecs(1)

        Dim bStart As Boolean = False
        ' Eleven checks of Pending, one second apart and each failure followed by a beep; with no
        ' client by then, the session is closed and the method returns.
        For i As Integer = 0 To 10
            If _tcpListener.Pending Then
                bStart = True
                Exit For
            End If
            pauseForSecs(1)
            Beep()
        Next

        If Not bStart Then
            CloseDownSession()
            Exit Sub
        End If


        ' Pending was true, so a connection is already queued for this accept.
        _tcpClient = _tcpListener.AcceptTcpClient
        addlog("Listening" & Environment.NewLine)

        _networkStream = _tcpClient.GetStream
        TimerCheck.Enabled = True
        btnOpen.Text = "Listening..."
        btnOpen.BackColor = Color.Green
        TimerTO.Enabled = False
    End Sub
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        mySave()
        StartListening()
    End Sub
    Private Sub CloseDownSession()
        Try
            _tcpClient.Close()
        Catch
        End Try
        Try
            _tcpListener.Stop()
        Catch
        End Try
        btnOpen.Text = "Listen"
        btnOpen.BackColor = Color.Red
    End Sub
    ''' <summary>
    ''' Finds the quoted field name, then returns the text after the next colon up to the next
    ''' comma, or to the end of the piece. It returns "" when the name or colon is missing. For
    ''' example, "HoleId": "7", "LocId" yields "7" with its quotes, which callers strip. Only the
    ''' first occurrence of the name is used.
    ''' </summary>
    Private Function GetSimpleJSON(ByVal sField As String, ByVal sJSON As String) As String


        sField = Chr(34) & sField & Chr(34)
        Dim nIndex As Integer = sJSON.IndexOf(sField)
        If nIndex < 0 Then Return ""
        Dim nStart As Integer = sJSON.IndexOf(":", nIndex + 1)
        If nStart < 0 Then Return ""
        nStart += 1
        Dim nEnd As Integer = -1
        ' A Data value holds an array with commas, so it runs to the end of the piece. For
        ' example, "Data":[12,270] gives [12,270], which becomes 12,270 once the quotes and
        ' brackets are stripped.
        If sField.Contains("Data") Then
            nEnd = sJSON.Length
        Else
            nEnd = sJSON.IndexOf(",", nStart + 1)
            If nEnd = -1 Then nEnd = sJSON.Length
        End If
        If nEnd < 0 Then Return ""
        Dim sRet As String = sJSON.Substring(nStart, nEnd - nStart)
        Return sRet.Trim
    End Function
    Private Sub SendBuffer()
        'check for Json
        Dim nType As Integer = 0
        ' Two message layouts are recognised; when both markers are present, the second check wins
        ' and nType is 2.
        If _sBuffer.Contains("""LiveWind"",""WData""") Then
            nType = 1
        End If

        If _sBuffer.Contains("""Type"": ""LiveWind""}") Then
            nType = 2
        End If

        Dim sJson As String = ""
        If nType = 1 Then
            Dim nStart As Integer = _sBuffer.IndexOf("LiveWind")
            If nStart < 0 Then Exit Sub
            ' A type 1 message runs from "LiveWind" to the terminator "]}]}}", which is dropped.
            ' If no terminator has arrived yet, the buffer is left to grow.
            Dim nEnd As Integer = _sBuffer.IndexOf("]}]}}", nStart + 1)
            If nEnd < 0 Then Exit Sub
            txtTraffic.Text = ""
            sJson = _sBuffer.Substring(nStart, nEnd - nStart)
            _sBuffer = _sBuffer.Substring(nEnd + "]}]}}".Length)
        ElseIf nType = 2 Then
            ' A type 2 message runs from {"WData" up to its closing LiveWind"} marker.
            Dim nStart As Integer = _sBuffer.IndexOf("{""WData""")
            If nStart < 0 Then Exit Sub
            Dim nEnd As Integer = _sBuffer.IndexOf("LiveWind""}", nStart + 1)
            If nEnd < 0 Then Exit Sub
            txtTraffic.Text = ""
            sJson = _sBuffer.Substring(nStart, nEnd - nStart)
            _sBuffer = _sBuffer.Substring(nEnd + "LiveWind""}".Length)
        Else
            Exit Sub
        End If

        ' The buffer keeps only what follows a complete message once it has been cut out, so a
        ' partial message keeps growing across ticks.

        Dim sSplit() As String = sJson.Split("}"c)
        Dim sList As New List(Of String)
        For Each str As String In sSplit
            Dim bAdd As Boolean = False
            Dim sHead As String = GetSimpleJSON("HoleId", str)
            sHead = sHead.Replace(Chr(34), "")
            Dim sData As String = GetSimpleJSON("Data", str)
            sData = sData.Replace(Chr(34), "")
            Dim sReq As String = GetSimpleJSON("LocId", str)
            sReq = sReq.Replace(Chr(34), "")

            If _sReqLoc = "*" Or _sReqLoc = sReq Then bAdd = True

            If (sHead <> "" And sData <> "") And bAdd Then
                sData = sData.Replace("[", "").Replace("]", "")

                ' Takes fields 0 and 1 of the comma-separated data. For example, HoleId 7, LocId A
                ' and Data [12,270] give "7-A,12,270".
                Dim sRec As String = sHead & "-" & sReq & "," & getCSVField(0, sData, ",") & "," & getCSVField(1, sData, ",")
                sList.Add(sRec)
                addlog(sRec & Environment.NewLine)
            End If
        Next
        ' Raised even when no entry matched.
        RaiseEvent eUpdate(sList)
    End Sub
    Private Sub TimerCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheck.Tick
        Try
            Dim sReceive As String
            ' VB array bounds are upper indexes, so this holds ReceiveBufferSize plus one bytes.
            Dim aRec(_tcpClient.ReceiveBufferSize) As Byte

            ' Only what has arrived is read, so a client that sends nothing leaves the window free.
            Dim nRead As Integer = 0
            If _networkStream.DataAvailable Then nRead = _networkStream.Read(aRec, 0, _tcpClient.ReceiveBufferSize)
            ' When nothing was read, nRead is 0 and an empty string is appended.
            sReceive = Encoding.ASCII.GetString(aRec, 0, nRead)

            _sBuffer &= sReceive
            addlog(sReceive)

        Catch
            ' Any failure here, including no client when the buffer came from a file, stops the
            ' timer and closes the session; SendBuffer still runs once for this tick.
            TimerCheck.Enabled = False
            CloseDownSession()
        End Try
        SendBuffer()

    End Sub
    ''' <summary>
    ''' Same shutdown as CloseDownSession but leaves the button's text and colour as they were.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TimerCheck.Enabled = False
        Try
            _tcpClient.Close()
        Catch ex As Exception
        End Try
        Try
            _tcpListener.Stop()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sRead As String = getAppPath() & "\samplefeed2.txt"
        ' Without the sample file next to the application, nothing happens.
        If Not IO.File.Exists(sRead) Then Return

        _sBuffer = ReadCompleteFile(sRead)
        TimerCheck.Enabled = True
    End Sub

    Private Sub TimerTO_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTO.Tick
        ' TimerTO only beeps; StartListening switches it off once a client connects.
        Beep()
    End Sub
End Class
