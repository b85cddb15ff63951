''' <summary>
''' These tests check how each of the eight inputs reacts to its type combo and its scale boxes.
''' Switching between V and mA changes the unit label and the allowed range, and clamps values that
''' fall outside it. A scale start above the scale end is brought down to the end. The grid that
''' getCfg returns follows the controls at once.
''' </summary>
Public Class IngressiTests
    ''' <summary>Type combo, scale start and scale end of each input.</summary>
    Private Shared Function ingressi(f As Procedura_guidata) As (tipo As ComboBox(), iniz As NumericUpDown(), fine As NumericUpDown())
        ' The arrays run from IN1 to IN8, so one index n picks the same input in all three.
        Return ({f.cmbIN1tipo, f.cmbIN2tipo, f.cmbIN3tipo, f.cmbIN4tipo, f.cmbIN5tipo, f.cmbIN6tipo, f.cmbIN7tipo, f.cmbIN8tipo},
                {f.numIN1inizioScala, f.numIN2inizioScala, f.numIN3inizioScala, f.numIN4inizioScala, f.numIN5inizioScala, f.numIN6inizioScala, f.numIN7inizioScala, f.numIN8inizioScala},
                {f.numIN1fineScala, f.numIN2fineScala, f.numIN3fineScala, f.numIN4fineScala, f.numIN5fineScala, f.numIN6fineScala, f.numIN7fineScala, f.numIN8fineScala})
    End Function

    <Fact>
    Sub TipoIngresso_mostraUnitaEIntervalloELimita()
        Using f = nuovoForm()
            Dim i = ingressi(f)
            Dim unita = {f.lblIN1fineScala, f.lblIN2fineScala, f.lblIN3fineScala, f.lblIN4fineScala, f.lblIN5fineScala, f.lblIN6fineScala, f.lblIN7fineScala, f.lblIN8fineScala}
            For n = 0 To 7
                i.iniz(n).Value = -5
                i.tipo(n).SelectedIndex = 1
                Assert.Equal("mA", unita(n).Text)
                ' A start of -5 is valid in V but clamps to 0 under the mA range of 0..20.
                Assert.Equal({0D, 20D, 0D}, {i.fine(n).Minimum, i.fine(n).Maximum, i.iniz(n).Value})
                i.fine(n).Value = 15
                i.tipo(n).SelectedIndex = 0
                Assert.Equal("V", unita(n).Text)
                ' Back in V, the mA end of 15 exceeds 10 and clamps to 10.
                Assert.Equal({-10D, 10D, 10D}, {i.iniz(n).Minimum, i.iniz(n).Maximum, i.fine(n).Value})
                i.tipo(n).SelectedIndex = 1
                ' Returning to mA restores 15, so each type keeps its own value.
                Assert.Equal(15D, i.fine(n).Value)
            Next
        End Using
    End Sub

    <Fact>
    Sub ScalaIngresso_memorizzaEPortaInizioAllaFine()
        Using f = nuovoForm()
            Dim i = ingressi(f)
            For n = 0 To 7
                i.iniz(n).Value = 1.5
                i.fine(n).Value = 4
                Assert.Equal({1.5, 4}, {f.getCfg()(n, 1), f.getCfg()(n, 2)})
                i.fine(n).Value = 2
                i.iniz(n).Value = 5
                i.tipo(n).SelectedIndex = 1
                ' The start of 5 is above the end of 2, and after the type change both read 2.
                Assert.Equal({2D, 2D}, {i.iniz(n).Value, i.fine(n).Value})
            Next
        End Using
    End Sub

    <Fact>
    Sub RegoleTipo_changeToMAPrimaDiCheckLimit_tipoIgnotoNascondeIlGruppo()
        Using f = nuovoForm()
            Dim c = f.getCfg()
            c(0, 1) = 3
            c(0, 2) = -2
            f.setCfg(c)
            f.cmbIN1tipo.SelectedIndex = 1
            ' A start of 3 and an end of -2 become 0 and 0. The end clamps to the mA minimum
            ' first, then the start is brought down to that end.
            Assert.Equal({0.0, 0.0}, {f.getCfg()(0, 1), f.getCfg()(0, 2)})
            f.tabControl.SelectedTab = f.TabPage2
            ' The group box counts as visible only while its page is selected, so the page is
            ' selected first.
            Assert.True(f.gbIN1.Visible)
            f.cmbIN1tipo.SelectedIndex = -1
            Assert.False(f.gbIN1.Visible)
        End Using
    End Sub
End Class
