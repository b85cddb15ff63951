' The tests run one at a time: they share the one stand-in that the test command starts.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Aiuto
    ''' <summary>The wizard as the program shows it, connected to the stand-in's port and address 2.</summary>
    Function nuovoForm() As Procedura_guidata
        Dim f As New Procedura_guidata()
        f.Show()
        f.cmbModbusCom.Text = "/dev/ttyUSB0"
        f.numModbusAddr.Value = 2
        Return f
    End Function

    ''' <summary>
    ''' IN1 mA 4..20 shown as 0..100, IN2 V 0..10 shown as -500..500, the others mixed; protocol On
    ''' keeping address 2, at 38400, Odd, 5 ms.
    ''' </summary>
    Function cfgProva() As Double(,)
        Return New Double(,) {{1, 4, 20, 0, 100}, {0, 0, 10, -500, 500}, {1, 0, 20, 0, 2000}, {0, -10, 10, -100, 100},
                              {1, 4.5, 19.125, 10, 30000}, {0, -2.5, 7.75, -32768, 32767}, {1, 1, 5, 0, 1}, {0, 1.234, 9.876, 0, 9999},
                              {1, 2, 3, 2, 5}}
    End Function
End Module
