''' <summary>
''' These tests drive the wizard form through its public controls and checking methods, with no
''' instrument involved. Each one builds forms with nuovoForm and compares the 9×5 grids that getCfg
''' returns. One test saves a configuration to a temporary file and loads it into a second form.
''' Another checks that a malformed file raises FormatException and leaves the grid as it was. A
''' third checks that the New button restores the defaults, which a fresh form shows. The last
''' follows the page that each navigation button leads to.
''' </summary>
Public Class ConfigurazioneTests
    <Fact>
    Sub SalvaECarica_ripristinaOgniCampo()
        Dim nome = IO.Path.GetTempFileName()
        Using f = nuovoForm(), g = nuovoForm()
            f.setCfg(cfgProva())
            f.salvaFile(nome)
            g.caricaFile(nome)
            Assert.Equal(cfgProva(), g.getCfg())
            ' Loading must also set the controls. The IN5 row is {1, 4.5, 19.125, ...}, so its
            ' unit label reads mA and its scale end reads 19.125, and the baud combo shows 38400.
            Assert.Equal({"mA", 19.125D, 38400D}, {g.lblIN5fineScala.Text, g.numIN5fineScala.Value, CDec(g.ComboBoxNewBaud.Text)})
            ' The protocol row in cfgProva starts with 1, which enables the protocol group, as the
            ' navigation test shows for cmbMBon index 1.
            Assert.True(g.DratefenGroupBoxProtocol.Enabled)
        End Using
    End Sub

    <Fact>
    Sub FileRotto_lasciaLaConfigurazione()
        Dim nome = IO.Path.GetTempFileName()
        ' The second row has only three of its five fields.
        IO.File.WriteAllLines(nome, {"1;4;20;0;100", "0;0;10", "1;0;20;0;2000"})
        Using f = nuovoForm()
            Dim prima = f.getCfg()
            Assert.ThrowsAny(Of FormatException)(Sub() f.caricaFile(nome))
            ' Here the row has five fields, but the last one is not a number.
            IO.File.WriteAllText(nome, "1;4;20;0;x")
            Assert.ThrowsAny(Of FormatException)(Sub() f.caricaFile(nome))
            ' After both failures the grid is unchanged, so a bad file must not apply any of its
            ' rows.
            Assert.Equal(prima, f.getCfg())
        End Using
    End Sub

    <Fact>
    Sub NuovaConfigurazione_sostituisceQuellaCaricata()
        Using f = nuovoForm(), g = nuovoForm()
            f.setCfg(cfgProva())
            f.tabControl.SelectedTab = f.TabPage27
            f.btnNuovaCfg.PerformClick()
            Assert.Same(f.TabPage2, f.tabControl.SelectedTab)
            ' g is a fresh form, so its grid is the default that New must restore.
            Assert.Equal(g.getCfg(), f.getCfg())
            ' In the defaults, IN8 is V, 0..10, shown as 0..10000, and the protocol row's second
            ' value is 1.
            Assert.Equal({0.0, 0, 10, 0, 10000, 1}, {f.getCfg()(7, 0), f.getCfg()(7, 1), f.getCfg()(7, 2), f.getCfg()(7, 3), f.getCfg()(7, 4), f.getCfg()(8, 1)})
            Assert.Equal("9600", f.ComboBoxNewBaud.Text)
        End Using
    End Sub

    <Fact>
    Sub Navigazione_eProtocolloOnOff()
        Using f = nuovoForm()
            f.tabControl.SelectedTab = f.TabPage30
            f.btnOffline.PerformClick()
            Assert.Same(f.TabPage27, f.tabControl.SelectedTab)
            f.btnModCfg.PerformClick()
            Assert.Same(f.TabPage28, f.tabControl.SelectedTab)
            f.tabControl.SelectedTab = f.TabPage9
            f.cmbMBon.SelectedIndex = 1
            Assert.True(f.DratefenGroupBoxProtocol.Enabled)
            f.cmbMBon.SelectedIndex = 0
            Assert.False(f.DratefenGroupBoxProtocol.Enabled)
            f.Btn_InviaCfg.PerformClick()
            Assert.Same(f.TabPage29, f.tabControl.SelectedTab)
            f.btnChangeCfg.PerformClick()
            Assert.Same(f.TabPage2, f.tabControl.SelectedTab)
            f.tabControl.SelectedTab = f.TabPage26
            f.ButtonTornaMenuCfg.PerformClick()
            Assert.Same(f.TabPage27, f.tabControl.SelectedTab)
        End Using
    End Sub
End Class
