' Stand-in for the instrument, which these machines lack: a Modbus RTU slave on one end of a
' pseudo-terminal pair. Not the device's firmware; it keeps registers 0-75 and computes 100-116.
' Usage: mono Strumento.exe PTY [ADDRESS [S1 .. S8]], signals in V or mA as each input is set.
Module Strumento
    Dim reg(116) As Integer
    Dim segnali(7) As Double
    Dim configurato As Boolean

    Sub Main(args As String())
        reg(72) = If(args.Length > 1, CInt(args(1)), 1)
        reg(73) = 1
        For i = 0 To Math.Min(7, args.Length - 3)
            segnali(i) = Double.Parse(args(2 + i), Globalization.CultureInfo.InvariantCulture)
        Next
        Using pty As New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
            Dim buf As New List(Of Byte), b(1023) As Byte
            Do
                buf.AddRange(b.Take(pty.Read(b, 0, b.Length)))
                ' A write request (function 16) carries its byte count at offset 6.
                Dim lung = If(buf.Count >= 7 AndAlso buf(1) = 16, 9 + buf(6), 8)
                If buf.Count < lung Then Continue Do
                Dim f = buf.Take(lung).ToArray()
                buf.Clear()
                ' A frame with a bad CRC, or for another address, gets no answer.
                If ModbusMaster.CRC(f, lung) <> 0 OrElse f(0) <> reg(72) Then Continue Do
                Dim r = rispondi(f)
                Dim c = ModbusMaster.CRC(r.ToArray(), r.Count)
                r.Add(c And 255)
                r.Add(c >> 8)
                Threading.Thread.Sleep(reg(75))
                pty.Write(r.ToArray(), 0, r.Count)
                pty.Flush()
            Loop
        End Using
    End Sub

    Function rispondi(f As Byte()) As List(Of Byte)
        Dim inizio = f(2) * 256 + f(3), num = f(4) * 256 + f(5)
        Dim r As New List(Of Byte) From {f(0), f(1)}
        If f(1) = 3 Then
            calcola()
            r.Add(2 * num)
            For k = inizio To inizio + num - 1
                r.Add((reg(k) >> 8) And 255)
                r.Add(reg(k) And 255)
            Next
        Else
            For k = 0 To num - 1
                reg(inizio + k) = CShort(f(7 + 2 * k)) << 8 Or f(8 + 2 * k)
            Next
            configurato = True
            r.AddRange(f.Skip(2).Take(4))
        End If
        Return r
    End Function

    ' Value x 1000 = scaleBegin + (scaleEnd - scaleBegin) x signal / 10000, signal in mV or uA.
    Sub calcola()
        reg(116) = If(configurato, 0, 256)
        For i = 0 To 7
            Dim b As Long = reg(40 + 2 * i) << 16 Or (reg(41 + 2 * i) And &HFFFF)
            Dim e As Long = reg(56 + 2 * i) << 16 Or (reg(57 + 2 * i) And &HFFFF)
            Dim s = segnali(i) * 1000
            Dim v = CLng(b + (e - b) * s / 10000)
            reg(100 + 2 * i) = (v >> 16) And &HFFFF
            reg(101 + 2 * i) = v And &HFFFF
            If s < reg(8 + i) OrElse s > reg(16 + i) Then reg(116) = reg(116) Or (1 << i)
        Next
    End Sub
End Module
