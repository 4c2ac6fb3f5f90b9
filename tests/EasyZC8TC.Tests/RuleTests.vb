Imports System.IO
Imports EasyZC8TC
Imports R = EasyZC8TC.My.Resources.Resources

''' <summary>
''' The rules under the wizard's tasks: the input pages' fault fields and ranges, and the load errors.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub InputPagesShowFaultFieldsByTypeAndModeAndRangesByUnit()
        Dim f = Apri()
        NuovaOffline(f)
        For Each p In {New With {.Tipo = f.cmbIN1tipo, .Fault = f.cmbIN1fault, .Num = f.numIN1fault, .Lbl = f.lblIN1fault, .Unit = f.cmbIN12unit, .Altro = f.numIN2fault},
                       New With {.Tipo = f.cmbIN4tipo, .Fault = f.cmbIN4fault, .Num = f.numIN4fault, .Lbl = f.lblIN4fault, .Unit = f.cmbIN34unit, .Altro = f.numIN3fault},
                       New With {.Tipo = f.cmbIN5tipo, .Fault = f.cmbIN5fault, .Num = f.numIN5fault, .Lbl = f.lblIN5fault, .Unit = f.cmbIN56unit, .Altro = f.numIN6fault},
                       New With {.Tipo = f.cmbIN8tipo, .Fault = f.cmbIN8fault, .Num = f.numIN8fault, .Lbl = f.lblIN8fault, .Unit = f.cmbIN78unit, .Altro = f.numIN7fault}}
            ' Visible is asserted only while this group's page is the one shown, because a control
            ' on a hidden tab page reports Visible as False whatever its own setting; each pass
            ' ends by moving one page on with btnAvanti.
            Assert.Same(p.Tipo.Parent.Parent, Pagina(f))
            ' 100.5 is set before any unit change so it can be checked to survive the switch to
            ' mV, where it still fits under the 327.67 maximum.
            p.Num.Value = 100.5D
            p.Tipo.SelectedIndex = 0
            Assert.False(p.Fault.Visible)
            Assert.False(p.Num.Visible)
            p.Tipo.SelectedIndex = 2
            Assert.True(p.Fault.Visible)
            Assert.True(p.Num.Visible)
            p.Fault.SelectedIndex = 1
            Assert.False(p.Num.Visible)
            Assert.True(p.Fault.Visible)
            p.Fault.SelectedIndex = 0

            ' Switching the pair's unit rescales both inputs of the pair: this one gets two
            ' decimals and a 327.67 maximum, the other one (Altro) a -327.68 minimum.
            p.Unit.SelectedIndex = 1
            Assert.Equal({"mV", "327.67", "2"}, {p.Lbl.Text, CStr(p.Num.Maximum), CStr(p.Num.DecimalPlaces)})
            Assert.Equal(100.5D, p.Num.Value)
            Assert.Equal(-327.68D, p.Altro.Minimum)
            p.Unit.SelectedIndex = 0
            Assert.Equal({"°C", "3276.7", "1"}, {p.Lbl.Text, CStr(p.Num.Maximum), CStr(p.Num.DecimalPlaces)})
            ' a value beyond the mV range shows at its limit and comes back in °C; later edits still redraw
            p.Num.Value = 500D
            p.Unit.SelectedIndex = 1
            ' 500 in °C is beyond the mV maximum, so the control shows 327.67; after a fault-mode
            ' toggle and a return to °C it must still give 500, so the form keeps the entered
            ' value rather than the clamped one.
            Assert.Equal(327.67D, p.Num.Value)
            p.Fault.SelectedIndex = 1
            Assert.False(p.Num.Visible)
            p.Fault.SelectedIndex = 0
            p.Unit.SelectedIndex = 0
            Assert.Equal(500D, p.Num.Value)
            f.btnAvanti.PerformClick()
        Next
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub BadConfigurationFileReportsTheLoadErrorAndStays()
        Dim f = Apri()
        Dim cfg = Path.Combine(Path.GetTempPath(), "EasyZC8TC.Tests", "errata.zc8tc")
        Directory.CreateDirectory(Path.GetDirectoryName(cfg))
        ' Index 12 after the comma is beyond the items of the IN5 type combo, so the load throws;
        ' the first message is the generic load error, the second carries the exception, and the
        ' wizard stays on TabPage28.
        File.WriteAllText(cfg, File.ReadAllText(Procedura_guidata.default_ini).Replace("IN5 MODE=K,1", "IN5 MODE=K,12"))
        CaricaOffline(f, cfg)
        Assert.Same(f.TabPage28, Pagina(f))
        Assert.Equal(R.ErrLoadFile, Messaggi(0))
        Assert.Contains("ArgumentOutOfRangeException", Messaggi(1))
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub EmptyReplyFromTheDeviceReportsTheReadError()
        Dim f = Apri()
        Connetti(f)
        f.numModbusAddr.Value = 9
        f.btnModCfg.PerformClick()
        ' Clearing here leaves only the messages raised by the load.
        Messaggi.Clear()
        f.btnLoadStrum.PerformClick()
        Assert.Equal({R.ReadErr}, Messaggi)
        Assert.Same(f.TabPage30, Pagina(f))
        Assert.Equal(R.StNonConnesso, f.txtStato.Text)
        Chiudi(f)
    End Sub

End Class
