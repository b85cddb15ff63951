Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ' Variabili di scala
    Dim inVinizioScala() As Double
    ''' <summary>
    ''' End-of-scale values; index n is input n+1, as for inVinizioScala. Both arrays need eight
    ''' entries before any setStato or handler runs, or indexing fails.
    ''' </summary>
    Dim inVfineScala() As Double

    ''' <summary>
    ''' While False, every SelectedIndexChanged and ValueChanged handler exits at once. Its default
    ''' is False, so the handlers do nothing until a setStato call has finished once.
    ''' </summary>
    Dim enChange As Boolean

    Private components As System.ComponentModel.IContainer

    Private Sub setStato3()
        ' Changing Minimum, Maximum or Value below raises ValueChanged. Without this guard the
        ' handler would copy half-updated controls into the arrays. For example, after the start
        ' control is set, the end control still holds its value from the old range, and that value
        ' would overwrite inVfineScala.
        enChange = False
        ' SelectedIndex 0 means volts and 1 means milliamps. Any other index, including -1 with
        ' nothing selected, hides the group box.
        If cmbIN1tipo.SelectedIndex = 0 Then
            lblIN1inizioScala.Text = "V"
            lblIN1fineScala.Text = "V"
            ' The limits must be set before Value. NumericUpDown.Value throws
            ' ArgumentOutOfRangeException for a value outside Minimum..Maximum, and getRangeValue
            ' clamps against whichever limits are current.
            numIN1inizioScala.Minimum = -10.0
            numIN1inizioScala.Maximum = 10.0
            ' Only the control gets the clamped value; the stored value is left as it is. For
            ' example, 15 stored from the mA range shows as 10 here.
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
        ' Handlers are re-enabled only after both inputs of the pair are fully updated.
        enChange = True
    End Sub

    ''' <summary>
    ''' Same steps as setStato3, for inputs 3 and 4 (array indices 2 and 3).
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
    ''' Clamps val into ctrl's current Minimum..Maximum. For example, with -10..10, a val of -12.5
    ''' gives -10 and 4.2 gives 4.2. The result is boxed as Object, and assigning it to Value
    ''' converts it to Decimal.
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
    ''' Same steps as setStato3, for inputs 5 and 6 (array indices 4 and 5).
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
    ''' Same steps as setStato3, for inputs 7 and 8 (array indices 6 and 7).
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
    ''' Raises negative stored values to 0 for the 0–20 mA range. The upper end needs no work, since
    ''' values from ±10 V are never above 20.
    ''' </summary>
    Private Sub changeToMA(ind As Integer)
        If inVinizioScala(ind) < 0.0 Then inVinizioScala(ind) = 0.0
        If inVfineScala(ind) < 0.0 Then inVfineScala(ind) = 0.0
    End Sub

    ''' <summary>
    ''' Keeps start &lt;= end by pulling the start down to the end; the end is never raised. For
    ''' example, start 5 and end 2 become start 2 and end 2. Only the arrays change here.
    ''' </summary>
    Private Sub checkLimit(ind As Integer)
        If inVinizioScala(ind) > inVfineScala(ind) Then
            inVinizioScala(ind) = inVfineScala(ind)
        End If
    End Sub

    ''' <summary>
    ''' The arrays are corrected first, then setStato3 rebuilds the controls from them. Reversing
    ''' the order would show values that are not yet clamped or ordered.
    ''' </summary>
    Private Sub cmbIN1tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIN1tipo.SelectedIndexChanged
        If Not enChange Then Exit Sub
        ' This must come before checkLimit, because clamping negatives can break the order. For
        ' example, start 3 and end -2 become start 3 and end 0, and checkLimit then sets the start
        ' to 0. Switching to volts needs no step, since 0..20 is only clamped when shown.
        If cmbIN1tipo.SelectedIndex = 1 Then changeToMA(0)

        checkLimit(0)

        setStato3()
    End Sub

    ''' <summary>
    ''' One handler serves both the start and end controls, so both are read on every change. This
    ''' keeps the pair consistent whichever control fired.
    ''' </summary>
    Private Sub numIN1inizioScala_ValueChanged(sender As Object, e As EventArgs) Handles numIN1inizioScala.ValueChanged, numIN1fineScala.ValueChanged
        If Not enChange Then Exit Sub
        inVinizioScala(0) = numIN1inizioScala.Value
        inVfineScala(0) = numIN1fineScala.Value

        ' Runs after both reads, so the comparison uses the pair as it is now shown.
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
    ''' Line through (x, vx) and (y, vy). pend is the slope times 1000, and qx is the value at 0
    ''' times 1000. The result is Int(qx). For example, x=1, vx=3, y=3, vy=7 gives pend 2000, qx
    ''' 3000 - 2000 = 1000, and a result of 1000.
    ''' </summary>
    Private Function scaleBegin(vy As Integer, vx As Integer, y As Integer, x As Integer) As Integer
        Dim pend As Double
        ' "/" divides as Double, so an odd difference is not truncated. y must differ from x.
        ' Otherwise the division yields infinity or NaN, and the conversion to Integer on return
        ' throws OverflowException.
        pend = ((vy - vx) / (y - x)) * 1000
        Dim qx = (1000 * vx) - (pend * x)
        ' Int rounds toward negative infinity, so -2.5 becomes -3, not -2. The Double result is
        ' then converted to the Integer return type.
        Return Int(qx)
    End Function

    ''' <summary>
    ''' Same line as scaleBegin, evaluated at 10000 and times 1000. With the scaleBegin example,
    ''' this is 2000 * 10000 + 1000 = 20001000.
    ''' </summary>
    Private Function scaleEnd(vy As Integer, vx As Integer, y As Integer, x As Integer) As Integer
        Dim pend As Double
        pend = ((vy - vx) / (y - x)) * 1000
        Dim qx = (1000 * vx) - (pend * x)
        ' pend * 10000 grows quickly. A slope above about 214 puts the result beyond the Integer
        ' range, and the conversion on return throws OverflowException.
        Return Int(pend * 10000 + qx)
    End Function

    Private Sub HelpToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        showHelp()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
