' Polls a field device over Modbus RTU on a serial port and shows the live readings of eight
' inputs with their fault LEDs. The same partial form also drives the wizard: each button and menu
' handler sets `stato`, calls `nuovaTab` to show the page for that step, and enables or disables
' the back and next buttons. `mCom` and `mRtu` are shared: the serial wrapper is opened and handed
' to the Modbus object before any register read. The constructor sets the thread culture from the
' ini file before the form loads, and that culture later controls number formatting and the help
' keywords. Other handlers refresh the COM port list, send configurations, check for updates
' against an XML file and open keyword help.
Imports System.IO.Ports
Imports System.IO
Imports System.Threading
Imports System.Globalization
Imports Controlli
Imports System.Xml

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serial wrapper that Timer4_Tick opens and passes to mRtu through Modbus_setSerial, so the
    ''' Modbus reads go through this same instance.
    ''' </summary>
    Dim mCom As New clsSeriale
    ''' <summary>
    ''' Modbus master that reads the holding registers. Its serial link, retry count, address and
    ''' timeout are set on every Timer4 tick.
    ''' </summary>
    Dim mRtu As New clsModbus
    Dim tabs() As TabPage = {}
    ''' <summary>
    ''' Current wizard step. Handlers set it before nuovaTab (values used here: 1, 2, 6, 7, 8, 11,
    ''' 17), and showHelp uses it as the ini key for the help keyword.
    ''' </summary>
    Dim stato As Integer = 0 '0 nessuna comunicazione con strumento
    'Inizializzazione del file di configurazione
    Private Shadows cult As String
    ' Sezione generale
    Private sezMain As String = "CONFIGURATION"
    ''' <summary>
    ''' Keys in the CONFIGURATION section. Mode and fault keys exist for each input, while filter,
    ''' rejection, unit and cold-junction keys are shared by each pair of inputs (1-2, 3-4, 5-6,
    ''' 7-8).
    ''' </summary>
    Private KeyIn1mode As String = "IN1 MODE"
    Private KeyIn1faultMode As String = "IN1 FAULT MODE"
    Private KeyIn1faultValue As String = "IN1 FAULT VALUE"
    Private KeyIn2mode As String = "IN2 MODE"
    Private KeyIn2faultMode As String = "IN2 FAULT MODE"
    Private KeyIn2faultValue As String = "IN2 FAULT VALUE"
    Private KeyIn12filter As String = "IN12 FILTER"
    Private KeyIn12Rej As String = "IN12 REJ"
    Private KeyIn12Unit As String = "IN12 UNIT"
    Private KeyIn12Giunto As String = "IN12 COLDJUNCTION"

    Private KeyIn3mode As String = "IN3 MODE"
    Private KeyIn3faultMode As String = "IN3 FAULT MODE"
    Private KeyIn3faultValue As String = "IN3 FAULT VALUE"
    Private KeyIn4mode As String = "IN4 MODE"
    Private KeyIn4faultMode As String = "IN4 FAULT MODE"
    Private KeyIn4faultValue As String = "IN4 FAULT VALUE"
    Private KeyIn34filter As String = "IN34 FILTER"
    Private KeyIn34Rej As String = "IN34 REJ"
    Private KeyIn34Unit As String = "IN34 UNIT"
    Private KeyIn34Giunto As String = "IN34 COLDJUNCTION"

    Private KeyIn5mode As String = "IN5 MODE"
    Private KeyIn5faultMode As String = "IN5 FAULT MODE"
    Private KeyIn5faultValue As String = "IN5 FAULT VALUE"
    Private KeyIn6mode As String = "IN6 MODE"
    Private KeyIn6faultMode As String = "IN6 FAULT MODE"
    Private KeyIn6faultValue As String = "IN6 FAULT VALUE"
    Private KeyIn56filter As String = "IN56 FILTER"
    Private KeyIn56Rej As String = "IN56 REJ"
    Private KeyIn56Unit As String = "IN56 UNIT"
    Private KeyIn56Giunto As String = "IN56 COLDJUNCTION"

    Private KeyIn7mode As String = "IN7 MODE"
    Private KeyIn7faultMode As String = "IN7 FAULT MODE"
    Private KeyIn7faultValue As String = "IN7 FAULT VALUE"
    Private KeyIn8mode As String = "IN8 MODE"
    Private KeyIn8faultMode As String = "IN8 FAULT MODE"
    Private KeyIn8faultValue As String = "IN8 FAULT VALUE"
    Private KeyIn78filter As String = "IN78 FILTER"
    Private KeyIn78Rej As String = "IN78 REJ"
    Private KeyIn78Unit As String = "IN78 UNIT"
    Private KeyIn78Giunto As String = "IN78 COLDJUNCTION"

    ' Sezione modbus
    Private keyModConfiguration As String = "CAN CONFIGURATION"
    ''' <summary>
    ''' Keys for the bus address and baud rate in the Modbus part of the configuration.
    ''' </summary>
    Private keyModAddr As String = "CAN ADDRESS"
    Private keyModBaud As String = "CAN BAUD"

    ''' <summary>
    ''' Declared with upper bound -1, so the array starts empty, and dimVALIS starts at 0 to match.
    ''' </summary>
    Dim VALIs(-1) As Integer ' Valori iniziali
    Dim dimVALIS As Integer = 0 ' Dimensione valori iniziali
    Dim wkdir As String = ""

    Dim LedFail1 As Integer = 0 ' Colore 1 per lampeggio errore del led error della modbus
    Dim LedFail2 As Integer = 0 ' Colore 2 per lampeggio errore del led error della modbus
    Dim LedFail3 As Integer = 0 ' Colore 3 per lampeggio errore del led error della modbus
    Dim LedFail4 As Integer = 0 ' Colore 4 per lampeggio errore del led error della modbus

    Dim ra_values() As String = {"0,0,1-2"}
    Dim ra_index As Integer = 0
    Dim ra_addr As Integer = 0
    Dim ra_addr_max As Integer = 0
    Dim ra_total As Integer = 0
    Dim ra_tent As Integer = 0
    Dim ra_newAddr As Boolean = True

    ''' <summary>
    ''' When True, Btn_InviaCfg_Click and btn_sendClone_Click must get a successful ricercaOffline
    ''' before they send anything. btnRicercaMan_Click clears it through setOffline(False).
    ''' </summary>
    Dim offline As Boolean = False

    ''' <summary>
    ''' Upper bound 7 gives eight slots, one for each input.
    ''' </summary>
    Dim inVfault(7) As Double
    Dim enChange As Boolean = False

    'MODIFICHE MASTER MULTIPOINT
    Private WithEvents TabPage10 As New DratefenTabPage

    ''' <summary>
    ''' On each tick, opens the selected COM port and configures mRtu with the chosen address. It
    ''' then reads four 8-register blocks, one for each input pair, to enable controls and choose
    ''' units. Next it reads the nine-word live block for the values and fault bits, and moves the
    ''' progress bar from 10 to 100 as the reads go on.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Try
            Dim sbaud As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            ' Keeps the text before the first space, so an item "9600 bps" gives "9600". An item
            ' with no space makes Substring throw, and the Catch below handles it.
            sbaud = sbaud.Substring(0, sbaud.IndexOf(" "))
            Dim MyParity As Parity
            ' Parity combo mapping: index 0 is None, index 2 is Even, and any other index
            ' (including 1) is Odd.
            If Me.cmbModbusParity.SelectedIndex = 0 Then
                MyParity = Parity.None
            Else
                If Me.cmbModbusParity.SelectedIndex = 2 Then
                    MyParity = Parity.Even
                Else
                    MyParity = Parity.Odd
                End If
            End If
            ' Frames use 8 data bits, one stop bit and no handshake.
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), sbaud, MyParity, 8, StopBits.One, 300, Handshake.None)

            mRtu.Modbus_setSerial(mCom)
            ' Each request is retried 3 times with a 3000 ms timeout, so an unresponsive device
            ' can hold this tick for several seconds.
            mRtu.nRetry = 3
            mRtu.Address = Me.numModbusAddr.Value
            mRtu.Timeout = 3000
            ' On a failed connection check, polling stops, the user is told to change the Modbus
            ' parameters, and the wizard returns to step 1 with both navigation buttons disabled.
            If (Not checkConnected(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), sbaud, MyParity, numModbusAddr.Value)) Then
                Timer4.Stop()
                visualizzaMsg(My.Resources.CambioParModbus)
                txtStato.Text = My.Resources.StNonConnesso
                stato = 1
                txtStato.Text = My.Resources.StNonConnesso
                btnAvanti.Enabled = False
                btnIndietro.Enabled = False
                nuovaTab()
            End If
            If (mCom.Serial_isOpen()) Then
                mCom.Serial_Close()
            End If
            Dim rx_values() As Integer
            pBarReading.Value = 10

            Dim rx_Voltage(7) As Boolean
            pBarReading.Value = 20

            ' In each 8-register block, word 0 enables the first input of the pair and word 1 the
            ' second; any nonzero value converts to True. Word 2 nonzero means mV, otherwise °C.
            rx_values = mRtu.Read_Holding_Registers(309, 8)

            If rx_values(0) Then
                txtTestIN1inizioScala.Enabled = True
                Me.txtIN1.Enabled = True
                Me.lblTestIN1.Enabled = True
                Me.pbIN1fault.Enabled = True
            Else
                txtTestIN1inizioScala.Enabled = False
                Me.txtIN1.Enabled = False
                Me.lblTestIN1.Enabled = False
                Me.pbIN1fault.Enabled = False
            End If
            ' The type code is offset by one into the combo items, so a register value of 0 shows
            ' cmbIN1tipo item 1.
            txtTestIN1inizioScala.Text = cmbIN1tipo.Items(rx_values(6) + 1)
            If rx_values(1) Then
                txtTestIN2inizioScala.Enabled = True
                Me.txtIN2.Enabled = True
                Me.lblTestIN2.Enabled = True
                Me.pbIN2fault.Enabled = True
            Else
                txtTestIN2inizioScala.Enabled = False
                Me.txtIN2.Enabled = False
                Me.lblTestIN2.Enabled = False
                Me.pbIN2fault.Enabled = False
            End If
            txtTestIN2inizioScala.Text = cmbIN2tipo.Items(rx_values(7) + 1)
            ' rx_Voltage(n) records the unit for pair n, and the value scaling after the last
            ' block depends on it.
            If rx_values(2) Then
                rx_Voltage(0) = True
                lblTestIN1.Text = "mV"
                lblTestIN2.Text = "mV"
            Else
                rx_Voltage(0) = False
                lblTestIN1.Text = "°C"
                lblTestIN2.Text = "°C"
            End If

            pBarReading.Value = 40

            ' Same block layout as the 309 block, applied to IN3 and IN4.
            rx_values = mRtu.Read_Holding_Registers(409, 8)
            If rx_values(0) Then
                txtTestIN3inizioScala.Enabled = True
                Me.txtIN3.Enabled = True
                Me.lblTestIN3.Enabled = True
                Me.pbIN3fault.Enabled = True
            Else
                txtTestIN3inizioScala.Enabled = False
                Me.txtIN3.Enabled = False
                Me.lblTestIN3.Enabled = False
                Me.pbIN3fault.Enabled = False
            End If
            txtTestIN3inizioScala.Text = cmbIN3tipo.Items(rx_values(6) + 1)
            If rx_values(1) Then
                txtTestIN4inizioScala.Enabled = True
                Me.txtIN4.Enabled = True
                Me.lblTestIN4.Enabled = True
                Me.pbIN4fault.Enabled = True
            Else
                txtTestIN4inizioScala.Enabled = False
                Me.txtIN4.Enabled = False
                Me.lblTestIN4.Enabled = False
                Me.pbIN4fault.Enabled = False
            End If
            txtTestIN4inizioScala.Text = cmbIN4tipo.Items(rx_values(7) + 1)
            If rx_values(2) Then
                rx_Voltage(1) = True
                lblTestIN3.Text = "mV"
                lblTestIN4.Text = "mV"
            Else
                rx_Voltage(1) = False
                lblTestIN3.Text = "°C"
                lblTestIN4.Text = "°C"
            End If
            pBarReading.Value = 60

            ' Same layout, applied to IN5 and IN6.
            rx_values = mRtu.Read_Holding_Registers(509, 8)
            If rx_values(0) Then
                txtTestIN5inizioScala.Enabled = True
                Me.txtIN5.Enabled = True
                Me.lblTestIN5.Enabled = True
                Me.pbIN5fault.Enabled = True
            Else
                txtTestIN5inizioScala.Enabled = False
                Me.txtIN5.Enabled = False
                Me.lblTestIN5.Enabled = False
                Me.pbIN5fault.Enabled = False
            End If
            txtTestIN5inizioScala.Text = cmbIN5tipo.Items(rx_values(6) + 1)
            If rx_values(1) Then
                txtTestIN6inizioScala.Enabled = True
                Me.txtIN6.Enabled = True
                Me.lblTestIN6.Enabled = True
                Me.pbIN6fault.Enabled = True
            Else
                txtTestIN6inizioScala.Enabled = False
                Me.txtIN6.Enabled = False
                Me.lblTestIN6.Enabled = False
                Me.pbIN6fault.Enabled = False
            End If
            txtTestIN6inizioScala.Text = cmbIN6tipo.Items(rx_values(7) + 1)
            If rx_values(2) Then
                rx_Voltage(2) = True
                lblTestIN5.Text = "mV"
                lblTestIN6.Text = "mV"
            Else
                rx_Voltage(2) = False
                lblTestIN5.Text = "°C"
                lblTestIN6.Text = "°C"
            End If
            pBarReading.Value = 80

            ' Same layout, applied to IN7 and IN8.
            rx_values = mRtu.Read_Holding_Registers(609, 8)
            If rx_values(0) Then
                txtTestIN7inizioScala.Enabled = True
                Me.txtIN7.Enabled = True
                Me.lblTestIN7.Enabled = True
                Me.pbIN7fault.Enabled = True
            Else
                txtTestIN7inizioScala.Enabled = False
                Me.txtIN7.Enabled = False
                Me.lblTestIN7.Enabled = False
                Me.pbIN7fault.Enabled = False
            End If
            txtTestIN7inizioScala.Text = cmbIN7tipo.Items(rx_values(6) + 1)
            If rx_values(1) Then
                txtTestIN8inizioScala.Enabled = True
                Me.txtIN8.Enabled = True
                Me.lblTestIN8.Enabled = True
                Me.pbIN8fault.Enabled = True
            Else
                txtTestIN8inizioScala.Enabled = False
                Me.txtIN8.Enabled = False
                Me.lblTestIN8.Enabled = False
                Me.pbIN8fault.Enabled = False
            End If
            txtTestIN8inizioScala.Text = cmbIN8tipo.Items(rx_values(7) + 1)
            If rx_values(2) Then
                rx_Voltage(3) = True
                lblTestIN7.Text = "mV"
                lblTestIN8.Text = "mV"
            Else
                rx_Voltage(3) = False
                lblTestIN7.Text = "°C"
                lblTestIN8.Text = "°C"
            End If

            ' Words 0 to 7 are the raw readings for IN1 to IN8, and word 8 holds the fault bits.
            ' mV pairs are divided by 100 and shown with two decimals (raw 1234 becomes 12.34); °C
            ' pairs are divided by 10 and shown with one decimal (1234 becomes 123.4). The decimal
            ' separator follows the culture set in the constructor.
            rx_values = mRtu.Read_Holding_Registers(2, 9)
            If rx_Voltage(0) Then
                txtIN1.Text = String.Format("{0:f2}", getint(rx_values(0)) / 100)
                txtIN2.Text = String.Format("{0:f2}", getint(rx_values(1)) / 100)
            Else
                txtIN1.Text = String.Format("{0:f1}", getint(rx_values(0)) / 10)
                txtIN2.Text = String.Format("{0:f1}", getint(rx_values(1)) / 10)
            End If
            If rx_Voltage(1) Then
                txtIN3.Text = String.Format("{0:f2}", getint(rx_values(2)) / 100)
                txtIN4.Text = String.Format("{0:f2}", getint(rx_values(3)) / 100)
            Else
                txtIN3.Text = String.Format("{0:f1}", getint(rx_values(2)) / 10)
                txtIN4.Text = String.Format("{0:f1}", getint(rx_values(3)) / 10)
            End If
            If rx_Voltage(2) Then
                txtIN5.Text = String.Format("{0:f2}", getint(rx_values(4)) / 100)
                txtIN6.Text = String.Format("{0:f2}", getint(rx_values(5)) / 100)
            Else
                txtIN5.Text = String.Format("{0:f1}", getint(rx_values(4)) / 10)
                txtIN6.Text = String.Format("{0:f1}", getint(rx_values(5)) / 10)
            End If
            If rx_Voltage(3) Then
                txtIN7.Text = String.Format("{0:f2}", getint(rx_values(6)) / 100)
                txtIN8.Text = String.Format("{0:f2}", getint(rx_values(7)) / 100)
            Else
                txtIN7.Text = String.Format("{0:f1}", getint(rx_values(6)) / 10)
                txtIN8.Text = String.Format("{0:f1}", getint(rx_values(7)) / 10)
            End If
            ' Leggo errori lettura input
            If (rx_values(8) And &H800) Then
                ' Fault bit 0x800 lights the IN1 LED, and each following input uses the next lower
                ' bit, down to 0x10 for IN8.
                pbIN1fault.BackgroundImage = My.Resources.led_acceso
            Else
                pbIN1fault.BackgroundImage = My.Resources.led_spento
            End If
            If (rx_values(8) And &H400) Then
                pbIN2fault.BackgroundImage = My.Resources.led_acceso
            Else
                pbIN2fault.BackgroundImage = My.Resources.led_spento
            End If
            If (rx_values(8) And &H200) Then
                pbIN3fault.BackgroundImage = My.Resources.led_acceso
            Else
                pbIN3fault.BackgroundImage = My.Resources.led_spento
            End If
            If (rx_values(8) And &H100) Then
                pbIN4fault.BackgroundImage = My.Resources.led_acceso
            Else
                pbIN4fault.BackgroundImage = My.Resources.led_spento
            End If
            If (rx_values(8) And &H80) Then
                pbIN5fault.BackgroundImage = My.Resources.led_acceso
            Else
                pbIN5fault.BackgroundImage = My.Resources.led_spento
            End If
            If (rx_values(8) And &H40) Then
                pbIN6fault.BackgroundImage = My.Resources.led_acceso
            Else
                pbIN6fault.BackgroundImage = My.Resources.led_spento
            End If
            If (rx_values(8) And &H20) Then
                pbIN7fault.BackgroundImage = My.Resources.led_acceso
            Else
                pbIN7fault.BackgroundImage = My.Resources.led_spento
            End If
            If (rx_values(8) And &H10) Then
                pbIN8fault.BackgroundImage = My.Resources.led_acceso
            Else
                pbIN8fault.BackgroundImage = My.Resources.led_spento
            End If
            ' Any bit in 0xF00F, meaning the top and bottom four bits that no input uses, lights
            ' the internal error LED.
            If (rx_values(8) And &HF00F) Then
                pbErrInt.BackgroundImage = My.Resources.led_acceso
            Else
                pbErrInt.BackgroundImage = My.Resources.led_spento
            End If

            pBarReading.Value = 100
            ' Closing the port on success lets the next tick open it again without a conflict.
            mCom.Serial_Close()
        Catch ex As Exception
            ' Any failure, such as a bad combo selection, a communication error or a short reply,
            ' is swallowed here. The port is released, and the progress bar stays wherever it
            ' stopped.
            If (mCom.Serial_isOpen()) Then
                mCom.Serial_Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Every close goes through this confirmation, including ExitToolStripMenuItem_Click, because
    ''' Me.Close raises FormClosing. Answering no cancels the close.
    ''' </summary>
    Private Sub Procedura_guidata_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (Not visualizzaConfermaMsg(My.Resources.FinePrg)) Then
            e.Cancel = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Replaces the whole menu strip with only FileToolStripMenuItem1.
    ''' </summary>
    Sub EasySetupInit()
        MenuStrip1.Items.Clear()
        MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {FileToolStripMenuItem1})
    End Sub

    Sub New()
        ' The ini file is at Documents\Dratefen\EAsy_ZC_8TC\EAsy_ZC_8TC.ini. It is read before
        ' InitializeComponent so the culture is set before the localized form resources load.
        inifile = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        inifile = System.IO.Path.Combine(inifile, "Dratefen")
        inifile = System.IO.Path.Combine(inifile, "EAsy_ZC_8TC")
        inifile = System.IO.Path.Combine(inifile, "EAsy_ZC_8TC.ini")

        Try
            ' If the language entry cannot be read, or its value is not a valid culture name, the
            ' Catch falls back to "en".
            cult = INI_LEGGI(inifile, sezGenerale, keyLang, "en")     ' eseguo lettura lingua

            ' The UI culture chooses which localized resources load. The culture sets number
            ' formatting, such as the decimal separator used when readings are displayed.
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture(cult)
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.CreateSpecificCulture(cult)
        Catch ex As Exception
            cult = "en"     ' eseguo Inizializzazione di default se non esiste la voce relativa alla lingua
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture(cult)
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.CreateSpecificCulture(cult)
        End Try

        InitializeComponent()

        ' MODIFICHE
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.EnableNotifyMessage, True)
        ' Applies the style flags set on the line above. Double buffering reduces flicker when the
        ' form repaints often.
        Me.UpdateStyles()
        ' FINE MODIFICHE

        '
        ' Add any initialization after the InitializeComponent() call.
        '

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' The working directory is read from the ini file (default empty) to preselect the folder.
        ' It is written back only when the user confirms with OK.
        wkdir = INI_LEGGI(inifile, sezGenerale, keyWkDir, "")
        Dim fbd As New FolderBrowserDialog
        fbd.Description = My.Resources.WorkDir
        fbd.SelectedPath = wkdir
        If (fbd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            wkdir = fbd.SelectedPath
            INI_SCRIVI(inifile, sezGenerale, keyWkDir, wkdir)
        End If

    End Sub

    ''' <summary>
    ''' Stops the automatic search timer and returns to step 1 with both navigation buttons
    ''' disabled.
    ''' </summary>
    Private Sub btnStopRicAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopRicAut.Click
        Timer3.Stop()
        stato = 1
        txtStato.Text = My.Resources.StNonConnesso
        nuovaTab()
        btnIndietro.Enabled = False
        btnAvanti.Enabled = False
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        showHelp()
    End Sub

    Private Sub ButtonHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHome.Click

        ' All three timers are stopped first, so no port refresh, search or polling tick runs
        ' after the page changes. Unlike btnStopRicAut_Click, this leaves navigation enabled.
        Timer4.Stop()
        Timer3.Stop()
        Timer2.Stop()
        stato = 1
        txtStato.Text = My.Resources.StNonConnesso
        btnAvanti.Enabled = True
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub

    ''' <summary>
    ''' Uses characters 1, 2 and 3 as single-digit major, minor and build numbers and ignores
    ''' character 0. For example "v123" gives 1.2.3.0. A non-digit or a string shorter than four
    ''' characters throws, and checkVersione catches that.
    ''' </summary>
    Private Function convertVersionDratefen(ByVal s As String) As Version
        Dim v1 As Int32 = CType(s.Substring(1, 1), Int32)
        Dim v2 As Int32 = CType(s.Substring(2, 1), Int32)
        Dim v3 As Int32 = CType(s.Substring(3, 1), Int32)
        Return New Version(v1, v2, v3, 0)
    End Function
    ''' <summary>
    ''' Reads an update XML file whose location comes from the ini file, and works only if its root
    ''' element has the name stored under keyUpdateName. Each text node is assigned to the last
    ''' element name seen, which fills `ver` from "version" and `url` from "url". The result is then
    ''' compared with the running assembly's version.
    ''' </summary>
    Private Sub checkVersione()
        Dim ver As Version = Nothing
        Dim url As String = ""
        Dim reader As XmlTextReader = Nothing
        Try
            Dim xmlurl As String = INI_LEGGI(inifile, sezGenerale, keyUpdate, "")
            reader = New XmlTextReader(xmlurl)
            ' DTDs are skipped rather than processed while the file is read.
            reader.DtdProcessing = DtdProcessing.Ignore

            reader.MoveToContent()
            Dim elementName As String = ""

            '  APPROACH: Loop through the XML structure
            '  reading the information until the end
            '  element is encountered
            If ((reader.NodeType = XmlNodeType.Element) And _
             (reader.Name = INI_LEGGI(inifile, sezGenerale, keyUpdateName, ""))) Then


                ' The loop reads to the end of the document. A text node under any element other
                ' than "version" or "url" is ignored.
                While reader.Read()


                    If (reader.NodeType = XmlNodeType.Element) Then
                        elementName = reader.Name

                    Else

                        If ((reader.NodeType = XmlNodeType.Text) And (reader.HasValue)) Then

                            Select Case elementName
                                Case "version"
                                    ver = convertVersionDratefen(reader.Value)
                                Case "url"
                                    url = reader.Value
                            End Select

                        End If
                    End If
                End While
            End If
            reader.Close()
            ' If the root name did not match or no version was found, `ver` stays Nothing.
            ' Version.CompareTo(Nothing) is positive, so the user sees the up-to-date message.
            If (Reflection.Assembly.GetExecutingAssembly().GetName().Version.CompareTo(ver) < 0) Then
                If (visualizzaConfermaMsg(My.Resources.nuovaVersione)) Then
                    If url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse url.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                        System.Diagnostics.Process.Start(url)
                    End If
                End If
            Else
                visualizzaMsg(My.Resources.versioneAggiornata)
            End If

        Catch ex As Exception
            ' The reader is closed before the error dialog appears, whichever step failed.
            If reader IsNot Nothing Then reader.Close()
            visualizzaMsgErrore(My.Resources.Aggiornamento, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Combo index 0 (ASCII) hides the ten address-switch labels and pictures and shows the baud
    ''' and address labels; any other index does the reverse. The integers 0 and 1 convert to False
    ''' and True for Visible.
    ''' </summary>
    Private Sub stato6()
        'Gestione della Visibilit� degli interrutori in base al protocollo modbus
        If cmbMBon.SelectedIndex = 0 Then
            'ASCII
            labelSwitchAddr1.Visible = 0
            labelSwitchAddr2.Visible = 0
            labelSwitchAddr3.Visible = 0
            labelSwitchAddr4.Visible = 0
            labelSwitchAddr5.Visible = 0
            labelSwitchAddr6.Visible = 0
            labelSwitchAddr7.Visible = 0
            labelSwitchAddr8.Visible = 0
            labelSwitchAddr9.Visible = 0
            labelSwitchAddr10.Visible = 0

            picSwitchAddr1.Visible = 0
            picSwitchAddr2.Visible = 0
            picSwitchAddr3.Visible = 0
            picSwitchAddr4.Visible = 0
            picSwitchAddr5.Visible = 0
            picSwitchAddr6.Visible = 0
            picSwitchAddr7.Visible = 0
            picSwitchAddr8.Visible = 0
            picSwitchAddr9.Visible = 0
            picSwitchAddr10.Visible = 0

            LabelBaud.Visible = True
            LabelAddr.Visible = True
        Else
            'RTU
            labelSwitchAddr1.Visible = 1
            labelSwitchAddr2.Visible = 1
            labelSwitchAddr3.Visible = 1
            labelSwitchAddr4.Visible = 1
            labelSwitchAddr5.Visible = 1
            labelSwitchAddr6.Visible = 1
            labelSwitchAddr7.Visible = 1
            labelSwitchAddr8.Visible = 1
            labelSwitchAddr9.Visible = 1
            labelSwitchAddr10.Visible = 1

            picSwitchAddr1.Visible = 1
            picSwitchAddr2.Visible = 1
            picSwitchAddr3.Visible = 1
            picSwitchAddr4.Visible = 1
            picSwitchAddr5.Visible = 1
            picSwitchAddr6.Visible = 1
            picSwitchAddr7.Visible = 1
            picSwitchAddr8.Visible = 1
            picSwitchAddr9.Visible = 1
            picSwitchAddr10.Visible = 1

            LabelBaud.Visible = False
            LabelAddr.Visible = False
        End If
    End Sub


    Private Sub showHelp()
        ' The help file is looked up next to the executable under a localized file name.
        Dim helpfile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), My.Resources.HelpFile)
        Try
            ' The help section name is sezHelp followed by the culture code, for example with
            ' "en", and the key is the step number as text, such as "11" for the manual search
            ' page. If this throws, the help opens without a keyword.
            Dim keyword As String = INI_LEGGI(inifile, sezHelp & cult, String.Format("{0}", stato), "")
            Help.ShowHelp(Me, helpfile, HelpNavigator.KeywordIndex, keyword)
        Catch ex As Exception
            Help.ShowHelp(Me, helpfile)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the COM port list in descending string order: ports COM1, COM2 and COM10 sort to
    ''' COM1, COM10, COM2 and are shown as COM2, COM10, COM1. The earlier selection is restored by
    ''' position, not by name. If that index is now out of range, the exception is swallowed and
    ''' nothing is selected.
    ''' </summary>
    Private Sub Timer2_action()
        Try
            Dim indCom As Integer = cmbModbusCom.SelectedIndex
            Dim coms() As String = mCom.Get_Serial()
            Array.Sort(coms)
            Array.Reverse(coms)
            cmbModbusCom.Items.Clear()
            For i As Integer = 0 To coms.Length - 1
                cmbModbusCom.Items.Add(coms(i))
            Next
            If (coms.Length > 0) Then
                cmbModbusCom.SelectedIndex = indCom
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Timer2_Tick_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2_action()
    End Sub

    ''' <summary>
    ''' Opens step 8 with only the back button enabled.
    ''' </summary>
    Private Sub btnModCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModCfg.Click
        stato = 8
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub

    ''' <summary>
    ''' Returns to step 7 with only the back button enabled.
    ''' </summary>
    Private Sub ButtonTornaMenuCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTornaMenuCfg.Click
        stato = 7
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub

    Private Sub LinguaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinguaToolStripMenuItem1.Click
        cambiaLingua(True)
    End Sub

    Private Sub ControllaAggiornamentoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControllaAggiornamentoToolStripMenuItem1.Click
        checkVersione()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Manual search goes to step 11 with parity index 0 (None) and baud index 4. It fills the port
    ''' list at once, then leaves Timer2 to keep it current, and switches out of offline mode.
    ''' </summary>
    Private Sub btnRicercaMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaMan.Click
        stato = 11
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        cmbModbusParity.SelectedIndex = 0
        cmbModbusBaud.SelectedIndex = 4
        Timer2_action()
        Timer2.Start()
        setOffline(False)
    End Sub

    Private Sub btn_sendClone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sendClone.Click
        If offline Then
            If Not ricercaOffline() Then
                visualizzaMsg(My.Resources.impostaAddrModbus1)
                Exit Sub
            End If
        End If

        ' Forces combo index 1, the RTU branch in stato6, before the address is copied and the
        ' configuration is sent.
        cmbMBon.SelectedIndex = 1

        NumericUpDownModbusNewAddr.Value = numAddrSendMult.Value

        pBarMult.Value = 0
        pBarMult.Visible = True
        Dim inviato As Boolean = sendModbus(pBarMult, True)
        pBarMult.Value = 0
        pBarMult.Visible = False
        ' If the send fails, the wizard goes to step 2 with parity None and baud index 6, and
        ' restarts the port list refresh.
        If (Not inviato) Then
            stato = 2
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
            cmbModbusParity.SelectedIndex = 0
            cmbModbusBaud.SelectedIndex = 6
            Timer2_action()
            Timer2.Start()
        End If
    End Sub

    Private Sub btnSendMultipleStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendMultipleStrum.Click
        stato = 17
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
    End Sub

    Private Sub cmbMBon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMBon.SelectedIndexChanged
        ' Index 0 (ASCII in stato6) disables the protocol settings group.
        If cmbMBon.SelectedIndex = 0 Then
            DratefenGroupBoxProtocol.Enabled = False
        Else
            DratefenGroupBoxProtocol.Enabled = True
        End If
    End Sub

    Private Sub Btn_InviaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_InviaCfg.Click
        If (offline) Then
            ' In offline mode, a failed ricercaOffline sends the user to step 6. Any combo left
            ' without a selection (-1) gets index 0, so later reads of SelectedIndex find a valid
            ' item.
            If Not ricercaOffline() Then
                stato = 6
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
                'MODIFICHE
                If (cmbModbusParity.SelectedIndex = -1) Then
                    cmbModbusParity.SelectedIndex = 0
                End If
                If (cmbModbusBaud.SelectedIndex = -1) Then
                    cmbModbusBaud.SelectedIndex = 0
                End If
                ' FINE MODIFICHE
                Timer2_action()
                Timer2.Start()
                Exit Sub
            End If
        End If
        pBar1.Value = 0
        pBar1.Visible = True
        ' The progress bar is shown only while sendModbus runs and is reset to 0 afterwards.
        sendModbus(pBar1, True)
        pBar1.Value = 0
        pBar1.Visible = False
    End Sub
    ''' <summary>
    ''' Converte il valore in un valore unsigned
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Int32_To_UnsignedShort(ByVal val As Int32) As Int32
        ' Maps a negative value into 0 to 65535 by adding 0x10000, so -1 becomes 65535 and -32768
        ' becomes 32768. Non-negative values are returned unchanged.
        Dim tmp As Int32
        If (val < 0) Then
            tmp = &H10000 + val
        Else
            tmp = val
        End If
        Return tmp
    End Function

    Private Sub RitardoBloccante()
        ' Blocks the calling thread for 500 ms. On the UI thread, the form does not repaint or
        ' respond during that time.
        System.Threading.Thread.Sleep(500)
    End Sub

    Private Sub TabPage35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage35.Click

    End Sub
End Class
