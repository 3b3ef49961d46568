' Stand-in for My.Computer.Ports, compiled into the program where the OS is not Windows. Mono's
' SerialPort sets DTR and RTS when it opens, which a pseudo terminal refuses, and it never raises
' DataReceived. This opens a pseudo terminal through Mono's own SerialPortStream without those two
' calls, and raises DataReceived from one thread while bytes wait to be read. It opens nothing but
' a pseudo terminal, so no real port of the machine is ever touched.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Threading

Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property Ports As New PseudoTerminalPorts

        Friend Class PseudoTerminalPorts
            Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

            Public ReadOnly Property SerialPortNames As ReadOnlyCollection(Of String)
                Get
                    Return New ReadOnlyCollection(Of String)(SerialPort.GetPortNames())
                End Get
            End Property

            Public Function OpenSerialPort(portName As String) As SerialPort
                If Not Mono.Unix.UnixPath.GetCompleteRealPath(portName).StartsWith("/dev/pts/") Then
                    Throw New IOException(portName & " is not a pseudo terminal.")
                End If
                Dim port As New SerialPort(portName)
                Dim streamType = GetType(SerialPort).Assembly.GetType("System.IO.Ports.SerialPortStream")
                Dim fd = CInt(streamType.GetMethod("open_serial", Hidden).Invoke(Nothing, {portName}))
                If fd = -1 Then Throw New IOException("Cannot open " & portName & ".")
                streamType.GetMethod("set_attributes", Hidden).Invoke(Nothing, {fd, port.BaudRate, port.Parity, port.DataBits, port.StopBits, port.Handshake})
                Dim stream = FormatterServices.GetUninitializedObject(streamType)
                streamType.GetField("fd", Hidden).SetValue(stream, fd)
                streamType.GetField("read_timeout", Hidden).SetValue(stream, port.ReadTimeout)
                streamType.GetField("write_timeout", Hidden).SetValue(stream, port.WriteTimeout)
                GetType(SerialPort).GetField("stream", Hidden).SetValue(port, stream)
                GetType(SerialPort).GetField("is_open", Hidden).SetValue(port, True)
                Dim pump As New Thread(Sub() RaiseDataReceived(port)) With {.IsBackground = True}
                pump.Start()
                Return port
            End Function

            ' Raises DataReceived while bytes wait. Once the other end has gone, the port can no
            ' longer count its bytes, and it is closed so that IsOpen reads False.
            Private Shared Sub RaiseDataReceived(port As SerialPort)
                Dim args = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Hidden, Nothing, {SerialData.Chars}, Nothing)
                Dim raise = GetType(SerialPort).GetMethod("OnDataReceived", Hidden, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
                While port.IsOpen
                    Try
                        If port.BytesToRead > 0 Then raise.Invoke(port, {args})
                    Catch ex As IOException
                        port.Close()
                    Catch ex As InvalidOperationException
                        ' The program closed the port meanwhile; the loop ends.
                    End Try
                    Thread.Sleep(20)
                End While
            End Sub
        End Class
    End Class
End Namespace
