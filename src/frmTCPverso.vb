' Relays numbered global-value assignments as text lines over up to three TCP connections and logs
' them in txtTraffic. The first connection always goes to the local machine on the port in
' txtPort. The second and third go to host:port pairs whose text is restored from config settings
' on load and saved whenever their boxes lose focus. A send opens the connections if _tcpClient is
' Nothing and writes the same bytes to each open one. Closing sets the clients back to Nothing,
' which is how a later send knows to reopen.
Imports kmtNmeaGPS
Imports System.IO.Ports
Imports System.Text
Imports System.Net.Sockets

Public Class frmTCPverso


    Dim _tcpListener As TcpListener
    Dim _tcpClient As TcpClient
    Dim _networkStream As NetworkStream
    ''' <summary>
    ''' The second and third connections are optional: a Nothing client means that target is off,
    ''' and sends check the client rather than the stream.
    ''' </summary>
    Dim _tcpClient2 As TcpClient
    Dim _networkStream2 As NetworkStream
    Dim _tcpClient3 As TcpClient
    Dim _networkStream3 As NetworkStream

    Dim _sBuffer As String = ""
    Dim _sReqLoc As String = ""



    Private Sub RestoreSettings()

        txtPort2.Text = GetConfigSetting("TCPPORT2")
        txtPort3.Text = GetConfigSetting("TCPPORT3")

    End Sub

    Private Sub SaveSettings()

        SetConfigSetting("TCPPORT2", txtPort2.Text)
        SetConfigSetting("TCPPORT3", txtPort3.Text)

    End Sub

    Private Sub frmTCPverso_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        RestoreSettings()

    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click

        ' For example, txtVar "5" and txtVal "ON" send "GV5=ON" followed by a newline.
        SetGlobalValue(ToInt(txtVar.Text), txtVal.Text)

    End Sub

    Private Function OpenTCPPort()
        ' iReq names the connection being opened, so a failure on the second reports "Port 2 Open
        ' FAILED". i counts the connections that opened.
        Dim iReq As Integer = 0
        Dim i As Integer = 0
        ' Connections still open from an earlier Open are closed first.
        Button1_Click(Nothing, Nothing)
        Try
            iReq = 1
            Dim iPort As Integer = ToInt(txtPort.Text)
            ' A failure here skips the other two connections. A later failure leaves the
            ' connections already opened assigned, but the function still returns False.
            _tcpClient = New TcpClient("127.0.0.1", iPort)
            _networkStream = _tcpClient.GetStream()

            i += 1
            iReq = 2
            If txtPort2.Text.Contains(":") Then
                ' The box holds host:port, and a box without a colon is skipped.
                _tcpClient2 = New TcpClient(getCSVField(0, txtPort2.Text, ":"), ToInt(getCSVField(1, txtPort2.Text, ":")))
                _networkStream2 = _tcpClient2.GetStream()
                i += 1
            End If

            iReq = 3
            If txtPort3.Text.Contains(":") Then
                _tcpClient3 = New TcpClient(getCSVField(0, txtPort3.Text, ":"), ToInt(getCSVField(1, txtPort3.Text, ":")))
                _networkStream3 = _tcpClient3.GetStream()
                i += 1
            End If
        Catch ex As Exception
            txtTraffic.Text = "Port " & iReq & " Open FAILED" & ex.Message & Environment.NewLine
            Return False
        End Try

        ' For example, if only txtPort2 has a colon, this shows "2 Ports Open".
        txtTraffic.Text = i & " Ports Open" & Environment.NewLine

        Return True

    End Function

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        OpenTCPPort()
    End Sub

    Function SetGlobalValue(iVar As Integer, sVal As String)
        Dim buffer() As Byte

        ' If this open fails, the write below throws on the missing or closed stream, and the send
        ' returns False.
        If _tcpClient Is Nothing Then OpenTCPPort()

        Try


            Dim sBuffer As String = "GV" & iVar.ToString & "=" & sVal & Environment.NewLine

            buffer = Encoding.ASCII.GetBytes(sBuffer)
            txtTraffic.Text += sBuffer
            ' The log is cleared after the append once it passes 1024 characters, so it holds only
            ' recent traffic.
            If txtTraffic.Text.Length > 1024 Then txtTraffic.Text = ""
            ' The local stream is written first, so if it throws, the other two targets get
            ' nothing for this line.
            _networkStream.Write(buffer, 0, buffer.Length)
            If Not _tcpClient2 Is Nothing Then _networkStream2.Write(buffer, 0, buffer.Length)
            If Not _tcpClient3 Is Nothing Then _networkStream3.Write(buffer, 0, buffer.Length)
        Catch ex As Exception
            ' The failure is logged, and the connections are closed so the next send reopens them.
            txtTraffic.Text &= "Send FAILED " & ex.Message & Environment.NewLine
            Button1_Click(Nothing, Nothing)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Setting each client to Nothing, not just closing it, is what stops the writes to targets two
    ''' and three and makes the next send reopen.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If Not _tcpClient Is Nothing Then
            _tcpClient.Close()
            _tcpClient = Nothing
        End If
        If Not _tcpClient2 Is Nothing Then
            _tcpClient2.Close()
            _tcpClient2 = Nothing
        End If
        If Not _tcpClient3 Is Nothing Then
            _tcpClient3.Close()
            _tcpClient3 = Nothing
        End If


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        txtTraffic.Text = ""
    End Sub

    Private Sub txtPort2_LostFocus(sender As Object, e As EventArgs) Handles txtPort2.LostFocus
        ' Saving on lost focus keeps the stored host:port in step with the box without an explicit
        ' save.
        SaveSettings()
    End Sub

    Private Sub txtPort3_LostFocus(sender As Object, e As EventArgs) Handles txtPort3.LostFocus
        SaveSettings()
    End Sub
End Class
