''' <summary>
''' Modbus RTU master on a serial port: reads holding registers (function 3) and writes multiple
''' registers (function 16). No answer raises TimeoutException; an answer with a wrong address,
''' function or CRC raises IOException.
''' </summary>
Public Class ModbusMaster
    Implements IDisposable

    Private ReadOnly port As IO.Ports.SerialPort

    Public Sub New(portName As String, baud As Integer, parity As IO.Ports.Parity)
        port = New IO.Ports.SerialPort(portName, baud, parity, 8, IO.Ports.StopBits.One)
        port.ReadTimeout = 300
        port.Open()
    End Sub

    ''' <summary>Registers start..start+count-1 of instrument addr, as signed 16-bit values.</summary>
    Public Function ReadRegisters(addr As Integer, start As Integer, count As Integer) As Integer()
        Dim r = scambia({addr, 3, start >> 8, start, 0, count}, 5 + 2 * count)
        Dim v(count - 1) As Integer
        For k = 0 To count - 1
            v(k) = CShort(r(3 + 2 * k)) << 8 Or r(4 + 2 * k)
        Next
        Return v
    End Function

    Public Sub WriteRegisters(addr As Integer, start As Integer, values As Integer())
        Dim req As New List(Of Integer) From {addr, 16, start >> 8, start, 0, values.Length, 2 * values.Length}
        For Each v In values
            req.Add(v >> 8)
            req.Add(v)
        Next
        scambia(req.ToArray(), 8)
    End Sub

    ''' <summary>
    ''' Sends the request (each value's low byte) with its CRC and returns the answer of lenRisp
    ''' bytes, CRC included.
    ''' </summary>
    Private Function scambia(req As Integer(), lenRisp As Integer) As Byte()
        Dim f = req.Select(Function(x) CByte(x And 255)).ToList()
        Dim c = CRC(f.ToArray(), f.Count)
        f.Add(c And 255)
        f.Add(c >> 8)
        port.DiscardInBuffer()
        port.Write(f.ToArray(), 0, f.Count)
        Dim r(lenRisp - 1) As Byte, n = 0
        While n < lenRisp
            n += port.Read(r, n, lenRisp - n)
        End While
        ' The CRC of a frame taken with its own CRC is 0.
        If r(0) <> f(0) OrElse r(1) <> f(1) OrElse CRC(r, lenRisp) <> 0 Then Throw New IO.IOException("Wrong answer from the instrument")
        Return r
    End Function

    ''' <summary>CRC-16 (Modbus) of the first len bytes; the frame carries it low byte first.</summary>
    Public Shared Function CRC(data As Byte(), len As Integer) As Integer
        Dim c = &HFFFF
        For i = 0 To len - 1
            c = c Xor data(i)
            For b = 1 To 8
                c = If((c And 1) = 1, (c >> 1) Xor &HA001, c >> 1)
            Next
        Next
        Return c
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        port.Close()
    End Sub
End Class
