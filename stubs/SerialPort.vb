' Stand-in for System.IO.Ports.SerialPort, compiled in where the OS is not Windows: Mono's
' SerialPort never raises DataReceived and refuses a pseudo-terminal. This one opens the port name
' as a file (on Linux "COM4" in the working directory: a link to a pseudo-terminal that socat
' makes, or to a real tty), reads it in a background thread and raises DataReceived, with the
' port as sender, whenever data has arrived. The scale itself is not rebuilt.
Namespace Global.System.IO.Ports

    Public Delegate Sub SerialDataReceivedEventHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs
    End Class

    Public Class SerialPort
        Private ReadOnly portName As String
        Private stream As FileStream
        Private ReadOnly received As New Text.StringBuilder

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Sub New(ByVal portName As String)
            Me.portName = portName
        End Sub

        Public Sub Open()
            stream = New FileStream(portName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim reader As New Threading.Thread(AddressOf ReadPort)
            reader.IsBackground = True
            reader.Start()
        End Sub

        Private Sub ReadPort()
            Dim buffer(1023) As Byte
            Try
                Do
                    Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                    If count > 0 Then
                        SyncLock received
                            received.Append(Text.Encoding.ASCII.GetString(buffer, 0, count))
                        End SyncLock
                        RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs)
                    Else
                        ' A plain file stands at its end until more is written to it.
                        Threading.Thread.Sleep(100)
                    End If
                Loop
            Catch ex As Exception
                ' Close ends the reading.
            End Try
        End Sub

        Public Function ReadExisting() As String
            SyncLock received
                ReadExisting = received.ToString()
                received.Length = 0
            End SyncLock
        End Function

        Public Sub Close()
            If stream IsNot Nothing Then stream.Close()
        End Sub
    End Class
End Namespace
