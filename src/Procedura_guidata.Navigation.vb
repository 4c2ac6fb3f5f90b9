' Runs a step-by-step wizard form whose pages are held in the tabs array and shown one at a time,
' indexed by the integer stato. Load moves every designer tab page into tabs, and from then on the
' forward and back handlers change stato, set the two navigation buttons and call nuovaTab to swap
' the single visible page. Device access goes through mCom, which opens the serial port, and mRtu,
' which issues Modbus RTU reads over it. checkConnected opens the port and checks holding register
' 0, then check_fw_rel reopens the port and reads register 1 into fw. Automatic search is a Timer3
' loop that makes one probe per tick, walking every port, every ra_values entry and every address
' in that entry's range.
Imports System.IO

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared INI section and key names passed to clsINI; cambiaLingua uses sezGenerale with
    ''' keyLang, and Load uses sezGenerale with keyWkDir.
    ''' </summary>
    Public Shared sezGenerale As String = "GENERAL"
    Public Shared sezHelp As String = "HELP-"
    Public Shared keyWkDir As String = "WORKING DIR"
    Public Shared keyLang As String = "LANGUAGE"
    Public Shared keyStart As String = "FIRSTSTART"
    Public Shared keyUpdate As String = "UPDATE"
    Public Shared keyUpdateName As String = "UPDATE-NAME"

    ''' <summary>
    ''' Built from the folder of the running executable rather than the current directory, so the
    ''' file is found wherever the program is installed.
    ''' </summary>
    Public Shared default_ini As String = Path.Combine(IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath), "default.zc8tc")

    ''' <summary>
    ''' Shows a modal message dialog and returns True only when it closes with DialogResult.OK; any
    ''' other result, such as closing the window, counts as a refusal.
    ''' </summary>
    Public Function visualizzaConfermaMsg(ByVal s As String) As Boolean

        Dim frm As New frmVisualizzaMessaggio(2, s, Me.Location, Me.Size)
        If frm.ShowDialog() = DialogResult.OK Then
            visualizzaConfermaMsg = True
        Else
            visualizzaConfermaMsg = False
        End If

    End Function

    Public Sub visualizzaMsg(ByVal s As String)

        Dim frm As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows the message first; only when ex is not Nothing does a second modal dialog follow with
    ''' the full exception text, including the stack trace.
    ''' </summary>
    Public Sub visualizzaMsgErrore(ByVal s As String, ByVal ex As Exception)

        Dim frm As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        frm.ShowDialog()
        If Not ex Is Nothing Then
            Dim frm2 As New frmVisualizzaMessaggio(1, ex.ToString(), Me.Location, Me.Size)
            frm2.ShowDialog()
        End If

    End Sub

    Private Sub Procedura_guidata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' tabs gets one slot per designer page; each pass below removes index 0, so tabs(t) keeps
        ' the original page order and the control ends up empty.
        ReDim tabs(tabControl.TabCount() - 1)

        For t = 0 To tabControl.TabCount() - 1
            tabs(t) = tabControl.TabPages(0)
            tabControl.TabPages.RemoveAt(0)
        Next

        stato = 0

        ' From here on exactly one page is in the control, which nuovaTab relies on when it
        ' removes index 0.
        tabControl.TabPages.Add(tabs(stato))
        tabControl.TabPages(0).Text = ""

        btnIndietro.Enabled = False
        btnAvanti.Enabled = True
        ButtonHome.Enabled = True

        cmbModbusParity.SelectedIndex = 0
        cmbModbusBaud.SelectedIndex = 0

        txtStato.Text = My.Resources.StNonConnesso

        'VERSIONE
        Dim v As System.Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
        ' Minor and Build are joined with no separator, so version 1.2.3 shows as "VER 1.23".
        Label_versione.Text = String.Format("VER {0}.{1}{2}", v.Major, v.Minor, v.Build)

        'Inizializza il percorso di lavoro
        wkdir = clsINI.INI_LEGGI(inifile, Procedura_guidata.sezGenerale, Procedura_guidata.keyWkDir, "")

    End Sub

    ''' <summary>
    ''' Writes the chosen culture to the GENERAL/LANGUAGE key only when the selection dialog returns
    ''' OK; b decides whether the restart warning is also shown.
    ''' </summary>
    Private Sub cambiaLingua(ByVal b As Boolean)

        Dim frm As New frmSelezioneLinguaggio(cult)
        If frm.ShowDialog() = DialogResult.OK Then
            clsINI.INI_SCRIVI(inifile, sezGenerale, keyLang, frm.cult)
            If b Then
                visualizzaMsg(My.Resources.avvertimentoRestart)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Packs a string into 16-bit register values, two characters per word, with the first
    ''' character in the low byte. For example, "AB" gives 66*256+65 = 16961. reply must already
    ''' hold at least pos + (padded length)/2 entries.
    ''' </summary>
    Private Sub buildWord(ByRef reply As Integer(), ByVal pos As Integer, ByVal s As String)

        ' Odd lengths get a Chr(0) pad so the last character gets a zero high byte. After this the
        ' length is even, so the division below is exact. An empty string writes nothing.
        If s.Length Mod 2 <> 0 Then s = s + Chr(0)

        For i = 0 To CInt(s.Length / 2 - 1)
            reply(pos + i) = Asc(s.Chars(2 * i + 1)) * 256 + Asc(s.Chars(2 * i))
        Next

    End Sub
    ''' <summary>
    ''' Integer division by 2^nr_bit acts as a logical right shift; for example, 4660 shifted by 8
    ''' gives 18.
    ''' </summary>
    Private Function Right_Shift(ByVal valore As UInt32, ByVal nr_bit As Integer) As UInt32
        Return valore \ CLng(System.Math.Pow(2, nr_bit))
    End Function
    ''' <summary>
    ''' Multiplies by 2^nr_bit as a Double; converting a result above UInt32.MaxValue back to UInt32
    ''' raises OverflowException instead of dropping the high bits.
    ''' </summary>
    Private Function Left_Shift(ByVal valore As UInt32, ByVal nr_bit As Integer) As UInt32
        Return valore * (System.Math.Pow(2, nr_bit))
    End Function

    Private Sub Procedura_guidata_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Releases the port when the wizard closes, whichever step it was on.
        If mCom.Serial_isOpen() Then mCom.Serial_Close()

    End Sub

    ''' <summary>
    ''' Forward moves by step: 0→1, 3→4, 4→5, 5→13, 13→12, 12→6, and step 11 tries a connection. Any
    ''' other step keeps stato, and nuovaTab then just re-adds the same page.
    ''' </summary>
    Private Sub btnAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvanti.Click

        If stato = 0 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso

        ElseIf stato = 3 Then
            stato = 4
            setStato4()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

        ElseIf stato = 4 Then
            stato = 5
            setStato5()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 5 Then
            stato = 13    'settaggi
            setStato13()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 12 Then    ' ModBus
            stato = 6
            stato6()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 13 Then    '  settaggi avanzati 
            stato = 12
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True

        ElseIf stato = 11 Then ' stato 11 : scelta porta seriale offline

            setOffline(False)

            Try
                ' The manual test always probes with the first baud entry, the first parity entry
                ' and address 1, whatever was selected before.
                cmbModbusBaud.SelectedIndex = 0
                cmbModbusParity.SelectedIndex = 0
                numModbusAddr.Value = 1
                Dim baud As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
                ' Keeps the text before the first space, so an item starting "19200 " gives 19200.
                ' An item with no space throws and ends in the catch below.
                baud = baud.Substring(0, baud.IndexOf(" "))

                'se il init ha la possibilità di connettersi si passa al punto 7 DISPOSITIVO CONNESSO
                If checkConnected(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(baud), cmbModbusParity.SelectedIndex, Convert.ToInt32(numModbusAddr.Value)) Then

                    'se il fw è OK
                    If check_fw_rel(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(baud), cmbModbusParity.SelectedIndex, Convert.ToInt32(numModbusAddr.Value)) Then

                        'test di rilettura effettuato con successo
                        Timer2.Stop()   ' appena in tempo perchè scatta al completare della lettura del FW

                        ' Step 7 is the connected page; only this branch reaches it from step 11.
                        stato = 7
                        btnAvanti.Enabled = False
                        btnIndietro.Enabled = True
                        visualizzaMsg(My.Resources.ConnessoaZ + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + baud + " Parity : " + cmbModbusParity.SelectedItem)
                        showStatoConnesso()

                    Else
                        'FW NON OK

                        visualizzaMsg(My.Resources.FwError)
                        txtStato.Text = My.Resources.StNonConnesso
                        stato = 11
                        btnAvanti.Enabled = True
                        btnIndietro.Enabled = True
                    End If

                Else

                    ' messagio di NON connesso e resta nello stato 11
                    visualizzaMsg(My.Resources.NonConnessoaZ)
                    txtStato.Text = My.Resources.StNonConnesso
                    stato = 11
                    btnAvanti.Enabled = True
                    btnIndietro.Enabled = True
                End If
            Catch ex As Exception
                ' On an exception stato stays 11, so the user can choose another port and press
                ' forward again.
                visualizzaMsg(My.Resources.NonConnessoaZ)
                txtStato.Text = My.Resources.StNonConnesso
            End Try
        End If
        nuovaTab()

    End Sub
    ''' <summary>
    ''' Index 0 of cmbMBon disables the protocol group box; any other index enables it.
    ''' </summary>
    Private Sub stato12()

        If cmbMBon.SelectedIndex = 0 Then
            DratefenGroupBoxProtocol.Enabled = False
        Else
            DratefenGroupBoxProtocol.Enabled = True
        End If

    End Sub
    Private Sub showStatoConnesso()

        txtStato.Text = My.Resources.StConnesso
        ' Appends the fw value read by check_fw_rel; if no read has succeeded yet, it shows
        ' whatever fw already held.
        txtStato.Text = txtStato.Text + String.Format("{0}", fw)

    End Sub
    Private Sub showStatoDisconnesso()

        txtStato.Text = My.Resources.StNonConnesso

    End Sub

    ''' <summary>
    ''' Replaces the single visible page with tabs(stato), so stato must be a valid index into tabs
    ''' when this runs.
    ''' </summary>
    Private Sub nuovaTab()

        tabControl.TabPages.RemoveAt(0)
        tabControl.TabPages.Add(tabs(stato))
        tabControl.TabPages(0).Text = ""

    End Sub

    Private Function ricercaOffline() As Boolean

        Dim coms() As String

        ' Fills the port list, then probes each port at 2400 baud, no parity and address 1,
        ' stopping at the first one that answers. Both exits return False and set the
        ' not-connected status, so the probe only decides whether the remaining ports are tried.
        coms = mCom.Get_Serial() ' Legge l'elenco delle porte


        System.Array.Sort(coms)
        ' Sorting then reversing gives descending text order; because the comparison is by text,
        ' COM2 comes before COM10.
        System.Array.Reverse(coms)

        If coms.Length > 0 Then

            cmbModbusCom.Items.Clear()
            cmbModbusCom.Items.AddRange(coms)
            cmbModbusCom.SelectedIndex = 0

            For j = 0 To coms.Length - 1

                If checkConnected(coms(j), 2400, 0, 1) Then
                    txtStato.Text = My.Resources.StNonConnesso

                    Return False
                End If
            Next

        End If
        txtStato.Text = My.Resources.StNonConnesso
        Return False
    End Function

    ''' <summary>
    ''' Starts automatic search: it shows the searching page, turns off both navigation buttons,
    ''' resets the search counters and hands the work to Timer3, which ends it by setting stato to 7
    ''' or 1.
    ''' </summary>
    Private Sub btnRicercaAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaAut.Click
        stato = 2
        nuovaTab()
        setOffline(False)


        btnIndietro.Enabled = False
        btnAvanti.Enabled = False

        pBarRicercaAut.Value = 0

        ricautAddr = 1
        ricautBaud = 0
        ricautParity = 0

        'recupera l'elenco delle porte di comunicazione dal sistema
        ricautComs = mCom.Get_Serial()
        Array.Sort(ricautComs)
        Array.Reverse(ricautComs)

        'se sono state trovate delle porte di comunicazione
        If ricautComs.Length > 0 Then

            ricautIndCom = 0
            ra_index = 0
            ra_newAddr = False
            Dim tent As Integer = 0

            ' Adds up the addresses in every ra_values range. Each entry has the form "baud
            ' index,parity index,min-max", so two commas are skipped before the range is read. For
            ' example, ranges 1-5 and 1-10 give 15.
            For j = 0 To ra_values.Length - 1
                Dim s As String = ra_values(j)

                s = s.Substring(s.IndexOf(",") + 1)    ' CAMBIAMENTO DI INIT TEXT
                s = s.Substring(s.IndexOf(",") + 1)    ' SECONDA COMMA NON C'ERA

                Dim sAddrMin As String = s.Substring(0, s.IndexOf("-"))
                Dim sAddrMax As String = s.Substring(s.IndexOf("-") + 1)

                tent = tent + CInt(sAddrMax) - CInt(sAddrMin) + 1
            Next
            ' Total number of probes across all ports; for example, 2 ports with 15 addresses each
            ' gives 30, the divisor for the progress bar.
            ra_total = ricautComs.Length * tent
            ra_tent = 1

            Timer3.Start()
        Else
            ' With no ports found, the wizard falls back to step 1 without starting the timer.
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Timer2_action()
    End Sub

    ''' <summary>
    ''' Closes any open port, reopens it with 8 data bits and one stop bit, and reads holding
    ''' register 0 once, with 1 retry and a 300 ms timeout. The device counts as present if that
    ''' value is 28, or if its high byte is 28; for example, 7180 = 28*256+12. On success the port
    ''' stays open; on any other result it is closed.
    ''' </summary>
    Private Function checkConnected(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean

        Try
            'chiudo la seriale
            If mCom.Serial_isOpen() Then mCom.Serial_Close()

            Dim pp As System.IO.Ports.Parity
            ' Maps the parity combo index: 0 is None, 2 is Even, and every other value is Odd.
            If p = 0 Then
                pp = IO.Ports.Parity.None
            ElseIf p = 2 Then
                pp = IO.Ports.Parity.Even
            Else
                pp = IO.Ports.Parity.Odd
            End If

            'apro la comunicazione seriale 
            mCom.Serial_Open(com, baud, pp, 8, IO.Ports.StopBits.One, 100, IO.Ports.Handshake.None)

            'aggancio l'oggetto modbus
            mRtu.Modbus_setSerial(mCom)

            mRtu.nRetry = 1
            mRtu.Timeout = 300
            mRtu.Address = addr

            'leggo il valore 0 in holding (valore conosciuto)
            Dim ris() As Integer = mRtu.Read_Holding_Registers(0, 1)

            If ris.Length = 1 AndAlso (ris(0) \ 256 = 28 Or ris(0) = 28) Then 'Se il dispositivo è : ZC8TC
                Return True
            Else
                mCom.Serial_Close()
                Return False
            End If


        Catch ex As Exception
            If mCom.Serial_isOpen() Then mCom.Serial_Close()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Reopens the port with 3 retries and an 800 ms timeout and reads holding register 1 into fw.
    ''' It closes the port and returns True whenever no exception occurs, even if the read returned
    ''' no value and fw is left unchanged. An exception closes the port and returns False.
    ''' </summary>
    Private Function check_fw_rel(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean

        Try
            ' Chiudiamo la seriale
            If mCom.Serial_isOpen() Then mCom.Serial_Close()

            Dim pp As System.IO.Ports.Parity
            If p = 0 Then
                pp = IO.Ports.Parity.None
            ElseIf p = 2 Then
                pp = IO.Ports.Parity.Even
            Else
                pp = IO.Ports.Parity.Odd
            End If
            mCom.Serial_Open(com, baud, pp, 8, IO.Ports.StopBits.One, 100, IO.Ports.Handshake.None)

            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Timeout = 800
            mRtu.Address = addr

            ' VIENE LETTO IL FW

            Dim ris() As Integer = mRtu.Read_Holding_Registers(1, 1)
            If ris.Length = 1 Then
                fw = ris(0)
            End If

            mCom.Serial_Close()
            Return True
        Catch ex As Exception

            If mCom.Serial_isOpen() Then mCom.Serial_Close()
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Back reverses the forward chain: 4→3, 5→4, 13→5, 12→13 and 6→12. The search and connection
    ''' steps 7, 8 and 11 go to 1, 9 goes to 8, 10 goes to 7, 17 goes to 9, and 0 stays at 0.
    ''' </summary>
    Private Sub btnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndietro.Click
        If stato = 0 Then
            stato = 0
            btnIndietro.Enabled = False
            btnAvanti.Enabled = True
            ' Inizzializzazione
        ElseIf stato = 1 Then
            stato = 0
            btnIndietro.Enabled = False
            btnAvanti.Enabled = True
            txtStato.Text = My.Resources.StNonConnesso
            'Bottone ricerca automatica periferica
        ElseIf stato = 3 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 4 Then
            stato = 3
            setStato3()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 5 Then
            stato = 4
            setStato4()

            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 6 Then       ' configurazione modbus
            stato = 12
            stato12()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 7 Then       ' Una periferica è stata trovata e connessa
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 8 Then       ' nessuna periferica trovata
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 9 Then       ' Ricerca periferica in corso

            stato = 8
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

        ElseIf stato = 10 Then       ' stato 10: inizio ricerca manuale in corso
            stato = 7
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

            ' Leaving step 10 stops all three timers, so no pending tick can change stato after
            ' the page switches.
            Timer2.Stop()
            Timer3.Stop()
            Timer4.Stop()

        ElseIf stato = 11 Then       ' stato 11 : scelta porta seriale offline
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            Timer2.Stop()

        ElseIf stato = 12 Then
            stato = 13
            setStato13()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 13 Then
            stato = 5
            setStato5()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 17 Then ' soft reset

            stato = 9
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True

        End If
        nuovaTab()

    End Sub


    ''' <summary>
    ''' Goes to step 7 with no connection check; setOffline(True) then limits which device actions
    ''' are enabled.
    ''' </summary>
    Private Sub btnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffline.Click

        stato = 7
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
        setOffline(True)

    End Sub

    ''' <summary>
    ''' Stores the mode in offline. Offline disables test, load and send-configuration, while
    ''' btnSendStrum stays enabled in both modes.
    ''' </summary>
    Private Sub setOffline(ByVal b As Boolean)

        offline = b

        If b Then
            btnTestCfg.Enabled = False
            btnLoadStrum.Enabled = False
            btnSendStrum.Enabled = True
            Btn_InviaCfg.Enabled = False
        Else
            Btn_InviaCfg.Enabled = True
            btnTestCfg.Enabled = True
            btnLoadStrum.Enabled = True
            btnSendStrum.Enabled = True
        End If

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        ' The timer is stopped while the blocking probe runs, so ticks cannot overlap; it is
        ' started again only when the search goes on.
        Timer3.Stop()

        ' Progress is ra_tent/ra_total as a percentage. ra_tent starts at 1, so with 30 probes the
        ' first tick shows about 3% and the last tick shows 100%.
        pBarRicercaAut.Value = (ra_tent * 100) / ra_total
        ra_tent = ra_tent + 1

        Dim s As String = ra_values(ra_index)

        Dim sBaudIndex As String = s.Substring(0, s.IndexOf(","))
        Dim baudIndex As Integer = Integer.Parse(sBaudIndex)

        s = s.Substring(s.IndexOf(",") + 1)      ' cambiamento del init text

        ' sBaudIndex is reused: it held the baud index and now holds the numeric text of that baud
        ' item, while baudIndex keeps the index for selecting it in the combo box later.
        sBaudIndex = cmbModbusBaud.Items(Int32.Parse(sBaudIndex))
        sBaudIndex = sBaudIndex.Substring(0, sBaudIndex.IndexOf(" "))

        Dim sParityIndex As String = s.Substring(0, s.IndexOf(","))

        s = s.Substring(s.IndexOf(",") + 1)

        Dim sAddrMin As String = s.Substring(0, s.IndexOf("-"))
        Dim sAddrMax As String = s.Substring(s.IndexOf("-") + 1)

        ' The address range is loaded once per ra_values entry; ra_newAddr is cleared below when
        ' the range runs out, so the next entry's range is loaded.
        If Not ra_newAddr Then
            ra_addr = CInt(sAddrMin)
            ra_addr_max = CInt(sAddrMax)
            ra_newAddr = True
        End If

        'se il dispositivo risponde, esco dalla ricerca automatica e setto la configurazione di comunicazione trovata
        If checkConnected(ricautComs(ricautIndCom), CInt(sBaudIndex), CInt(sParityIndex), ra_addr) Then
            'fw/rel compatibile: END!
            If check_fw_rel(ricautComs(ricautIndCom), CInt(sBaudIndex), CInt(sParityIndex), ra_addr) Then

                ' On success the combo boxes are set to the port, baud, parity and address that
                ' answered, so the later steps use the settings that were found.
                Timer2.Stop()

                cmbModbusCom.Items.Clear()
                cmbModbusCom.Items.AddRange(ricautComs)
                cmbModbusCom.SelectedIndex = ricautIndCom

                cmbModbusBaud.SelectedIndex = baudIndex
                cmbModbusParity.SelectedIndex = CInt(sParityIndex)
                numModbusAddr.Value = CDec(ra_addr)

                stato = 7
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
                nuovaTab()
                visualizzaMsg(My.Resources.ConnessoaZ + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + sBaudIndex + " Parity : " + cmbModbusParity.SelectedItem)
                showStatoConnesso()

            Else
                'FW/REL non compatibile: PROBLEM!!
                visualizzaMsg(My.Resources.FwError)
                txtStato.Text = My.Resources.StNonConnesso
                ' A device that answers but fails the firmware read ends the whole search at step
                ' 1 instead of trying the other combinations.
                stato = 1
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
            End If

        Else

            'altrimenti itero la ricerca
            ra_addr = ra_addr + 1

            'se ho superato questo giro di richieste sull'indirizzo
            If ra_addr > ra_addr_max Then
                ra_index = ra_index + 1

                'se ho fatto tutti i tentativi con questo combo sulla porta corrente
                If ra_index = ra_values.Length Then
                    ricautIndCom = ricautIndCom + 1

                    'se ho fatto tutti i combo su tutte le porte sono al termine
                    If ricautIndCom = ricautComs.Length Then
                        ' Every combination on every port has been tried; the search ends at step
                        ' 1 without restarting the timer.
                        visualizzaMsg(My.Resources.NonTrovatoZ)
                        txtStato.Text = My.Resources.StNonConnesso
                        stato = 1
                        nuovaTab()
                        btnIndietro.Enabled = True
                        btnAvanti.Enabled = False
                        Exit Sub
                    End If
                    ra_index = 0
                End If
                ra_newAddr = False
            End If
            Timer3.Start()
        End If

    End Sub

    ''' <summary>
    ''' Loads the default configuration from file before showing step 3, so that page opens with the
    ''' defaults filled in.
    ''' </summary>
    Private Sub btnNuovaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaCfg.Click

        btnIndietro.Enabled = True
        btnAvanti.Enabled = True

        loadCfgDefFromFile()

        stato = 3
        setStato3()
        nuovaTab()

    End Sub


End Class
