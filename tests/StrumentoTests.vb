' These run against the stand-in that the test command starts: address 2, signals 12 on IN1 and
' 15 on IN2.
Public Class StrumentoTests
    <Fact>
    Sub CRC_diUnaTramaNota()
        ' The frame 01 03 00 00 00 01 has CRC 0x0A84, which goes on the wire as 84 0A.
        Assert.Equal(&HA84, ModbusMaster.CRC(New Byte() {1, 3, 0, 0, 0, 1}, 6))
    End Sub

    <Fact>
    Sub RicercaManuale_trovaEnonTrova()
        Using f = nuovoForm()
            f.tabControl.SelectedTab = f.TabPage30
            f.btnRicercaMan.PerformClick()
            Assert.Same(f.TabPage27, f.tabControl.SelectedTab)
            f.numModbusAddr.Value = 5
            Assert.False(f.ricercaMan())
        End Using
    End Sub

    <Fact>
    Sub RicercaAutomatica_trovaLIndirizzoEsiFerma()
        Using f = nuovoForm()
            f.numModbusAddr.Value = 1
            f.cmbModbusBaud.SelectedIndex = 5
            f.tabControl.SelectedTab = f.TabPage30
            f.btnRicercaAut.PerformClick()
            Assert.Same(f.TabPage27, f.tabControl.SelectedTab)
            ' Starting from address 1 and baud index 5, the automatic search ends at address 2
            ' with baud and parity at index 0.
            Assert.Equal({2, 0, 0}, {CInt(f.numModbusAddr.Value), f.cmbModbusBaud.SelectedIndex, f.cmbModbusParity.SelectedIndex})
            Using t As New Timer With {.Interval = 500, .Enabled = True}
                AddHandler t.Tick, Sub() f.btnStopRicAut.PerformClick()
                f.cmbModbusCom.Text = "/dev/null"
                f.tabControl.SelectedTab = f.TabPage30
                ' No answer comes from /dev/null, so the search runs until the timer presses Stop
                ' 500 ms later.
                f.btnRicercaAut.PerformClick()
            End Using
            Assert.Same(f.TabPage30, f.tabControl.SelectedTab)
        End Using
    End Sub

    <Fact>
    Sub InviaELeggi_ripristinaOgniCampo()
        Using f = nuovoForm(), g = nuovoForm()
            f.setCfg(cfgProva())
            f.tabControl.SelectedTab = f.TabPage29
            f.btnSendStrum.PerformClick()
            Assert.Same(f.TabPage26, f.tabControl.SelectedTab)
            Assert.Equal(2, f.pBar3.Value)
            g.cmbMBon.SelectedIndex = 1
            g.tabControl.SelectedTab = g.TabPage28
            g.btnLoadStrum.PerformClick()
            Assert.Same(g.TabPage2, g.tabControl.SelectedTab)
            ' g reads the configuration back with the protocol On and gets the grid that f wrote.
            Assert.Equal(cfgProva(), g.getCfg())
        End Using
    End Sub

    <Fact>
    Sub Test_mostraValoriEGuasti()
        Using f = nuovoForm()
            f.setCfg(cfgProva())
            f.inviaStrum(2, False)
            f.tabControl.SelectedTab = f.TabPage27
            f.btnTestCfg.PerformClick()
            ' IN1 has 12 mA on 4..20 shown as 0..100, which gives 50. IN2 has 15 V on 0..10 shown
            ' as -500..500, which gives 1000. IN3 has 0 mA on 0..20, which gives 0.
            Assert.Equal({"50", "1000", "0"}, {f.txtIN1.Text, f.txtIN2.Text, f.txtIN3.Text})
            Assert.Equal({False, True, False}, {f.pbIN1fault.Visible, f.pbIN2fault.Visible, f.pbErrInt.Visible})
            Assert.Equal(1, f.pBarReading.Value)
        End Using
    End Sub

    <Fact>
    Sub PiuStrumenti_nominaGliIndirizziMuti()
        Using f = nuovoForm()
            ' Only address 2 answers, so the result names addresses 1 and 3.
            Assert.Equal("1, 3", f.inviaMult(1, 3))
            Assert.Equal(3, f.pBarMult.Value)
        End Using
    End Sub

    <Fact>
    Sub Errori_nessunaRispostaEScalaNulla()
        Using f = nuovoForm()
            ' The read timeout on a missing answer surfaces as TimeoutException.
            Assert.Throws(Of TimeoutException)(Sub() f.inviaStrum(9, False))
            Dim c = f.getCfg()
            c(3, 2) = c(3, 1)
            f.setCfg(c)
            ' With IN4's scale start equal to its end, sending raises OverflowException.
            Assert.Throws(Of OverflowException)(Sub() f.inviaStrum(2, False))
        End Using
    End Sub
End Class
