' Stand-in for the maker's kmt.NmeaGPS control, which reads a wind meter on a serial port: only the
' members that evneLix calls. The port named by ManualSetPort is read as a stream, a line at a time
' (Mono's SerialPort cannot open a pty; a socat pty linked as e.g. COM3 in the working folder works),
' and each line is raised as eNMEAonLaser on the thread that started it.
Imports System.IO
Imports System.Threading

Namespace Global.kmt

    Public Class NmeaGPS
        Inherits UserControl

        Public Event eNMEAonLaser(sNMEA As String)

        Private _sPort As String = ""
        Private _stream As Stream
        Private _context As SynchronizationContext

        Public Sub kmtLoadConfig()
        End Sub

        Public Sub ManualSetPort(iDevice As Integer, sPort As String)
            _sPort = sPort
        End Sub

        Public Sub StartLaser()
            StopLaser()
            _context = If(SynchronizationContext.Current, New SynchronizationContext())
            Try
                _stream = New FileStream(_sPort, FileMode.Open, FileAccess.Read)
            Catch ex As IOException
                Return ' No such port: the meter gets no readings and times out.
            End Try
            Dim reader As New StreamReader(_stream)
            Dim thread As New Thread(Sub() ReadLines(reader)) With {.IsBackground = True}
            thread.Start()
        End Sub

        Private Sub ReadLines(reader As StreamReader)
            Try
                Dim sLine As String = reader.ReadLine()
                While sLine IsNot Nothing
                    Dim sSentence As String = sLine
                    If sSentence <> "" Then _context.Post(Sub() RaiseEvent eNMEAonLaser(sSentence), Nothing)
                    sLine = reader.ReadLine()
                End While
            Catch ex As Exception
                ' The port was closed by StopLaser.
            End Try
        End Sub

        Public Sub StopLaser()
            If _stream Is Nothing Then Return
            _stream.Dispose()
            _stream = Nothing
        End Sub

        Public Sub kmtRelease()
            StopLaser()
        End Sub

    End Class

End Namespace
