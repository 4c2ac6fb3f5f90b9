' Keeps the fault-value controls of eight analog inputs in step with the array inVfault and with
' the unit, type and fault combo boxes, in the pairs IN1–IN2, IN3–IN4, IN5–IN6 and IN7–IN8. A
' change in any combo box of a pair calls that pair's setStato routine. The routine sets the unit
' labels, the numeric limits and decimals, and loads the stored values from inVfault into the
' numeric boxes. It then shows or hides the pair's fault controls. A change in either numeric box
' of a pair copies both boxes back into inVfault, and the shared flag enChange is False while a
' setStato routine runs, so the controls it moves neither write back nor start another refresh.
Imports System.ComponentModel
Imports System.Runtime.InteropServices


Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

#Region "Gestione_grafica"
    

    ''' <summary>
    ''' Refreshes IN1 and IN2 from cmbIN12unit, cmbIN1tipo, cmbIN2tipo, cmbIN1fault and cmbIN2fault,
    ''' reading inVfault(0) and inVfault(1). enChange is cleared first because setting Minimum,
    ''' Maximum and Value below can raise ValueChanged, and the handler would otherwise copy
    ''' half-set values into inVfault.
    ''' </summary>
    Private Sub setStato3()
        'Richiamata quando un ingresso analogico viene settato su thermocouple
        'in base alle impostazioni scelte 
        enChange = False

        ' Unit index 0 selects °C with one decimal; any other index selects mV, whose limits are
        ' ten times smaller, with two decimals.
        If cmbIN12unit.SelectedIndex = 0 Then
            'sono in centigradi
            lblIN1fault.Text = "°C"
            lblIN2fault.Text = "°C"

            ' The limits are set before Value so the clamp uses the new range. NumericUpDown
            ' throws ArgumentOutOfRangeException for a Value outside Minimum to Maximum, which the
            ' Math.Max and Math.Min pair keeps from happening.
            numIN1fault.Minimum = CDec(-3276.8)
            numIN1fault.Maximum = CDec(3276.7)
            numIN1fault.DecimalPlaces = 1
            ' No conversion is made between units, so the stored number is shown as is, or at the
            ' nearest of the limits just set. For example, 500.0 stored under °C shows as 327.67
            ' in mV, and inVfault keeps 500.0.
            numIN1fault.Value = Math.Min(Math.Max(CDec(inVfault(0)), numIN1fault.Minimum), numIN1fault.Maximum)

            ' IN2 gets the same limits and decimals as IN1, since both share cmbIN12unit.
            numIN2fault.Minimum = CDec(-3276.8)
            numIN2fault.Maximum = CDec(3276.7)
            numIN2fault.DecimalPlaces = 1
            numIN2fault.Value = Math.Min(Math.Max(CDec(inVfault(1)), numIN2fault.Minimum), numIN2fault.Maximum)

        Else
            'sono in millivolt
            lblIN1fault.Text = "mV"
            lblIN2fault.Text = "mV"


            numIN1fault.Minimum = CDec(-327.68)
            numIN1fault.Maximum = CDec(327.67)
            numIN1fault.DecimalPlaces = 2
            numIN1fault.Value = Math.Min(Math.Max(CDec(inVfault(0)), numIN1fault.Minimum), numIN1fault.Maximum)

            numIN2fault.Minimum = CDec(-327.68)
            numIN2fault.Maximum = CDec(327.67)
            numIN2fault.DecimalPlaces = 2
            numIN2fault.Value = Math.Min(Math.Max(CDec(inVfault(1)), numIN2fault.Minimum), numIN2fault.Maximum)


        End If

        ' Type index 0 hides every fault control of IN1. Any other type shows the fault box and
        ' its description. The numeric value, its unit label and its description appear only when
        ' the fault box is at index 0.
        If cmbIN1tipo.SelectedIndex = 0 Then
            cmbIN1fault.Visible = False
            lblIN1descr.Visible = False
            numIN1fault.Visible = False
            lblIN1fault.Visible = False
            lblIN1descrFault.Visible = False

        Else
            cmbIN1fault.Visible = True
            lblIN1descr.Visible = True

            If cmbIN1fault.SelectedIndex = 0 Then
                numIN1fault.Visible = True
                lblIN1fault.Visible = True
                lblIN1descrFault.Visible = True

            Else
                numIN1fault.Visible = False
                lblIN1fault.Visible = False
                lblIN1descrFault.Visible = False

            End If

        End If

        ' IN2 follows the same visibility rule as IN1, with its own type and fault boxes.
        If cmbIN2tipo.SelectedIndex = 0 Then
            cmbIN2fault.Visible = False
            lblIN2descr.Visible = False
            numIN2fault.Visible = False
            lblIN2fault.Visible = False
            lblIN2descrFault.Visible = False

        Else
            cmbIN2fault.Visible = True
            lblIN2descr.Visible = True

            If cmbIN2fault.SelectedIndex = 0 Then
                numIN2fault.Visible = True
                lblIN2fault.Visible = True
                lblIN2descrFault.Visible = True

            Else
                numIN2fault.Visible = False
                lblIN2fault.Visible = False
                lblIN2descrFault.Visible = False

            End If

        End If
        ' Turned back on only after every control is set, so from here on only user edits reach
        ' inVfault and the combo handlers.
        enChange = True

    End Sub

    ''' <summary>
    ''' Same sequence as setStato3, for IN3 and IN4, driven by cmbIN34unit and reading inVfault(2)
    ''' and inVfault(3).
    ''' </summary>
    Private Sub setStato4()
        'Richiamata quando un ingresso analogico viene settato su thermocouple
        'in base alle impostazioni scelte 
        enChange = False

        If cmbIN34unit.SelectedIndex = 0 Then
            'sono in centigradi
            lblIN3fault.Text = "°C"
            lblIN4fault.Text = "°C"

            ' In °C the limits here run from -3276.7 to 3276.7 with one decimal, and in mV from
            ' -327.68 to 327.67 with two.
            numIN3fault.Minimum = CDec(-3276.7)
            numIN3fault.Maximum = CDec(3276.7)
            numIN3fault.DecimalPlaces = 1
            ' For example, a stored -5000 shows as -3276.7 and a stored 12.3 shows unchanged,
            ' while inVfault(2) itself is left as it was.
            numIN3fault.Value = Math.Min(Math.Max(CDec(inVfault(2)), numIN3fault.Minimum), numIN3fault.Maximum)

            numIN4fault.Minimum = CDec(-3276.7)
            numIN4fault.Maximum = CDec(3276.7)
            numIN4fault.DecimalPlaces = 1
            numIN4fault.Value = Math.Min(Math.Max(CDec(inVfault(3)), numIN4fault.Minimum), numIN4fault.Maximum)

        Else
            'sono in millivolt
            lblIN3fault.Text = "mV"
            lblIN4fault.Text = "mV"


            numIN3fault.Minimum = CDec(-327.68)
            numIN3fault.Maximum = CDec(327.67)
            numIN3fault.DecimalPlaces = 2
            numIN3fault.Value = Math.Min(Math.Max(CDec(inVfault(2)), numIN3fault.Minimum), numIN3fault.Maximum)

            numIN4fault.Minimum = CDec(-327.68)
            numIN4fault.Maximum = CDec(327.67)
            numIN4fault.DecimalPlaces = 2
            numIN4fault.Value = Math.Min(Math.Max(CDec(inVfault(3)), numIN4fault.Minimum), numIN4fault.Maximum)

        End If

        ' Type index 0 hides all IN3 fault controls. Otherwise the numeric value shows only while
        ' cmbIN3fault is at index 0.
        If cmbIN3tipo.SelectedIndex = 0 Then
            cmbIN3fault.Visible = False
            lblIN3descr.Visible = False
            numIN3fault.Visible = False
            lblIN3fault.Visible = False
            lblIN3descrFault.Visible = False

        Else
            cmbIN3fault.Visible = True
            lblIN3descr.Visible = True

            If cmbIN3fault.SelectedIndex = 0 Then
                numIN3fault.Visible = True
                lblIN3fault.Visible = True
                lblIN3descrFault.Visible = True

            Else
                numIN3fault.Visible = False
                lblIN3fault.Visible = False
                lblIN3descrFault.Visible = False

            End If

        End If

        ' IN4 applies the same rule with cmbIN4tipo and cmbIN4fault.
        If cmbIN4tipo.SelectedIndex = 0 Then
            cmbIN4fault.Visible = False
            lblIN4descr.Visible = False
            numIN4fault.Visible = False
            lblIN4fault.Visible = False
            lblIN4descrFault.Visible = False

        Else
            cmbIN4fault.Visible = True
            lblIN4descr.Visible = True

            If cmbIN4fault.SelectedIndex = 0 Then
                numIN4fault.Visible = True
                lblIN4fault.Visible = True
                lblIN4descrFault.Visible = True

            Else
                numIN4fault.Visible = False
                lblIN4fault.Visible = False
                lblIN4descrFault.Visible = False

            End If

        End If
        ' Re-enables the handlers once both IN3 and IN4 are fully set.
        enChange = True

    End Sub

    ''' <summary>
    ''' Same sequence as setStato3, for IN5 and IN6, driven by cmbIN56unit and reading inVfault(4)
    ''' and inVfault(5).
    ''' </summary>
    Private Sub setStato5()
        'Richiamata quando un ingresso analogico viene settato su thermocouple
        'in base alle impostazioni scelte 
        enChange = False

        If cmbIN56unit.SelectedIndex = 0 Then
            'sono in centigradi
            lblIN5fault.Text = "°C"
            lblIN6fault.Text = "°C"

            ' In °C the limits here run from -3276.7 to 3276.7 with one decimal, and in mV from
            ' -327.68 to 327.67 with two.
            numIN5fault.Minimum = CDec(-3276.7)
            numIN5fault.Maximum = CDec(3276.7)
            numIN5fault.DecimalPlaces = 1
            numIN5fault.Value = Math.Min(Math.Max(CDec(inVfault(4)), numIN5fault.Minimum), numIN5fault.Maximum)

            numIN6fault.Minimum = CDec(-3276.7)
            numIN6fault.Maximum = CDec(3276.7)
            numIN6fault.DecimalPlaces = 1
            numIN6fault.Value = Math.Min(Math.Max(CDec(inVfault(5)), numIN6fault.Minimum), numIN6fault.Maximum)

        Else
            'sono in millivolt
            lblIN5fault.Text = "mV"
            lblIN6fault.Text = "mV"

            numIN5fault.Minimum = CDec(-327.68)
            numIN5fault.Maximum = CDec(327.67)
            numIN5fault.DecimalPlaces = 2
            numIN5fault.Value = Math.Min(Math.Max(CDec(inVfault(4)), numIN5fault.Minimum), numIN5fault.Maximum)

            numIN6fault.Minimum = CDec(-327.68)
            numIN6fault.Maximum = CDec(327.67)
            numIN6fault.DecimalPlaces = 2
            numIN6fault.Value = Math.Min(Math.Max(CDec(inVfault(5)), numIN6fault.Minimum), numIN6fault.Maximum)


        End If

        ' Type index 0 hides all IN5 fault controls. Otherwise the numeric value shows only while
        ' cmbIN5fault is at index 0.
        If cmbIN5tipo.SelectedIndex = 0 Then
            cmbIN5fault.Visible = False
            lblIN5descr.Visible = False
            numIN5fault.Visible = False
            lblIN5fault.Visible = False
            lblIN5descrFault.Visible = False

        Else
            cmbIN5fault.Visible = True
            lblIN5descr.Visible = True

            If cmbIN5fault.SelectedIndex = 0 Then
                numIN5fault.Visible = True
                lblIN5fault.Visible = True
                lblIN5descrFault.Visible = True

            Else
                numIN5fault.Visible = False
                lblIN5fault.Visible = False
                lblIN5descrFault.Visible = False

            End If

        End If

        ' IN6 applies the same rule with cmbIN6tipo and cmbIN6fault.
        If cmbIN6tipo.SelectedIndex = 0 Then
            cmbIN6fault.Visible = False
            lblIN6descr.Visible = False
            numIN6fault.Visible = False
            lblIN6fault.Visible = False
            lblIN6descrFault.Visible = False

        Else
            cmbIN6fault.Visible = True
            lblIN6descr.Visible = True

            If cmbIN6fault.SelectedIndex = 0 Then
                numIN6fault.Visible = True
                lblIN6fault.Visible = True
                lblIN6descrFault.Visible = True

            Else
                numIN6fault.Visible = False
                lblIN6fault.Visible = False
                lblIN6descrFault.Visible = False

            End If

        End If

        ' Re-enables the handlers once both IN5 and IN6 are fully set.
        enChange = True

    End Sub

    ''' <summary>
    ''' Same sequence as setStato3, for IN7 and IN8, driven by cmbIN78unit and reading inVfault(6)
    ''' and inVfault(7).
    ''' </summary>
    Private Sub setStato13()
        'Richiamata quando un ingresso analogico viene settato su thermocouple
        'in base alle impostazioni scelte 
        enChange = False

        If cmbIN78unit.SelectedIndex = 0 Then
            'sono in centigradi
            lblIN7fault.Text = "°C"
            lblIN8fault.Text = "°C"

            ' In °C the limits here run from -3276.7 to 3276.7 with one decimal, and in mV from
            ' -327.68 to 327.67 with two.
            numIN7fault.Minimum = CDec(-3276.7)
            numIN7fault.Maximum = CDec(3276.7)
            numIN7fault.DecimalPlaces = 1
            numIN7fault.Value = Math.Min(Math.Max(CDec(inVfault(6)), numIN7fault.Minimum), numIN7fault.Maximum)

            numIN8fault.Minimum = CDec(-3276.7)
            numIN8fault.Maximum = CDec(3276.7)
            numIN8fault.DecimalPlaces = 1
            numIN8fault.Value = Math.Min(Math.Max(CDec(inVfault(7)), numIN8fault.Minimum), numIN8fault.Maximum)

        Else
            'sono in millivolt
            lblIN7fault.Text = "mV"
            lblIN8fault.Text = "mV"


            numIN7fault.Minimum = CDec(-327.68)
            numIN7fault.Maximum = CDec(327.67)
            numIN7fault.DecimalPlaces = 2
            numIN7fault.Value = Math.Min(Math.Max(CDec(inVfault(6)), numIN7fault.Minimum), numIN7fault.Maximum)

            numIN8fault.Minimum = CDec(-327.68)
            numIN8fault.Maximum = CDec(327.67)
            numIN8fault.DecimalPlaces = 2
            numIN8fault.Value = Math.Min(Math.Max(CDec(inVfault(7)), numIN8fault.Minimum), numIN8fault.Maximum)


        End If

        ' Type index 0 hides all IN7 fault controls. Otherwise the numeric value shows only while
        ' cmbIN7fault is at index 0.
        If cmbIN7tipo.SelectedIndex = 0 Then
            cmbIN7fault.Visible = False
            lblIN7descr.Visible = False
            numIN7fault.Visible = False
            lblIN7fault.Visible = False
            lblIN7descrFault.Visible = False

        Else
            cmbIN7fault.Visible = True
            lblIN7descr.Visible = True

            If cmbIN7fault.SelectedIndex = 0 Then
                numIN7fault.Visible = True
                lblIN7fault.Visible = True
                lblIN7descrFault.Visible = True

            Else
                numIN7fault.Visible = False
                lblIN7fault.Visible = False
                lblIN7descrFault.Visible = False

            End If

        End If

        ' IN8 applies the same rule with cmbIN8tipo and cmbIN8fault.
        If cmbIN8tipo.SelectedIndex = 0 Then
            cmbIN8fault.Visible = False
            lblIN8descr.Visible = False
            numIN8fault.Visible = False
            lblIN8fault.Visible = False
            lblIN8descrFault.Visible = False

        Else
            cmbIN8fault.Visible = True
            lblIN8descr.Visible = True

            If cmbIN8fault.SelectedIndex = 0 Then
                numIN8fault.Visible = True
                lblIN8fault.Visible = True
                lblIN8descrFault.Visible = True

            Else
                numIN8fault.Visible = False
                lblIN8fault.Visible = False
                lblIN8descrFault.Visible = False

            End If

        End If
        ' Re-enables the handlers once both IN7 and IN8 are fully set.
        enChange = True

    End Sub


    ''' <summary>
    ''' Serves both the IN7 and IN8 boxes and copies both values whatever the sender, so after a
    ''' user edit inVfault(6) and inVfault(7) match the boxes. CDbl turns each Decimal into a
    ''' Double. Changes made by setStato13 while enChange is False are not stored.
    ''' </summary>
    Private Sub numIN7fault_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIN8fault.ValueChanged, numIN7fault.ValueChanged

        If enChange = True Then
            inVfault(6) = CDbl(numIN7fault.Value)
            inVfault(7) = CDbl(numIN8fault.Value)
        End If
    End Sub

    ''' <summary>
    ''' Any of the five combo boxes of IN7 and IN8 rebuilds their controls. The enChange check drops
    ''' events raised while the flag is False, such as those from a refresh already running.
    ''' </summary>
    Private Sub cmbIN7fault_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIN8tipo.SelectedIndexChanged, cmbIN8fault.SelectedIndexChanged, cmbIN78unit.SelectedIndexChanged, cmbIN7tipo.SelectedIndexChanged, cmbIN7fault.SelectedIndexChanged
        If enChange = True Then setStato13()

    End Sub

    ''' <summary>
    ''' Copies both IN5 and IN6 boxes into inVfault(4) and inVfault(5) on a change to either, but
    ''' only while enChange is True.
    ''' </summary>
    Private Sub numIN5fault_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIN6fault.ValueChanged, numIN5fault.ValueChanged
        If enChange = True Then
            inVfault(4) = CDbl(numIN5fault.Value)
            inVfault(5) = CDbl(numIN6fault.Value)
        End If
    End Sub

    ''' <summary>
    ''' Any of the five IN5 and IN6 combo boxes calls setStato5 when enChange is True.
    ''' </summary>
    Private Sub cmbIN5fault_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIN6tipo.SelectedIndexChanged, cmbIN6fault.SelectedIndexChanged, cmbIN56unit.SelectedIndexChanged, cmbIN5tipo.SelectedIndexChanged, cmbIN5fault.SelectedIndexChanged
        If enChange = True Then setStato5()

    End Sub

    ''' <summary>
    ''' Copies both IN3 and IN4 boxes into inVfault(2) and inVfault(3) on a change to either, but
    ''' only while enChange is True.
    ''' </summary>
    Private Sub numIN3fault_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIN4fault.ValueChanged, numIN3fault.ValueChanged

        If enChange = True Then
            inVfault(2) = CDbl(numIN3fault.Value)
            inVfault(3) = CDbl(numIN4fault.Value)
        End If
    End Sub

    ''' <summary>
    ''' Any of the five IN3 and IN4 combo boxes calls setStato4 when enChange is True.
    ''' </summary>
    Private Sub cmbIN3fault_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIN4tipo.SelectedIndexChanged, cmbIN4fault.SelectedIndexChanged, cmbIN34unit.SelectedIndexChanged, cmbIN3tipo.SelectedIndexChanged, cmbIN3fault.SelectedIndexChanged
        If enChange = True Then setStato4()

    End Sub


    ''' <summary>
    ''' Copies both IN1 and IN2 boxes into inVfault(0) and inVfault(1) on a change to either, but
    ''' only while enChange is True.
    ''' </summary>
    Private Sub numIN1fault_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIN1fault.ValueChanged, numIN2fault.ValueChanged

        If enChange = True Then
            inVfault(0) = CDbl(numIN1fault.Value)
            inVfault(1) = CDbl(numIN2fault.Value)
        End If
    End Sub

    ''' <summary>
    ''' Any of the five IN1 and IN2 combo boxes calls setStato3 when enChange is True.
    ''' </summary>
    Private Sub cmbIN1fault_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIN1tipo.SelectedIndexChanged, cmbIN1fault.SelectedIndexChanged, cmbIN12unit.SelectedIndexChanged, cmbIN2tipo.SelectedIndexChanged, cmbIN2fault.SelectedIndexChanged
        If enChange = True Then setStato3()

    End Sub

    Private Sub cmbIN1tipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The help menu item hands off to showHelp.
    ''' </summary>
    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        showHelp()

    End Sub

#End Region

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the designer's component container only on an explicit Dispose call, when
        ' disposing is True, and not during finalization. Calling MyBase.Dispose afterwards lets
        ' the base Form release its own resources in either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
