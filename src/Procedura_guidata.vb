' Runs a wizard for an instrument with eight analog inputs reached over Modbus on a serial port:
' it finds the instrument, builds a configuration by hand, from a file or from the instrument,
' sends it to one or many addresses, and reads live values for a test. Each input's scale start
' and end live in two arrays indexed 0-7. The setStato methods copy them onto the NumericUpDown
' controls two inputs at a time, and the ValueChanged and SelectedIndexChanged handlers copy user
' edits back. The shared flag enChange is cleared whenever code writes to those controls, so the
' handlers ignore the events this causes. getCfg and setCfg turn the form into a 9 by 5 table and
' back, and the reset, file and instrument paths all go through that table, with file and
' instrument jobs run inside esegui, whose result decides whether the wizard moves to the next
' tab.
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ' Variabili di scala
    Dim inVinizioScala() As Double
    ''' <summary>
    ''' Both arrays get eight entries, one per input, in the Load handler, so nothing may touch them
    ''' before it runs; an entry holds the value as entered in V or mA, and checkLimit keeps start
    ''' not above end.
    ''' </summary>
    Dim inVfineScala() As Double

    ''' <summary>
    ''' False while code itself writes to the input and protocol controls; every handler that copies
    ''' controls into the arrays or reacts to a selection exits at once while it is False. Each
    ''' setStato method leaves it True at its end.
    ''' </summary>
    Dim enChange As Boolean

    ''' <summary>
    ''' Container of designer components, disposed in Dispose when it is not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fits the controls of inputs 1 and 2 to their type: index 0 gives a V range of -10..10, index
    ''' 1 an mA range of 0..20, and any other index, -1 for no selection included, hides the input's
    ''' group. Stored scale values are clamped into the new range for display only; the arrays are
    ''' left as they are. enChange is cleared first because changing Minimum or Maximum can move
    ''' Value and raise ValueChanged, whose handler would otherwise copy half-updated control values
    ''' back into the arrays.
    ''' </summary>
    Private Sub setStato3()
        enChange = False
        If cmbIN1tipo.SelectedIndex = 0 Then
            lblIN1inizioScala.Text = "V"
            lblIN1fineScala.Text = "V"
            ' Minimum is set before Maximum; on a switch from mA to V, Maximum 10 pulls a
            ' displayed 15 down to 10 before the stored value is clamped and reapplied.
            numIN1inizioScala.Minimum = -10.0
            numIN1inizioScala.Maximum = 10.0
            numIN1inizioScala.Value = getRangeValue(inVinizioScala(0), numIN1inizioScala)
            numIN1fineScala.Minimum = -10.0
            numIN1fineScala.Maximum = 10.0
            numIN1fineScala.Value = getRangeValue(inVfineScala(0), numIN1fineScala)
            gbIN1.Visible = True
        ElseIf cmbIN1tipo.SelectedIndex = 1 Then
            lblIN1inizioScala.Text = "mA"
            lblIN1fineScala.Text = "mA"
            numIN1inizioScala.Minimum = 0.0
            numIN1inizioScala.Maximum = 20.0
            numIN1inizioScala.Value = getRangeValue(inVinizioScala(0), numIN1inizioScala)
            numIN1fineScala.Minimum = 0.0
            numIN1fineScala.Maximum = 20.0
            numIN1fineScala.Value = getRangeValue(inVfineScala(0), numIN1fineScala)
            gbIN1.Visible = True
        Else
            gbIN1.Visible = False
        End If
        If cmbIN2tipo.SelectedIndex = 0 Then
            lblIN2inizioScala.Text = "V"
            lblIN2fineScala.Text = "V"
            numIN2inizioScala.Minimum = -10.0
            numIN2inizioScala.Maximum = 10.0
            numIN2inizioScala.Value = getRangeValue(inVinizioScala(1), numIN2inizioScala)
            numIN2fineScala.Minimum = -10.0
            numIN2fineScala.Maximum = 10.0
            numIN2fineScala.Value = getRangeValue(inVfineScala(1), numIN2fineScala)
            gbIN2.Visible = True
        ElseIf cmbIN2tipo.SelectedIndex = 1 Then
            lblIN2inizioScala.Text = "mA"
            lblIN2fineScala.Text = "mA"
            numIN2inizioScala.Minimum = 0.0
            numIN2inizioScala.Maximum = 20.0
            numIN2inizioScala.Value = getRangeValue(inVinizioScala(1), numIN2inizioScala)
            numIN2fineScala.Minimum = 0.0
            numIN2fineScala.Maximum = 20.0
            numIN2fineScala.Value = getRangeValue(inVfineScala(1), numIN2fineScala)
            gbIN2.Visible = True
        Else
            gbIN2.Visible = False
        End If
        enChange = True
    End Sub

    ''' <summary>
    ''' Same as setStato3 for inputs 3 and 4, array indexes 2 and 3.
    ''' </summary>
    Private Sub setStato4()
        enChange = False
        If cmbIN3tipo.SelectedIndex = 0 Then
            lblIN3inizioScala.Text = "V"
            lblIN3fineScala.Text = "V"
            numIN3inizioScala.Minimum = -10.0
            numIN3inizioScala.Maximum = 10.0
            numIN3inizioScala.Value = getRangeValue(inVinizioScala(2), numIN3inizioScala)
            numIN3fineScala.Minimum = -10.0
            numIN3fineScala.Maximum = 10.0
            numIN3fineScala.Value = getRangeValue(inVfineScala(2), numIN3fineScala)
            gbIN3.Visible = True
        ElseIf cmbIN3tipo.SelectedIndex = 1 Then
            lblIN3inizioScala.Text = "mA"
            lblIN3fineScala.Text = "mA"
            numIN3inizioScala.Minimum = 0.0
            numIN3inizioScala.Maximum = 20.0
            numIN3inizioScala.Value = getRangeValue(inVinizioScala(2), numIN3inizioScala)
            numIN3fineScala.Minimum = 0.0
            numIN3fineScala.Maximum = 20.0
            numIN3fineScala.Value = getRangeValue(inVfineScala(2), numIN3fineScala)
            gbIN3.Visible = True
        Else
            gbIN3.Visible = False
        End If
        If cmbIN4tipo.SelectedIndex = 0 Then
            lblIN4inizioScala.Text = "V"
            lblIN4fineScala.Text = "V"
            numIN4inizioScala.Minimum = -10.0
            numIN4inizioScala.Maximum = 10.0
            numIN4inizioScala.Value = getRangeValue(inVinizioScala(3), numIN4inizioScala)
            numIN4fineScala.Minimum = -10.0
            numIN4fineScala.Maximum = 10.0
            numIN4fineScala.Value = getRangeValue(inVfineScala(3), numIN4fineScala)
            gbIN4.Visible = True
        ElseIf cmbIN4tipo.SelectedIndex = 1 Then
            lblIN4inizioScala.Text = "mA"
            lblIN4fineScala.Text = "mA"
            numIN4inizioScala.Minimum = 0.0
            numIN4inizioScala.Maximum = 20.0
            numIN4inizioScala.Value = getRangeValue(inVinizioScala(3), numIN4inizioScala)
            numIN4fineScala.Minimum = 0.0
            numIN4fineScala.Maximum = 20.0
            numIN4fineScala.Value = getRangeValue(inVfineScala(3), numIN4fineScala)
            gbIN4.Visible = True
        Else
            gbIN4.Visible = False
        End If
        enChange = True
    End Sub

    ''' <summary>
    ''' Clamps val into the control's Minimum..Maximum so that assigning the result to Value cannot
    ''' raise ArgumentOutOfRangeException. The result is Object because it is either a Decimal bound
    ''' or the Double val; the assignment to Value converts it. With an mA range of 0..20, 25 gives
    ''' 20, -3 gives 0 and 4 gives 4.
    ''' </summary>
    Private Function getRangeValue(val As Double, ctrl As NumericUpDown) As Object
        If val > ctrl.Maximum Then
            Return ctrl.Maximum
        ElseIf val < ctrl.Minimum Then
            Return ctrl.Minimum
        End If
        Return val
    End Function

    ''' <summary>
    ''' Same as setStato3 for inputs 5 and 6, array indexes 4 and 5.
    ''' </summary>
    Private Sub setStato5()
        enChange = False
        If cmbIN5tipo.SelectedIndex = 0 Then
            lblIN5inizioScala.Text = "V"
            lblIN5fineScala.Text = "V"
            numIN5inizioScala.Minimum = -10.0
            numIN5inizioScala.Maximum = 10.0
            numIN5inizioScala.Value = getRangeValue(inVinizioScala(4), numIN5inizioScala)
            numIN5fineScala.Minimum = -10.0
            numIN5fineScala.Maximum = 10.0
            numIN5fineScala.Value = getRangeValue(inVfineScala(4), numIN5fineScala)
            gbIN5.Visible = True
        ElseIf cmbIN5tipo.SelectedIndex = 1 Then
            lblIN5inizioScala.Text = "mA"
            lblIN5fineScala.Text = "mA"
            numIN5inizioScala.Minimum = 0.0
            numIN5inizioScala.Maximum = 20.0
            numIN5inizioScala.Value = getRangeValue(inVinizioScala(4), numIN5inizioScala)
            numIN5fineScala.Minimum = 0.0
            numIN5fineScala.Maximum = 20.0
            numIN5fineScala.Value = getRangeValue(inVfineScala(4), numIN5fineScala)
            gbIN5.Visible = True
        Else
            gbIN5.Visible = False
        End If
        If cmbIN6tipo.SelectedIndex = 0 Then
            lblIN6inizioScala.Text = "V"
            lblIN6fineScala.Text = "V"
            numIN6inizioScala.Minimum = -10.0
            numIN6inizioScala.Maximum = 10.0
            numIN6inizioScala.Value = getRangeValue(inVinizioScala(5), numIN6inizioScala)
            numIN6fineScala.Minimum = -10.0
            numIN6fineScala.Maximum = 10.0
            numIN6fineScala.Value = getRangeValue(inVfineScala(5), numIN6fineScala)
            gbIN6.Visible = True
        ElseIf cmbIN6tipo.SelectedIndex = 1 Then
            lblIN6inizioScala.Text = "mA"
            lblIN6fineScala.Text = "mA"
            numIN6inizioScala.Minimum = 0.0
            numIN6inizioScala.Maximum = 20.0
            numIN6inizioScala.Value = getRangeValue(inVinizioScala(5), numIN6inizioScala)
            numIN6fineScala.Minimum = 0.0
            numIN6fineScala.Maximum = 20.0
            numIN6fineScala.Value = getRangeValue(inVfineScala(5), numIN6fineScala)
            gbIN6.Visible = True
        Else
            gbIN6.Visible = False
        End If
        enChange = True
    End Sub

    ''' <summary>
    ''' Same as setStato3 for inputs 7 and 8, array indexes 6 and 7.
    ''' </summary>
    Private Sub setStato13()
        enChange = False

        If cmbIN7tipo.SelectedIndex = 0 Then
            lblIN7inizioScala.Text = "V"
            lblIN7fineScala.Text = "V"
            numIN7inizioScala.Minimum = -10.0
            numIN7inizioScala.Maximum = 10.0
            numIN7inizioScala.Value = getRangeValue(inVinizioScala(6), numIN7inizioScala)
            numIN7fineScala.Minimum = -10.0
            numIN7fineScala.Maximum = 10.0
            numIN7fineScala.Value = getRangeValue(inVfineScala(6), numIN7fineScala)
            gbIN7.Visible = True
        ElseIf cmbIN7tipo.SelectedIndex = 1 Then
            lblIN7inizioScala.Text = "mA"
            lblIN7fineScala.Text = "mA"
            numIN7inizioScala.Minimum = 0.0
            numIN7inizioScala.Maximum = 20.0
            numIN7inizioScala.Value = getRangeValue(inVinizioScala(6), numIN7inizioScala)
            numIN7fineScala.Minimum = 0.0
            numIN7fineScala.Maximum = 20.0
            numIN7fineScala.Value = getRangeValue(inVfineScala(6), numIN7fineScala)
            gbIN7.Visible = True
        Else
            gbIN7.Visible = False
        End If

        If cmbIN8tipo.SelectedIndex = 0 Then
            lblIN8inizioScala.Text = "V"
            lblIN8fineScala.Text = "V"
            numIN8inizioScala.Minimum = -10.0
            numIN8inizioScala.Maximum = 10.0
            numIN8inizioScala.Value = getRangeValue(inVinizioScala(7), numIN8inizioScala)
            numIN8fineScala.Minimum = -10.0
            numIN8fineScala.Maximum = 10.0
            numIN8fineScala.Value = getRangeValue(inVfineScala(7), numIN8fineScala)
            gbIN8.Visible = True
        ElseIf cmbIN8tipo.SelectedIndex = 1 Then
            lblIN8inizioScala.Text = "mA"
            lblIN8fineScala.Text = "mA"
            numIN8inizioScala.Minimum = 0.0
            numIN8inizioScala.Maximum = 20.0
            numIN8inizioScala.Value = getRangeValue(inVinizioScala(7), numIN8inizioScala)
            numIN8fineScala.Minimum = 0.0
            numIN8fineScala.Maximum = 20.0
            numIN8fineScala.Value = getRangeValue(inVfineScala(7), numIN8fineScala)
            gbIN8.Visible = True
        Else
            gbIN8.Visible = False
        End If

        enChange = True
    End Sub

    ''' <summary>
    ''' Raises negative scale values of input ind + 1 to 0, the bottom of the mA range, so a start
    ''' of -5 becomes 0 when the input turns to mA. Values above 20 are left for setStato to clamp
    ''' on display.
    ''' </summary>
    Private Sub changeToMA(ind As Integer)
        If inVinizioScala(ind) < 0.0 Then inVinizioScala(ind) = 0.0
        If inVfineScala(ind) < 0.0 Then inVfineScala(ind) = 0.0
    End Sub

    ''' <summary>
    ''' Keeps the start of scale not above the end by lowering the start: start 8 and end 3 become 3
    ''' and 3. It changes only the arrays; the controls show the change at the next setStato call.
    ''' </summary>
    Private Sub checkLimit(ind As Integer)
        If inVinizioScala(ind) > inVfineScala(ind) Then
            inVinizioScala(ind) = inVfineScala(ind)
        End If
    End Sub

    ''' <summary>
    ''' Type change of input 1: on a switch to mA negative values go to 0 first, then start is held
    ''' at or below end, and only then setStato3 redraws inputs 1 and 2 from the corrected arrays.
    ''' The handlers of inputs 2-8 keep the same order with their own array index and setStato
    ''' method.
    ''' </summary>
    Private Sub cmbIN1tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN1tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        If cmbIN1tipo.SelectedIndex = 1 Then changeToMA(0)

        checkLimit(0)

        setStato3()
    End Sub

    ''' <summary>
    ''' One handler serves both scale controls of input 1 and reads both each time, so the pair in
    ''' the arrays always comes from the same moment; the handlers of inputs 2-8 do the same for
    ''' their index.
    ''' </summary>
    Private Sub numIN1inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN1inizioScala.ValueChanged, numIN1fineScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(0) = numIN1inizioScala.Value
        inVfineScala(0) = numIN1fineScala.Value

        checkLimit(0)
    End Sub

    Private Sub cmbIN2tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN2tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        If cmbIN2tipo.SelectedIndex = 1 Then changeToMA(1)

        checkLimit(1)

        setStato3()
    End Sub

    Private Sub numIN2inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN2fineScala.ValueChanged, numIN2inizioScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(1) = numIN2inizioScala.Value
        inVfineScala(1) = numIN2fineScala.Value

        checkLimit(1)
    End Sub

    Private Sub cmbIN3tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN3tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        If cmbIN3tipo.SelectedIndex = 1 Then changeToMA(2)

        checkLimit(2)

        setStato4()
    End Sub

    Private Sub numIN3inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN3fineScala.ValueChanged, numIN3inizioScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(2) = numIN3inizioScala.Value
        inVfineScala(2) = numIN3fineScala.Value

        checkLimit(2)
    End Sub

    Private Sub cmbIN4tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN4tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        If cmbIN4tipo.SelectedIndex = 1 Then changeToMA(3)

        checkLimit(3)

        setStato4()
    End Sub

    Private Sub numIN4inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN4fineScala.ValueChanged, numIN4inizioScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(3) = numIN4inizioScala.Value
        inVfineScala(3) = numIN4fineScala.Value

        checkLimit(3)
    End Sub

    Private Sub cmbIN5tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN5tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        If cmbIN5tipo.SelectedIndex = 1 Then changeToMA(4)

        checkLimit(4)

        setStato5()
    End Sub

    Private Sub numIN5inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN5fineScala.ValueChanged, numIN5inizioScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(4) = numIN5inizioScala.Value
        inVfineScala(4) = numIN5fineScala.Value

        checkLimit(4)
    End Sub

    Private Sub cmbIN6tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN6tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        If cmbIN6tipo.SelectedIndex = 1 Then changeToMA(5)

        checkLimit(5)

        setStato5()
    End Sub

    Private Sub numIN6inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN6fineScala.ValueChanged, numIN6inizioScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(5) = numIN6inizioScala.Value
        inVfineScala(5) = numIN6fineScala.Value

        checkLimit(5)
    End Sub

    Private Sub cmbIN7tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN7tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        If cmbIN7tipo.SelectedIndex = 1 Then changeToMA(6)

        checkLimit(6)

        setStato13()
    End Sub

    Private Sub numIN7inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN7fineScala.ValueChanged, numIN7inizioScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(6) = numIN7inizioScala.Value
        inVfineScala(6) = numIN7fineScala.Value

        checkLimit(6)
    End Sub

    Private Sub cmbIN8tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN8tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        If cmbIN8tipo.SelectedIndex = 1 Then changeToMA(7)

        checkLimit(7)

        setStato13()
    End Sub

    Private Sub numIN8inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN8fineScala.ValueChanged, numIN8inizioScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(7) = numIN8inizioScala.Value
        inVfineScala(7) = numIN8fineScala.Value

        checkLimit(7)
    End Sub

    ''' <summary>
    ''' Takes the line through (x, vx) and (y, vy), where inviaStrum passes scale start and end
    ''' times 1000 as x and y and low and high as vx and vy, and returns 1000 times its value at 0;
    ''' pend is 1000 times the slope. Start 0, end 10, low 0, high 10000: x 0, y 10000, pend 1000,
    ''' result 0. Start 2, end 10, low 0, high 8000: x 2000, y 10000, pend 1000, qx = 0 - 1000 *
    ''' 2000 = -2000000.
    ''' </summary>
    Private Function scaleBegin(vy As Integer, vx As Integer, y As Integer, x As Integer) As Integer
        Dim pend As Double
        ' With y equal to x, that is start equal to end, the Double division gives an infinite or
        ' NaN slope and converting the result to Integer raises an OverflowException, which
        ' reaches esegui through inviaStrum.
        pend = ((vy - vx) / (y - x)) * 1000
        Dim qx = (1000 * vx) - (pend * x)
        ' Int rounds down, so -1500.5 becomes -1501, not -1500.
        Return Int(qx)
    End Function

    ''' <summary>
    ''' The same line as scaleBegin, evaluated at x = 10000 and scaled by 1000 as pend * 10000 + qx.
    ''' Start 0, end 10, low 0, high 10000 gives 10000000; start 2, end 10, low 0, high 8000 gives
    ''' 10000000 - 2000000 = 8000000. A line whose result exceeds the Integer range raises an
    ''' OverflowException on return.
    ''' </summary>
    Private Function scaleEnd(vy As Integer, vx As Integer, y As Integer, x As Integer) As Integer
        Dim pend As Double
        pend = ((vy - vx) / (y - x)) * 1000
        Dim qx = (1000 * vx) - (pend * x)
        Return Int(pend * 10000 + qx)
    End Function

    Private Sub HelpToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem1.Click
        showHelp()
    End Sub

    Private Sub showHelp()
        MsgBox("1. Connection: choose the port, then search the instrument automatically, or by baud, parity and address, or go on offline." & vbCrLf &
               "2. Menu: start a new configuration, modify one loaded from the instrument or a file, or test the instrument." & vbCrLf &
               "3. IN1-IN8: the type of each input (V or mA), its scale start and end, and the values shown at start and end." & vbCrLf &
               "4. Protocol: On changes the instrument's address, baud, parity and response delay when the configuration is sent." & vbCrLf &
               "5. Send: write the configuration to the instrument, then save it to a file." & vbCrLf &
               "6. Several instruments: send the configuration to a range of addresses, or clone it to one." & vbCrLf &
               "7. Test: read the value and the fault of each input.", MsgBoxStyle.Information, "Help")
    End Sub

    ' Controls of each input; index n is input n+1, as in the scale arrays.
    Private cmbINtipo() As ComboBox
    Private numINlow(), numINhigh() As NumericUpDown

    ' Set by btnStopRicAut to end the automatic search.
    Private stopRicerca As Boolean

    ' Register factor of each input column of getCfg: scale start and end go in mV or uA.
    Private ReadOnly fattore As Double() = {1, 1000, 1000, 1, 1}

    ''' <summary>
    ''' The scale arrays and the per-input control arrays must exist before nuovaCfg, because setCfg
    ''' reads all of them; the baud and parity combos get an index here so apri has a selection from
    ''' the start.
    ''' </summary>
    Private Sub Procedura_guidata_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ReDim with 7 gives indexes 0 to 7, one per input.
        ReDim inVinizioScala(7)
        ReDim inVfineScala(7)
        cmbINtipo = {cmbIN1tipo, cmbIN2tipo, cmbIN3tipo, cmbIN4tipo, cmbIN5tipo, cmbIN6tipo, cmbIN7tipo, cmbIN8tipo}
        numINlow = {numIN1low, numIN2low, numIN3low, numIN4low, numIN5low, numIN6low, numIN7low, numIN8low}
        numINhigh = {numIN1convHigh, numIN2high, numIN3high, numIN4high, numIN5high, numIN6high, numIN7high, numIN8high}
        ' The port list is filled once, here, from the ports present when the form loads.
        cmbModbusCom.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        cmbModbusBaud.SelectedIndex = 1
        cmbModbusParity.SelectedIndex = 0
        nuovaCfg()
    End Sub

    ''' <summary>
    ''' The configuration as rows of five numbers: rows 0-7 are the inputs (type index, scale start,
    ''' scale end, low, high), row 8 the protocol (cmbMBon index, address, baud index, parity index,
    ''' response delay in ms).
    ''' </summary>
    Friend Function getCfg() As Double(,)
        ' Nine rows of five. The scale columns come from the arrays, not the controls, so a value
        ' clamped only on screen is returned as stored; a type combo with no selection gives -1.
        Dim c(8, 4) As Double
        For i = 0 To 7
            c(i, 0) = cmbINtipo(i).SelectedIndex
            c(i, 1) = inVinizioScala(i)
            c(i, 2) = inVfineScala(i)
            c(i, 3) = numINlow(i).Value
            c(i, 4) = numINhigh(i).Value
        Next
        c(8, 0) = cmbMBon.SelectedIndex
        c(8, 1) = NumericUpDownModbusNewAddr.Value
        c(8, 2) = ComboBoxNewBaud.SelectedIndex
        c(8, 3) = ComboBoxNewParity.SelectedIndex
        c(8, 4) = NumericUpDownModbusDelayResponse.Value
        Return c
    End Function

    ''' <summary>Shows the configuration c, rows as in getCfg, on the input and protocol pages.</summary>
    Friend Sub setCfg(c As Double(,))
        ' Clearing enChange keeps the type and value handlers quiet while rows are written;
        ' otherwise setting a type combo would run setStato and copy the controls' old values over
        ' the arrays. Each low, high, address and delay value must lie within its control's
        ' Minimum and Maximum, and each index within its combo's items or be -1, or the assignment
        ' raises an exception.
        enChange = False
        For i = 0 To 7
            cmbINtipo(i).SelectedIndex = c(i, 0)
            ' Scale values go straight into the arrays; the setStato calls below copy them onto
            ' the controls within their type's range.
            inVinizioScala(i) = c(i, 1)
            inVfineScala(i) = c(i, 2)
            numINlow(i).Value = c(i, 3)
            numINhigh(i).Value = c(i, 4)
        Next
        NumericUpDownModbusNewAddr.Value = c(8, 1)
        ComboBoxNewBaud.SelectedIndex = c(8, 2)
        ComboBoxNewParity.SelectedIndex = c(8, 3)
        NumericUpDownModbusDelayResponse.Value = c(8, 4)
        ' Each setStato call sets enChange back True at its end and the next one clears it again,
        ' so it stays True only after setStato13.
        setStato3()
        setStato4()
        setStato5()
        setStato13()
        ' Set after the setStato calls, so that enChange lets its handler run.
        cmbMBon.SelectedIndex = c(8, 0)
    End Sub

    ''' <summary>
    ''' New configuration: every input V, 0..10, low 0, high 10000; protocol Off, address 1, 9600,
    ''' None, delay 0.
    ''' </summary>
    Friend Sub nuovaCfg()
        ' The table is built fresh and passed through setCfg, so a reset takes the same path as
        ' loading a file or reading the instrument.
        Dim c(8, 4) As Double
        For i = 0 To 7
            c(i, 2) = 10
            c(i, 4) = 10000
        Next
        c(8, 1) = 1
        ' Baud index 1, the same index the Load handler gives the connection's baud combo.
        c(8, 2) = 1
        setCfg(c)
    End Sub

    ''' <summary>
    ''' Loads a configuration file: a line for each row of getCfg, its five numbers split by ";" in
    ''' the invariant culture. A file that cannot be read or parsed raises an error before anything
    ''' changes.
    ''' </summary>
    Friend Sub caricaFile(nome As String)
        ' Only the first nine lines are used; a file with fewer raises IndexOutOfRangeException
        ' and extra lines are ignored. Values are parsed in the invariant culture, so 2.5 must be
        ' written with a point, as salvaFile writes it.
        Dim righe = IO.File.ReadAllLines(nome), c(8, 4) As Double
        For i = 0 To 8
            Dim v = righe(i).Split(";"c)
            ' A line with four or six fields stops the load, and the message carries its line
            ' number counted from 1, which esegui then shows.
            If v.Length <> 5 Then Throw New FormatException("Line " & (i + 1) & " of the file is broken")
            For k = 0 To 4
                c(i, k) = Double.Parse(v(k), Globalization.CultureInfo.InvariantCulture)
            Next
        Next
        setCfg(c)
    End Sub

    Friend Sub salvaFile(nome As String)
        Dim c = getCfg()
        ' Nine lines of five values joined by ";" in the invariant culture, the format caricaFile
        ' reads back; for the default configuration the first line is 0;0;10;0;10000 and the last
        ' 0;1;1;0;0.
        IO.File.WriteAllLines(nome, Enumerable.Range(0, 9).Select(Function(i) String.Join(";", Enumerable.Range(0, 5).Select(Function(k) c(i, k).ToString(Globalization.CultureInfo.InvariantCulture)))))
    End Sub

    ''' <summary>The port of the connection page, at its baud and parity.</summary>
    Private Function apri() As ModbusMaster
        ' Baud goes as the combo's text and parity by index: 0 None, 1 Even, 2 Odd; any other
        ' index, -1 included, raises IndexOutOfRangeException before a port is built. Every caller
        ' disposes the result with Using, so the port is released on errors too.
        Return New ModbusMaster(cmbModbusCom.Text, cmbModbusBaud.Text, {IO.Ports.Parity.None, IO.Ports.Parity.Even, IO.Ports.Parity.Odd}(cmbModbusParity.SelectedIndex))
    End Function

    ''' <summary>True when an instrument answers at the port, baud, parity and address chosen.</summary>
    Friend Function ricercaMan() As Boolean
        ' Any exception, from opening the port or from the read, counts as no answer, so a busy or
        ' missing port and a silent address look the same. One register at 0 is read only as a
        ' probe and its value is dropped.
        Try
            Using mb = apri()
                mb.ReadRegisters(numModbusAddr.Value, 0, 1)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Tries each address, then each baud, then each parity (address outermost) on the connection
    ''' controls, until an instrument answers there. False when none answered or on stop.
    ''' </summary>
    Friend Function ricercaAut() As Boolean
        ' Cleared on entry so a stop from an earlier search does not end this one.
        stopRicerca = False
        ' Modbus slave addresses run 1 to 247; at each, every baud and parity pair of the two
        ' combos is tried, so with b bauds and 3 parities a full sweep makes 247 * b * 3 probes.
        For addr = 1 To 247
            pBarRicercaAut.Value = addr
            numModbusAddr.Value = addr
            For baud = 0 To cmbModbusBaud.Items.Count - 1
                For parity = 0 To cmbModbusParity.Items.Count - 1
                    ' DoEvents lets the form paint and handle btnStopRicAut's click, whose flag is
                    ' checked right after.
                    Application.DoEvents()
                    If stopRicerca Then Return False
                    ' The loop drives the connection controls themselves because ricercaMan builds
                    ' its port from them; on success they are left at the answering settings,
                    ' which later reads and writes use.
                    cmbModbusBaud.SelectedIndex = baud
                    cmbModbusParity.SelectedIndex = parity
                    If ricercaMan() Then Return True
                Next
            Next
        Next
        Return False
    End Function

    ''' <summary>Reads the configuration from the instrument at the connection address.</summary>
    Friend Sub leggiStrum()
        ' Starts from the current configuration so that row 8 column 0, the cmbMBon index, which
        ' is not read from the instrument, keeps its value.
        Dim c = getCfg(), r, p As Integer()
        pBar2.Value = 0
        Using mb = apri()
            ' 40 registers from 0 hold the five input columns, column k of input i at 8 * k + i;
            ' four registers from 72 hold address, baud index, parity index and delay.
            r = mb.ReadRegisters(numModbusAddr.Value, 0, 40)
            pBar2.Value = 1
            p = mb.ReadRegisters(numModbusAddr.Value, 72, 4)
            pBar2.Value = 2
        End Using
        For i = 0 To 7
            For k = 0 To 4
                ' Input 1's scale end is r(16) divided by 1000, so 10000 becomes 10; type, low and
                ' high are taken as read.
                c(i, k) = r(8 * k + i) / fattore(k)
            Next
        Next
        For k = 1 To 4
            c(8, k) = p(k - 1)
        Next
        ' Both reads finish before setCfg, so a failed read leaves the form's configuration
        ' unchanged.
        setCfg(c)
    End Sub

    ''' <summary>
    ''' Writes the configuration to the instrument at addr: registers 0-71, then the protocol block
    ''' when protocollo is True, after which the connection follows the new address.
    ''' </summary>
    Friend Sub inviaStrum(addr As Integer, protocollo As Boolean)
        ' reg holds registers 0-71: 0-39 the five columns laid out as leggiStrum reads them, 40-55
        ' a pair per input from scaleBegin and 56-71 a pair per input from scaleEnd.
        Dim c = getCfg(), reg(71) As Integer
        For i = 0 To 7
            For k = 0 To 4
                ' The Double product is rounded to the nearest Integer on assignment, halves to
                ' even, so a scale end of 10 goes as 10000 and a low of 2.5 as 2.
                reg(8 * k + i) = c(i, k) * fattore(k)
            Next
            ' Both functions take Integer parameters, so scale start and end times 1000 and low
            ' and high are rounded on the way in as well.
            Dim b = scaleBegin(c(i, 4), c(i, 3), c(i, 2) * 1000, c(i, 1) * 1000)
            Dim e = scaleEnd(c(i, 4), c(i, 3), c(i, 2) * 1000, c(i, 1) * 1000)
            ' An arithmetic shift gives the upper 16 bits with sign: -2000000 gives -31; the
            ' following register takes b as it stands.
            reg(40 + 2 * i) = b >> 16
            reg(41 + 2 * i) = b
            ' Same layout for the end value: 8000000 >> 16 gives 122.
            reg(56 + 2 * i) = e >> 16
            reg(57 + 2 * i) = e
        Next
        pBar3.Value = 0
        Using mb = apri()
            ' The configuration goes first, to the address the instrument still answers at; the
            ' protocol block, which may change that address, goes second.
            mb.WriteRegisters(addr, 0, reg)
            pBar3.Value = 1
            If protocollo Then
                mb.WriteRegisters(addr, 72, New Integer() {c(8, 1), c(8, 2), c(8, 3), c(8, 4)})
                ' Only the address control follows the new settings; the connection's baud and
                ' parity combos keep their values.
                numModbusAddr.Value = c(8, 1)
            End If
            pBar3.Value = 2
        End Using
    End Sub

    ''' <summary>
    ''' Writes the configuration, protocol block left out, to every address from da to a, and
    ''' returns those that did not answer.
    ''' </summary>
    Friend Function inviaMult(da As Integer, a As Integer) As String
        ' Only a TimeoutException marks an address as missing and moves on; any other error leaves
        ' the loop and reaches the caller.
        Dim mancanti As New List(Of Integer)
        ' From 5 to 7 gives three steps. With a below da the loop does not run, and a below da - 1
        ' makes Maximum negative, which ProgressBar rejects with ArgumentOutOfRangeException.
        pBarMult.Maximum = a - da + 1
        For addr = da To a
            Try
                ' protocollo False keeps each instrument's own address, baud and parity, so every
                ' address in the range is still reached with the same connection settings.
                inviaStrum(addr, False)
            Catch ex As TimeoutException
                mancanti.Add(addr)
            End Try
            pBarMult.Value = addr - da + 1
        Next
        Return String.Join(", ", mancanti)
    End Function

    ''' <summary>Reads each input's measured value and the status bits into the test page.</summary>
    Friend Sub leggiTest()
        ' Registers 100-115 hold a 32-bit value per input as upper then lower 16 bits, and
        ' register 116 holds the status bits: bit i for input i + 1 and bit 8 for pbErrInt.
        Dim r As Integer()
        pBarReading.Value = 0
        Using mb = apri()
            r = mb.ReadRegisters(numModbusAddr.Value, 100, 17)
        End Using
        pBarReading.Value = 1
        Dim txt = {txtIN1, txtIN2, txtIN3, txtIN4, txtIN5, txtIN6, txtIN7, txtIN8}
        Dim pb = {pbIN1fault, pbIN2fault, pbIN3fault, pbIN4fault, pbIN5fault, pbIN6fault, pbIN7fault, pbIN8fault, pbErrInt}
        For i = 0 To 8
            ' r(16) of 5, binary 101, shows the fault icons of inputs 1 and 3 and hides the rest.
            pb(i).Visible = ((r(16) >> i) And 1) = 1
            ' The lower register is masked to 16 bits before the Or so a sign-extended value
            ' cannot overwrite the upper half; upper 1 and lower 34464 give 100000, shown as 100.
            If i < 8 Then txt(i).Text = (r(2 * i) << 16 Or (r(2 * i + 1) And &HFFFF)) / 1000
        Next
    End Sub

    ''' <summary>Runs a file or instrument job; an error ends it with a message. True when it ran through.</summary>
    Private Function esegui(lavoro As Action) As Boolean
        ' Catches every exception, shows its message and returns False, so the caller stays on its
        ' tab.
        Try
            lavoro()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    Private Sub TabPage35_Click(sender As Object, e As EventArgs) Handles TabPage35.Click
        tabControl.SelectedTab = TabPage30
    End Sub

    Private Sub btnOffline_Click(sender As Object, e As EventArgs) Handles btnOffline.Click, ButtonTornaMenuCfg.Click
        tabControl.SelectedTab = TabPage27
    End Sub

    Private Sub btnRicercaMan_Click(sender As Object, e As EventArgs) Handles btnRicercaMan.Click
        If ricercaMan() Then
            tabControl.SelectedTab = TabPage27
        Else
            MsgBox("No instrument answered on " & cmbModbusCom.Text, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnRicercaAut_Click(sender As Object, e As EventArgs) Handles btnRicercaAut.Click
        ' The search page is shown first; the DoEvents inside ricercaAut lets it paint while the
        ' loop runs.
        tabControl.SelectedTab = TabPage31
        If ricercaAut() Then
            tabControl.SelectedTab = TabPage27
        Else
            ' A stop by the user returns to TabPage30 without a message.
            If Not stopRicerca Then MsgBox("No instrument answered on " & cmbModbusCom.Text, MsgBoxStyle.Exclamation)
            tabControl.SelectedTab = TabPage30
        End If
    End Sub

    Private Sub btnStopRicAut_Click(sender As Object, e As EventArgs) Handles btnStopRicAut.Click
        stopRicerca = True
    End Sub

    Private Sub btnNuovaCfg_Click(sender As Object, e As EventArgs) Handles btnNuovaCfg.Click
        nuovaCfg()
        tabControl.SelectedTab = TabPage2
    End Sub

    Private Sub btnModCfg_Click(sender As Object, e As EventArgs) Handles btnModCfg.Click
        tabControl.SelectedTab = TabPage28
    End Sub

    Private Sub btnLoadFile_Click(sender As Object, e As EventArgs) Handles btnLoadFile.Click
        Using dlg As New OpenFileDialog
            ' AndAlso skips loading when the dialog is cancelled, and the tab changes only when
            ' caricaFile ran without error.
            If dlg.ShowDialog() = DialogResult.OK AndAlso esegui(Sub() caricaFile(dlg.FileName)) Then tabControl.SelectedTab = TabPage2
        End Using
    End Sub

    Private Sub btnLoadStrum_Click(sender As Object, e As EventArgs) Handles btnLoadStrum.Click
        ' The tab changes only when both reads and setCfg ran without error.
        If esegui(AddressOf leggiStrum) Then tabControl.SelectedTab = TabPage2
    End Sub

    Private Sub cmbMBon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMBon.SelectedIndexChanged
        If Not enChange Then Exit Sub
        ' Index 0, or no selection, disables the protocol group.
        DratefenGroupBoxProtocol.Enabled = cmbMBon.SelectedIndex = 1
    End Sub

    Private Sub Btn_InviaCfg_Click(sender As Object, e As EventArgs) Handles Btn_InviaCfg.Click
        tabControl.SelectedTab = TabPage29
    End Sub

    Private Sub btnChangeCfg_Click(sender As Object, e As EventArgs) Handles btnChangeCfg.Click
        tabControl.SelectedTab = TabPage2
    End Sub

    Private Sub btnSendStrum_Click(sender As Object, e As EventArgs) Handles btnSendStrum.Click
        ' The protocol block goes with the configuration only when cmbMBon is at index 1; success
        ' leads to TabPage26.
        If esegui(Sub() inviaStrum(numModbusAddr.Value, cmbMBon.SelectedIndex = 1)) Then tabControl.SelectedTab = TabPage26
    End Sub

    Private Sub btnSaveCfgFile_Click(sender As Object, e As EventArgs) Handles btnSaveCfgFile.Click
        Using dlg As New SaveFileDialog
            ' esegui's result is not used here; an error shows its message and the dialog closes
            ' anyway.
            If dlg.ShowDialog() = DialogResult.OK Then esegui(Sub() salvaFile(dlg.FileName))
        End Using
    End Sub

    Private Sub btnSendMultipleStrum_Click(sender As Object, e As EventArgs) Handles btnSendMultipleStrum.Click, btn_sendClone.Click
        ' The clone button sends to numAddrSendMult alone, since da then equals the end; the other
        ' button covers numModbusAddr through numAddrSendMult. mancanti is set inside the lambda
        ' and read after esegui returns.
        Dim da = If(sender Is btn_sendClone, numAddrSendMult.Value, numModbusAddr.Value), mancanti = ""
        ' From 1 to 5 with 3 and 5 silent, the message reads No answer from address 3, 5; on any
        ' other error esegui has already shown it and nothing more appears.
        If esegui(Sub() mancanti = inviaMult(da, numAddrSendMult.Value)) Then MsgBox(If(mancanti = "", "Configuration sent", "No answer from address " & mancanti))
    End Sub

    Private Sub btnTestCfg_Click(sender As Object, e As EventArgs) Handles btnTestCfg.Click
        ' The test page is shown before the read, so it stays open even when esegui reports an
        ' error.
        tabControl.SelectedTab = TabPage33
        esegui(AddressOf leggiTest)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no components, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
