Imports System.IO
Imports EasyZC8TC
Imports R = EasyZC8TC.My.Resources.Resources

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The wizard's tasks, one test each, against the stand-in ZC8TC on /dev/ttyUSB0 (address 1, firmware
''' 100, started by the README's test command with 2=235 3=-120 4=1234 5=-250 10=2064).
''' </summary>
Public Class WizardTests

    ''' <summary>
    ''' Shared by the tests for the files they write and for the socat link; xUnit builds a new
    ''' instance for each test, so the constructor makes sure the folder exists every time.
    ''' </summary>
    Private ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), "EasyZC8TC.Tests")

    Public Sub New()
        Directory.CreateDirectory(cartella)
    End Sub

    <Fact>
    Public Sub OpensOnWelcomePageWithVersionAndNotConnected()
        Dim f = Apri()
        ' Apri deletes the ini first, so this is the state of a first start.
        Assert.Same(f.TabPage35, Pagina(f))
        Assert.Equal("VER 1.00", f.Label_versione.Text)
        Assert.Equal(R.StNonConnesso, f.txtStato.Text)
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub NextBackAndHomeMoveBetweenPages()
        Dim f = Apri()
        f.btnAvanti.PerformClick()
        Assert.Same(f.TabPage30, Pagina(f))
        f.btnIndietro.PerformClick()
        Assert.Same(f.TabPage35, Pagina(f))
        NuovaOffline(f)
        ' From the inputs page TabPage2, Next runs through 3, 4, 7, 6 and 26; Back retraces them,
        ' but from TabPage2 it returns to TabPage30, the page after the welcome page, not to the
        ' offline menu.
        For Each p In {f.TabPage3, f.TabPage4, f.TabPage7, f.TabPage6, f.TabPage26}
            f.btnAvanti.PerformClick()
            Assert.Same(p, Pagina(f))
        Next
        For Each p In {f.TabPage6, f.TabPage7, f.TabPage4, f.TabPage3, f.TabPage2, f.TabPage30}
            f.btnIndietro.PerformClick()
            Assert.Same(p, Pagina(f))
        Next
        f.btnOffline.Focus()    ' as a mouse click does: the focused button leaves with its page
        f.btnOffline.PerformClick()
        ' Home from the offline branch lands on TabPage30, not on the welcome page TabPage35.
        f.ButtonHome.PerformClick()
        Assert.Same(f.TabPage30, Pagina(f))
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub AutomaticSearchFindsTheDevice()
        Dim f = Apri()
        f.btnAvanti.PerformClick()
        f.btnRicercaAut.PerformClick()
        ' TabPage31 shows at once while the search runs; Attendi pumps messages until the device
        ' menu and the connection message both arrive, up to 30 seconds.
        Assert.Same(f.TabPage31, Pagina(f))
        Assert.True(Attendi(Function() Pagina(f) Is f.TabPage27 AndAlso Messaggi.Count > 0))
        Assert.StartsWith(R.ConnessoaZ + " : " + Porta + " Addr : 1", Messaggi(0))
        Assert.Equal(R.StConnesso + "100", f.txtStato.Text)
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub ManualConnectionConnectsOrSaysNotConnected()
        Dim f = Apri()
        Connetti(f)
        Assert.Equal(R.StConnesso + "100", f.txtStato.Text)

        ' a line where nothing answers
        Dim muta = Path.Combine(cartella, "ttyMuta")
        ' socat joins two pseudo-terminals and links one of them at muta; nothing serves the other
        ' end, so requests sent there are never answered.
        Dim socat = Process.Start("socat", "pty,raw,echo=0,link=" & muta & " pty,raw,echo=0")
        Attendi(Function() File.Exists(muta), 5)
        f.btnIndietro.PerformClick()
        f.btnRicercaMan.PerformClick()
        Messaggi.Clear()
        ' The port list does not offer the link, so it is added by hand before being selected.
        f.cmbModbusCom.Items.Add(muta)
        f.cmbModbusCom.SelectedItem = muta
        f.btnAvanti.PerformClick()
        ' The click runs the connection attempt to its end, its message box answered by the timer
        ' meanwhile, so socat can go before the checks.
        socat.Kill()
        Assert.Equal({R.NonConnessoaZ}, Messaggi)
        ' A failed manual connection stays on TabPage1 with the not-connected status.
        Assert.Same(f.TabPage1, Pagina(f))
        Assert.Equal(R.StNonConnesso, f.txtStato.Text)
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub OfflineOpensTheMenuAndASendSearchesFirst()
        Dim f = Apri()
        CaricaOffline(f, Procedura_guidata.default_ini)
        ' With a configuration loaded offline, test and read-from-instrument are disabled; sending
        ' first goes to TabPage30 to find a device, with the test port already chosen and no
        ' message shown.
        Assert.False(f.btnTestCfg.Enabled)
        Assert.False(f.btnLoadStrum.Enabled)
        Assert.Same(f.TabPage29, Pagina(f))
        f.btnSendStrum.PerformClick()
        Assert.Same(f.TabPage30, Pagina(f))
        Assert.Equal(Porta, f.cmbModbusCom.SelectedItem)
        Assert.Empty(Messaggi)
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub NewConfigurationLoadsTheDefaultsAndWalksThePages()
        Dim f = Apri()
        NuovaOffline(f)
        Assert.Same(f.TabPage2, Pagina(f))
        ' The defaults come from the default.zc8tc that Apri points default_ini to: K inputs,
        ' fixed-value faults and °C, so the fault number is visible.
        Assert.Equal("K", f.cmbIN1tipo.Text)
        Assert.Equal("Fixed value", f.cmbIN2fault.Text)
        Assert.Equal("°C", f.cmbIN12unit.Text)
        Assert.True(f.numIN1fault.Visible)
        For Each p In {f.TabPage3, f.TabPage4, f.TabPage7, f.TabPage6}
            f.btnAvanti.PerformClick()
            Assert.Same(p, Pagina(f))
        Next
        Assert.Equal("K", f.cmbIN8tipo.Text)
        Assert.Equal("ASCII", f.cmbMBon.Text)
        Assert.False(f.DratefenGroupBoxProtocol.Enabled)
        Assert.Equal(1D, f.NumericUpDownModbusNewAddr.Value)
        Assert.Equal("2400 baud", f.ComboBoxNewBaud.Text)
        Assert.Empty(Messaggi)
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub SaveWritesEveryKeyAsTextAndIndex()
        Dim f = Apri()
        NuovaOffline(f)
        f.cmbIN3tipo.SelectedIndex = 3
        f.numIN1fault.Value = 12.5D
        ' Five Next clicks from TabPage2 reach TabPage26, where the save button is.
        For i = 1 To 5
            f.btnAvanti.PerformClick()
        Next
        FileScelto = Path.Combine(cartella, Guid.NewGuid().ToString() & ".zc8tc")
        f.btnSaveCfgFile.PerformClick()

        Dim righe = File.ReadAllLines(FileScelto).Where(Function(r) r.Contains("=")).ToList()
        ' The file holds a [CONFIGURATION] header and 43 key lines; every key except the fault
        ' values and the address is written as text,index, such as IN3 MODE=T,3 from type index 3.
        Assert.Equal(43, righe.Count)
        Assert.Equal("[CONFIGURATION]", File.ReadAllLines(FileScelto)(0))
        Assert.Contains("IN3 MODE=T,3", righe)
        Assert.Contains("IN1 FAULT VALUE=12.5", righe)
        Assert.Contains("IN12 UNIT=°C,0", righe)
        Assert.Contains("CAN CONFIGURATION=ASCII,0", righe)
        Assert.Contains("CAN ADDRESS=1", righe)
        Assert.All(righe.Where(Function(r) Not r.Contains("FAULT VALUE") AndAlso Not r.Contains("ADDRESS")),
                   Sub(r) Assert.Matches("^[^=]+=[^,]+,\d+$", r))
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub LoadFromFileSetsCombosAndFaultValues()
        Dim f = Apri()
        Dim cfg = Path.Combine(cartella, "carica.zc8tc")
        ' Each Replace edits one default line; CAN BAUD=x,6 lets the test show that the baud combo
        ' is set from the index after the comma, whatever the text.
        File.WriteAllText(cfg, File.ReadAllText(Procedura_guidata.default_ini).Replace("IN4 MODE=K,1", "IN4 MODE=T,3").
            Replace("IN34 UNIT=°C,0", "IN34 UNIT=mV,1").Replace("IN4 FAULT VALUE=0", "IN4 FAULT VALUE=-12.25").
            Replace("IN2 FAULT MODE=Fixed value,0", "IN2 FAULT MODE=Last value,1").Replace("CAN BAUD=2400 baud,0", "CAN BAUD=x,6").
            Replace("IN1 FAULT VALUE=0", "IN1 FAULT VALUE=21.5").Replace("IN7 FAULT VALUE=0", "IN7 FAULT VALUE=999.9"))
        ' Connected first, so the loaded configuration can be sent straight away.
        Connetti(f)
        f.btnModCfg.PerformClick()
        FileScelto = cfg
        f.btnLoadFile.PerformClick()
        Assert.Same(f.TabPage29, Pagina(f))
        Assert.Equal(1, f.cmbIN2fault.SelectedIndex)
        Assert.Equal(6, f.ComboBoxNewBaud.SelectedIndex)
        ' sent straight from the loaded page: the file's fault values reach registers 27..42
        f.btnSendStrum.PerformClick()
        ' Skip(1) passes over the message left by the connection.
        Assert.Equal({R.SendOk}, Messaggi.Skip(1))
        ' Each input's fault value takes two registers, high word first, IN n starting at
        ' 27+2(n-1), as an IEEE single: IN1's 21.5 is &H41AC0000 at 27, IN4's -12.25 is &HC1440000
        ' at 33, IN7's 999.9 is &H4479F99A at 39 and 40.
        Assert.Equal({&H41AC, 0, 0, 0, 0, 0, &HC144, 0, 0, 0, 0, 0, &H4479, &HF99A, 0, 0}, Registri(27, 16))
        f.btnChangeCfg.PerformClick()
        f.btnAvanti.PerformClick()
        Assert.Equal("T", f.cmbIN4tipo.Text)
        ' IN4 is now T in mV, and -12.25 fits the mV range, so it comes back unchanged.
        Assert.Equal("mV", f.lblIN4fault.Text)
        Assert.Equal(-12.25D, f.numIN4fault.Value)
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub LoadFromInstrumentFillsTheForm()
        ' Registers 45 and 46 hold the address and the baud index; the 3 written here is read back
        ' as ComboBoxNewBaud index 3.
        Registri(45, 2, {1, 3})
        ' Register 26 is a mask of fault modes, bit 16-n for IN n: IN2 alone gives &H4000 here,
        ' IN1 with IN8 give &H8100 in the send test.
        Registri(26, 17, {&H4000, &H4148, 0, &HC120, 0, 0, 0, 0, 0, &HC54C, &HCB33, 0, 0, 0, 0, &HC220, 0})   ' IN2 alarm; IN1 12.5, IN2 -10, IN5 -3276.7, IN8 -40
        ' Eight registers per pair of inputs: the two on/off flags, unit, junction, rejection,
        ' filter, then the two type codes; here IN3 is on with code 4, shown as N, and IN4 is off.
        Registri(409, 8, {1, 0, 1, 1, 1, 2, 4, 0})           ' IN3 type N, mV, external, 60 Hz, medium
        Dim f = Apri()
        Connetti(f)
        f.btnModCfg.PerformClick()
        f.btnLoadStrum.PerformClick()
        Assert.Same(f.TabPage29, Pagina(f))
        Assert.Equal({R.ReadOk}, Messaggi.Skip(1))
        Assert.Equal(3, f.ComboBoxNewBaud.SelectedIndex)
        Assert.Equal(0, f.cmbIN1fault.SelectedIndex)
        Assert.Equal(1, f.cmbIN2fault.SelectedIndex)
        Assert.Equal(12.5D, f.numIN1fault.Value)
        Assert.Equal(-10D, f.numIN2fault.Value)
        Assert.Equal("N", f.cmbIN3tipo.Text)
        Assert.Equal("Off", f.cmbIN4tipo.Text)
        Assert.Equal({"mV", "External", "60 Hz", "Medium"}, {f.cmbIN34unit.Text, f.cmbIN34giunto.Text, f.cmbIN34rej.Text, f.cmbIN34filtro.Text})
        ' the values read stay when the pages are drawn again
        f.btnChangeCfg.PerformClick()
        ' Three Next clicks redraw the pages holding IN4, IN5 and IN8; the fault values read must
        ' not be reset by the redraw.
        For i = 1 To 3
            f.btnAvanti.PerformClick()
        Next
        Assert.Equal({12.5D, -10D, -3276.7D, -40D}, {f.numIN1fault.Value, f.numIN2fault.Value, f.numIN5fault.Value, f.numIN8fault.Value})
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub SendToInstrumentWritesTheRegisters()
        ' Register 200 is cleared first, so the 47792 checked after the send can only come from
        ' it.
        Registri(200, 1, {0})
        Dim f = Apri()
        Connetti(f)
        f.btnNuovaCfg.PerformClick()
        f.cmbIN1fault.SelectedIndex = 1
        f.numIN2fault.Value = -2.5D
        f.btnAvanti.PerformClick()
        f.cmbIN3tipo.SelectedIndex = 0
        f.cmbIN34unit.SelectedIndex = 1
        f.cmbIN34filtro.SelectedIndex = 3
        f.btnAvanti.PerformClick()
        f.btnAvanti.PerformClick()
        f.cmbIN8fault.SelectedIndex = 1
        f.cmbIN78giunto.SelectedIndex = 1
        f.btnAvanti.PerformClick()
        f.ComboBoxNewBaud.SelectedIndex = 2
        f.btnAvanti.PerformClick()
        f.Btn_InviaCfg.PerformClick()
        Assert.Equal({R.SendOk}, Messaggi.Skip(1))

        ' Register 45 keeps address 1 and 46 takes baud index 2.
        Assert.Equal({1, 2}, Registri(45, 2))
        ' IN1 and IN8 on fault index 1 set bits 15 and 8, giving &H8100; IN2's -2.5 is the single
        ' &HC0200000, whose high word lands in 29.
        Assert.Equal({&H8100, 0, 0, &HC020, 0}, Registri(26, 5))
        Assert.Equal(47792, Registri(200, 1)(0))
        Assert.Equal({1, 1, 0, 0, 0, 0, 0, 0}, Registri(309, 8))
        ' IN3 turned off gives 0 in its flag and type code; the mV unit and filter index 3 land in
        ' the third and sixth registers of the group.
        Assert.Equal({0, 1, 1, 0, 0, 3, 0, 0}, Registri(409, 8))
        ' Junction index 1 for IN7 and IN8 lands in the fourth register of their group.
        Assert.Equal({1, 1, 0, 1, 0, 0, 0, 0}, Registri(609, 8))
        Assert.Equal(47792, Registri(607, 1)(0))
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub SendToSeveralInstrumentsWritesTheAddressOfThatPage()
        Dim f = Apri()
        Connetti(f)
        f.btnModCfg.PerformClick()
        FileScelto = Procedura_guidata.default_ini
        f.btnLoadFile.PerformClick()
        f.btnSendMultipleStrum.PerformClick()
        Assert.Same(f.numAddrSendMult.Parent, Pagina(f))
        f.numAddrSendMult.Value = 7
        f.btn_sendClone.PerformClick()
        Assert.Equal({R.SendOk}, Messaggi.Skip(1))
        Assert.Equal(7, Registri(45, 1)(0))
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub TestPageShowsReadingsTypesUnitsAndFaults()
        ' Same layout as in the load test: type code 1 shows as J and 0 as K, unit 0 as °C.
        Registri(309, 8, {1, 1, 0, 0, 0, 0, 1, 0})    ' IN1 J, IN2 K, °C
        Registri(409, 8, {1, 0, 1, 0, 0, 0, 2, 7})    ' IN3 T, IN4 off, mV
        Dim f = Apri()
        Connetti(f)
        f.btnTestCfg.PerformClick()
        Assert.Same(f.TabPage5, Pagina(f))
        Assert.True(Attendi(Function() f.txtIN1.Text <> ""))
        Assert.Equal({"23.5", "-12.0", "12.34", "-2.50"}, {f.txtIN1.Text, f.txtIN2.Text, f.txtIN3.Text, f.txtIN4.Text})
        ' Type code 7 shows as B for IN4 even though IN4 is off, which disables its reading box.
        Assert.Equal({"J", "K", "T", "B"}, {f.txtTestIN1inizioScala.Text, f.txtTestIN2inizioScala.Text, f.txtTestIN3inizioScala.Text, f.txtTestIN4inizioScala.Text})
        Assert.Equal({"°C", "mV"}, {f.lblTestIN1.Text, f.lblTestIN3.Text})
        Assert.False(f.txtIN4.Enabled)
        Dim acceso = R.led_acceso.GetPixel(0, 0)
        ' A LED counts as lit when its first pixel equals the first pixel of the led_acceso image.
        Assert.Equal({True, False, False, True, False},
                     {f.pbIN1fault, f.pbIN2fault, f.pbIN7fault, f.pbIN8fault, f.pbErrInt}.Select(Function(p) CType(p.BackgroundImage, Drawing.Bitmap).GetPixel(0, 0) = acceso))
        f.ButtonHome.PerformClick()
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub LanguageChoiceLandsInTheIni()
        Dim f = Apri()
        ' Lingua tells the timer which item to pick in the language dialog; item 1 is saved as it.
        Lingua = 1
        f.LinguaToolStripMenuItem1.PerformClick()
        Assert.Equal("it", Controlli.clsINI.INI_LEGGI(Ini(), "GENERAL", "LANGUAGE", ""))
        Assert.Equal({R.avvertimentoRestart}, Messaggi)
        Chiudi(f)

        ' started again under the saved language
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Dim culturaUI = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            ' Apri(False) keeps the ini, so the program starts in Italian; the closing question
            ' also comes in Italian and is answered OK because Chiudi clears Annulla.
            f = Apri(False)
            Assert.Equal("Avanti >", f.btnAvanti.Text)
            Assert.Equal("Valore fisso", f.cmbIN1fault.Items(0))
            Chiudi(f)
            Assert.Equal({"Chiudere il programma?"}, Messaggi)
        Finally
            ' Starting under the saved language changes the thread's cultures; restoring them
            ' keeps the later tests in the original language.
            Threading.Thread.CurrentThread.CurrentCulture = cultura
            Threading.Thread.CurrentThread.CurrentUICulture = culturaUI
        End Try
    End Sub

    <Fact>
    Public Sub CheckForUpdatesComparesTheFeedVersion()
        Dim f = Apri()
        Dim feed = Path.Combine(cartella, "feed.xml")
        ' The update check takes the feed's path and its root element name from the ini; Annulla
        ' makes the timer answer its message with Cancel.
        Controlli.clsINI.INI_SCRIVI(Ini(), "GENERAL", "UPDATE", feed)
        Controlli.clsINI.INI_SCRIVI(Ini(), "GENERAL", "UPDATE-NAME", "easyzc8tc")
        For Each caso In {New With {.Ver = "v101", .Msg = R.nuovaVersione}, New With {.Ver = "v100", .Msg = R.versioneAggiornata}}
            ' v101 is newer than the program's VER 1.00 and v100 equal to it.
            File.WriteAllText(feed, "<easyzc8tc><version>" & caso.Ver & "</version><url>http://localhost/</url></easyzc8tc>")
            Messaggi.Clear()
            Annulla = True
            f.ControllaAggiornamentoToolStripMenuItem1.PerformClick()
            Assert.Equal({caso.Msg}, Messaggi)
        Next
        File.Delete(feed)
        Messaggi.Clear()
        ' With the feed deleted, the check reports the update error, with the exception text as
        ' the second message.
        f.ControllaAggiornamentoToolStripMenuItem1.PerformClick()
        Assert.Equal(R.Aggiornamento, Messaggi(0))
        Assert.Contains("FileNotFoundException", Messaggi(1))
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub HelpReadsTheKeywordOfThePage()
        Dim f = Apri()
        ' The ini maps page 1 of the HELP-en section to a keyword; opening help must leave the
        ' page as it is and show no message.
        Controlli.clsINI.INI_SCRIVI(Ini(), "HELP-en", "1", "connection")
        f.btnAvanti.PerformClick()
        f.btnHelp.PerformClick()
        f.HelpToolStripMenuItem1.PerformClick()
        Assert.Same(f.TabPage30, Pagina(f))
        Assert.Empty(Messaggi)
        Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, R.HelpFile)))
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub WorkingFolderChoiceLandsInTheIni()
        Dim f = Apri()
        ' The timer answers the folder dialog by choosing Personal, which is what must land under
        ' WORKING DIR.
        f.ToolStripMenuItem1.PerformClick()
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Controlli.clsINI.INI_LEGGI(Ini(), "GENERAL", "WORKING DIR", ""))
        Chiudi(f)
    End Sub

    <Fact>
    Public Sub ClosingAsksForConfirmation()
        Dim f = Apri()
        ' Cancel on the confirmation keeps the form open; Chiudi clears Annulla, so its Close is
        ' confirmed and the form disposed.
        Annulla = True
        f.ExitToolStripMenuItem.PerformClick()
        Assert.Equal({R.FinePrg}, Messaggi)
        Assert.False(f.IsDisposed)
        Chiudi(f)
        Assert.True(f.IsDisposed)
    End Sub

End Class
