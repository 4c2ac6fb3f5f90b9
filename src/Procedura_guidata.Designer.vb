Partial Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox38 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox39 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox40 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox41 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox42 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox43 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox44 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox45 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox46 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox47 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox48 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox49 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox50 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox51 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox52 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox53 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox54 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox55 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox56 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox57 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox58 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox59 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox60 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox61 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox62 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Procedura_guidata))
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinguaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllaAggiornamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabControl = New EasyZC8TC.DratefenTabControl()
        Me.TabPage35 = New EasyZC8TC.DratefenTabPage()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label_versione = New System.Windows.Forms.Label()
        Me.TabPage30 = New EasyZC8TC.DratefenTabPage()
        Me.btnRicercaAut = New System.Windows.Forms.Button()
        Me.btnRicercaMan = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.TabPage31 = New EasyZC8TC.DratefenTabPage()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.pBarRicercaAut = New System.Windows.Forms.ProgressBar()
        Me.btnStopRicAut = New System.Windows.Forms.Button()
        Me.TabPage2 = New EasyZC8TC.DratefenTabPage()
        Me.gbIN1 = New EasyZC8TC.DratefenGroupBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cmbIN1tipo = New System.Windows.Forms.ComboBox()
        Me.lblIN1descr = New System.Windows.Forms.Label()
        Me.cmbIN1fault = New System.Windows.Forms.ComboBox()
        Me.lblIN1descrFault = New System.Windows.Forms.Label()
        Me.numIN1fault = New System.Windows.Forms.NumericUpDown()
        Me.lblIN1fault = New System.Windows.Forms.Label()
        Me.DratefenGroupBox2 = New EasyZC8TC.DratefenGroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cmbIN2tipo = New System.Windows.Forms.ComboBox()
        Me.lblIN2descr = New System.Windows.Forms.Label()
        Me.cmbIN2fault = New System.Windows.Forms.ComboBox()
        Me.lblIN2descrFault = New System.Windows.Forms.Label()
        Me.numIN2fault = New System.Windows.Forms.NumericUpDown()
        Me.lblIN2fault = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cmbIN12unit = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmbIN12giunto = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbIN12rej = New System.Windows.Forms.ComboBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.cmbIN12filtro = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New EasyZC8TC.DratefenTabPage()
        Me.DratefenGroupBox5 = New EasyZC8TC.DratefenGroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cmbIN3tipo = New System.Windows.Forms.ComboBox()
        Me.lblIN3descr = New System.Windows.Forms.Label()
        Me.cmbIN3fault = New System.Windows.Forms.ComboBox()
        Me.lblIN3descrFault = New System.Windows.Forms.Label()
        Me.numIN3fault = New System.Windows.Forms.NumericUpDown()
        Me.lblIN3fault = New System.Windows.Forms.Label()
        Me.DratefenGroupBox3 = New EasyZC8TC.DratefenGroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cmbIN4tipo = New System.Windows.Forms.ComboBox()
        Me.lblIN4descr = New System.Windows.Forms.Label()
        Me.cmbIN4fault = New System.Windows.Forms.ComboBox()
        Me.lblIN4descrFault = New System.Windows.Forms.Label()
        Me.numIN4fault = New System.Windows.Forms.NumericUpDown()
        Me.lblIN4fault = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cmbIN34unit = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.cmbIN34giunto = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cmbIN34rej = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cmbIN34filtro = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New EasyZC8TC.DratefenTabPage()
        Me.DratefenGroupBox7 = New EasyZC8TC.DratefenGroupBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cmbIN5tipo = New System.Windows.Forms.ComboBox()
        Me.lblIN5descr = New System.Windows.Forms.Label()
        Me.cmbIN5fault = New System.Windows.Forms.ComboBox()
        Me.lblIN5descrFault = New System.Windows.Forms.Label()
        Me.numIN5fault = New System.Windows.Forms.NumericUpDown()
        Me.lblIN5fault = New System.Windows.Forms.Label()
        Me.DratefenGroupBox6 = New EasyZC8TC.DratefenGroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cmbIN6tipo = New System.Windows.Forms.ComboBox()
        Me.lblIN6descr = New System.Windows.Forms.Label()
        Me.cmbIN6fault = New System.Windows.Forms.ComboBox()
        Me.lblIN6descrFault = New System.Windows.Forms.Label()
        Me.numIN6fault = New System.Windows.Forms.NumericUpDown()
        Me.lblIN6fault = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cmbIN56unit = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cmbIN56giunto = New System.Windows.Forms.ComboBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.cmbIN56rej = New System.Windows.Forms.ComboBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.cmbIN56filtro = New System.Windows.Forms.ComboBox()
        Me.TabPage26 = New EasyZC8TC.DratefenTabPage()
        Me.Btn_InviaCfg = New System.Windows.Forms.Button()
        Me.btnSaveCfgFile = New System.Windows.Forms.Button()
        Me.ButtonTornaMenuCfg = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelBaud = New System.Windows.Forms.Label()
        Me.LabelAddr = New System.Windows.Forms.Label()
        Me.picSwitchAddr1 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr1 = New System.Windows.Forms.Label()
        Me.picSwitchAddr2 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr2 = New System.Windows.Forms.Label()
        Me.picSwitchAddr3 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr3 = New System.Windows.Forms.Label()
        Me.picSwitchAddr4 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr4 = New System.Windows.Forms.Label()
        Me.picSwitchAddr5 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr5 = New System.Windows.Forms.Label()
        Me.picSwitchAddr6 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr6 = New System.Windows.Forms.Label()
        Me.picSwitchAddr7 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr7 = New System.Windows.Forms.Label()
        Me.picSwitchAddr8 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr8 = New System.Windows.Forms.Label()
        Me.picSwitchAddr9 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr9 = New System.Windows.Forms.Label()
        Me.picSwitchAddr10 = New System.Windows.Forms.PictureBox()
        Me.labelSwitchAddr10 = New System.Windows.Forms.Label()
        Me.TabPage27 = New EasyZC8TC.DratefenTabPage()
        Me.btnNuovaCfg = New System.Windows.Forms.Button()
        Me.btnModCfg = New System.Windows.Forms.Button()
        Me.btnTestCfg = New System.Windows.Forms.Button()
        Me.TabPage28 = New EasyZC8TC.DratefenTabPage()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.btnLoadStrum = New System.Windows.Forms.Button()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.TabPage29 = New EasyZC8TC.DratefenTabPage()
        Me.btnSendStrum = New System.Windows.Forms.Button()
        Me.btnChangeCfg = New System.Windows.Forms.Button()
        Me.btnSendMultipleStrum = New System.Windows.Forms.Button()
        Me.pBar3 = New System.Windows.Forms.ProgressBar()
        Me.TabPage5 = New EasyZC8TC.DratefenTabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTestIN1inizioScala = New System.Windows.Forms.TextBox()
        Me.txtIN1 = New System.Windows.Forms.TextBox()
        Me.lblTestIN1 = New System.Windows.Forms.Label()
        Me.pbIN1fault = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTestIN2inizioScala = New System.Windows.Forms.TextBox()
        Me.txtIN2 = New System.Windows.Forms.TextBox()
        Me.lblTestIN2 = New System.Windows.Forms.Label()
        Me.pbIN2fault = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTestIN3inizioScala = New System.Windows.Forms.TextBox()
        Me.txtIN3 = New System.Windows.Forms.TextBox()
        Me.lblTestIN3 = New System.Windows.Forms.Label()
        Me.pbIN3fault = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTestIN4inizioScala = New System.Windows.Forms.TextBox()
        Me.txtIN4 = New System.Windows.Forms.TextBox()
        Me.lblTestIN4 = New System.Windows.Forms.Label()
        Me.pbIN4fault = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTestIN5inizioScala = New System.Windows.Forms.TextBox()
        Me.txtIN5 = New System.Windows.Forms.TextBox()
        Me.lblTestIN5 = New System.Windows.Forms.Label()
        Me.pbIN5fault = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTestIN6inizioScala = New System.Windows.Forms.TextBox()
        Me.txtIN6 = New System.Windows.Forms.TextBox()
        Me.lblTestIN6 = New System.Windows.Forms.Label()
        Me.pbIN6fault = New System.Windows.Forms.PictureBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtTestIN7inizioScala = New System.Windows.Forms.TextBox()
        Me.txtIN7 = New System.Windows.Forms.TextBox()
        Me.lblTestIN7 = New System.Windows.Forms.Label()
        Me.pbIN7fault = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTestIN8inizioScala = New System.Windows.Forms.TextBox()
        Me.txtIN8 = New System.Windows.Forms.TextBox()
        Me.lblTestIN8 = New System.Windows.Forms.Label()
        Me.pbIN8fault = New System.Windows.Forms.PictureBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.pbErrInt = New System.Windows.Forms.PictureBox()
        Me.pBarReading = New System.Windows.Forms.ProgressBar()
        Me.TabPage1 = New EasyZC8TC.DratefenTabPage()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.cmbModbusCom = New System.Windows.Forms.ComboBox()
        Me.cmbModbusBaud = New System.Windows.Forms.ComboBox()
        Me.cmbModbusParity = New System.Windows.Forms.ComboBox()
        Me.numModbusAddr = New System.Windows.Forms.NumericUpDown()
        Me.TabPage6 = New EasyZC8TC.DratefenTabPage()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.cmbMBon = New System.Windows.Forms.ComboBox()
        Me.DratefenGroupBoxProtocol = New EasyZC8TC.DratefenGroupBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.NumericUpDownModbusNewAddr = New System.Windows.Forms.NumericUpDown()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.ComboBoxNewBaud = New System.Windows.Forms.ComboBox()
        Me.TabPage7 = New EasyZC8TC.DratefenTabPage()
        Me.DratefenGroupBox9 = New EasyZC8TC.DratefenGroupBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.cmbIN7tipo = New System.Windows.Forms.ComboBox()
        Me.lblIN7descr = New System.Windows.Forms.Label()
        Me.cmbIN7fault = New System.Windows.Forms.ComboBox()
        Me.lblIN7descrFault = New System.Windows.Forms.Label()
        Me.numIN7fault = New System.Windows.Forms.NumericUpDown()
        Me.lblIN7fault = New System.Windows.Forms.Label()
        Me.DratefenGroupBox8 = New EasyZC8TC.DratefenGroupBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cmbIN8tipo = New System.Windows.Forms.ComboBox()
        Me.lblIN8descr = New System.Windows.Forms.Label()
        Me.cmbIN8fault = New System.Windows.Forms.ComboBox()
        Me.lblIN8descrFault = New System.Windows.Forms.Label()
        Me.numIN8fault = New System.Windows.Forms.NumericUpDown()
        Me.lblIN8fault = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cmbIN78unit = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.cmbIN78giunto = New System.Windows.Forms.ComboBox()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.cmbIN78rej = New System.Windows.Forms.ComboBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.cmbIN78filtro = New System.Windows.Forms.ComboBox()
        Me.TabPage8 = New EasyZC8TC.DratefenTabPage()
        Me.TabPage9 = New EasyZC8TC.DratefenTabPage()
        Me.TabPage13 = New EasyZC8TC.DratefenTabPage()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.numAddrSendMult = New System.Windows.Forms.NumericUpDown()
        Me.btn_sendClone = New System.Windows.Forms.Button()
        Me.pBarMult = New System.Windows.Forms.ProgressBar()
        Me.btnIndietro = New System.Windows.Forms.Button()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.ButtonHome = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.txtStato = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.tabControl.SuspendLayout()
        Me.TabPage35.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gbIN1.SuspendLayout()
        Me.DratefenGroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.DratefenGroupBox5.SuspendLayout()
        Me.DratefenGroupBox3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.DratefenGroupBox7.SuspendLayout()
        Me.DratefenGroupBox6.SuspendLayout()
        Me.TabPage26.SuspendLayout()
        Me.TabPage27.SuspendLayout()
        Me.TabPage28.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.DratefenGroupBoxProtocol.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.DratefenGroupBox9.SuspendLayout()
        Me.DratefenGroupBox8.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(624, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1})
        '
        'FileToolStripMenuItem1
        '
        resources.ApplyResources(Me.FileToolStripMenuItem1, "FileToolStripMenuItem1")
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinguaToolStripMenuItem1, Me.ControllaAggiornamentoToolStripMenuItem1, Me.HelpToolStripMenuItem1, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        '
        'LinguaToolStripMenuItem1
        '
        resources.ApplyResources(Me.LinguaToolStripMenuItem1, "LinguaToolStripMenuItem1")
        '
        'ControllaAggiornamentoToolStripMenuItem1
        '
        resources.ApplyResources(Me.ControllaAggiornamentoToolStripMenuItem1, "ControllaAggiornamentoToolStripMenuItem1")
        '
        'HelpToolStripMenuItem1
        '
        resources.ApplyResources(Me.HelpToolStripMenuItem1, "HelpToolStripMenuItem1")
        '
        'ToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'tabControl
        '
        Me.tabControl.Location = New System.Drawing.Point(12, 27)
        Me.tabControl.Size = New System.Drawing.Size(600, 400)
        ' off the tab order: the wizard swaps its only page, and focus must not fall on the empty strip
        Me.tabControl.TabStop = False
        Me.tabControl.Controls.Add(Me.TabPage35)
        Me.tabControl.Controls.Add(Me.TabPage30)
        Me.tabControl.Controls.Add(Me.TabPage31)
        Me.tabControl.Controls.Add(Me.TabPage2)
        Me.tabControl.Controls.Add(Me.TabPage3)
        Me.tabControl.Controls.Add(Me.TabPage4)
        Me.tabControl.Controls.Add(Me.TabPage26)
        Me.tabControl.Controls.Add(Me.TabPage27)
        Me.tabControl.Controls.Add(Me.TabPage28)
        Me.tabControl.Controls.Add(Me.TabPage29)
        Me.tabControl.Controls.Add(Me.TabPage5)
        Me.tabControl.Controls.Add(Me.TabPage1)
        Me.tabControl.Controls.Add(Me.TabPage6)
        Me.tabControl.Controls.Add(Me.TabPage7)
        Me.tabControl.Controls.Add(Me.TabPage8)
        Me.tabControl.Controls.Add(Me.TabPage9)
        Me.tabControl.Controls.Add(Me.TabPage13)
        Me.tabControl.Controls.Add(Me.TabPage10)
        '
        'TabPage35
        '
        Me.TabPage35.Location = New System.Drawing.Point(4, 22)
        Me.TabPage35.Size = New System.Drawing.Size(592, 374)
        Me.TabPage35.Controls.Add(Me.Label123)
        Me.TabPage35.Controls.Add(Me.Label_versione)
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(20, 20)
        Me.Label123.Size = New System.Drawing.Size(550, 50)
        resources.ApplyResources(Me.Label123, "Label123")
        '
        'Label_versione
        '
        Me.Label_versione.AutoSize = True
        Me.Label_versione.Location = New System.Drawing.Point(20, 80)
        Me.Label_versione.Text = "VER"
        '
        'TabPage30
        '
        Me.TabPage30.Location = New System.Drawing.Point(4, 22)
        Me.TabPage30.Size = New System.Drawing.Size(592, 374)
        Me.TabPage30.Controls.Add(Me.btnRicercaAut)
        Me.TabPage30.Controls.Add(Me.btnRicercaMan)
        Me.TabPage30.Controls.Add(Me.btnOffline)
        '
        'btnRicercaAut
        '
        Me.btnRicercaAut.Location = New System.Drawing.Point(20, 20)
        Me.btnRicercaAut.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnRicercaAut, "btnRicercaAut")
        '
        'btnRicercaMan
        '
        Me.btnRicercaMan.Location = New System.Drawing.Point(20, 60)
        Me.btnRicercaMan.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnRicercaMan, "btnRicercaMan")
        '
        'btnOffline
        '
        Me.btnOffline.Location = New System.Drawing.Point(20, 100)
        Me.btnOffline.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnOffline, "btnOffline")
        '
        'TabPage31
        '
        Me.TabPage31.Location = New System.Drawing.Point(4, 22)
        Me.TabPage31.Size = New System.Drawing.Size(592, 374)
        Me.TabPage31.Controls.Add(Me.Label106)
        Me.TabPage31.Controls.Add(Me.pBarRicercaAut)
        Me.TabPage31.Controls.Add(Me.btnStopRicAut)
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(20, 20)
        resources.ApplyResources(Me.Label106, "Label106")
        '
        'pBarRicercaAut
        '
        Me.pBarRicercaAut.Location = New System.Drawing.Point(20, 50)
        Me.pBarRicercaAut.Size = New System.Drawing.Size(400, 23)
        '
        'btnStopRicAut
        '
        Me.btnStopRicAut.Location = New System.Drawing.Point(20, 85)
        Me.btnStopRicAut.Size = New System.Drawing.Size(100, 30)
        resources.ApplyResources(Me.btnStopRicAut, "btnStopRicAut")
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Size = New System.Drawing.Size(592, 374)
        Me.TabPage2.Controls.Add(Me.gbIN1)
        Me.TabPage2.Controls.Add(Me.DratefenGroupBox2)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.cmbIN12unit)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.cmbIN12giunto)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.cmbIN12rej)
        Me.TabPage2.Controls.Add(Me.Label130)
        Me.TabPage2.Controls.Add(Me.cmbIN12filtro)
        '
        'gbIN1
        '
        Me.gbIN1.Location = New System.Drawing.Point(10, 10)
        Me.gbIN1.Size = New System.Drawing.Size(280, 120)
        Me.gbIN1.Text = "IN1"
        Me.gbIN1.Controls.Add(Me.Label62)
        Me.gbIN1.Controls.Add(Me.cmbIN1tipo)
        Me.gbIN1.Controls.Add(Me.lblIN1descr)
        Me.gbIN1.Controls.Add(Me.cmbIN1fault)
        Me.gbIN1.Controls.Add(Me.lblIN1descrFault)
        Me.gbIN1.Controls.Add(Me.numIN1fault)
        Me.gbIN1.Controls.Add(Me.lblIN1fault)
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(10, 25)
        resources.ApplyResources(Me.Label62, "Label62")
        '
        'cmbIN1tipo
        '
        Me.cmbIN1tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN1tipo.Items.AddRange(New Object() {resources.GetString("cmbIN1tipo.Items"), "K", "J", "T", "E", "N", "R", "S", "B"})
        Me.cmbIN1tipo.Location = New System.Drawing.Point(110, 22)
        Me.cmbIN1tipo.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN1descr
        '
        Me.lblIN1descr.AutoSize = True
        Me.lblIN1descr.Location = New System.Drawing.Point(10, 55)
        resources.ApplyResources(Me.lblIN1descr, "lblIN1descr")
        '
        'cmbIN1fault
        '
        Me.cmbIN1fault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN1fault.Items.AddRange(New Object() {resources.GetString("cmbIN1fault.Items"), resources.GetString("cmbIN1fault.Items1")})
        Me.cmbIN1fault.Location = New System.Drawing.Point(110, 52)
        Me.cmbIN1fault.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN1descrFault
        '
        Me.lblIN1descrFault.AutoSize = True
        Me.lblIN1descrFault.Location = New System.Drawing.Point(10, 85)
        resources.ApplyResources(Me.lblIN1descrFault, "lblIN1descrFault")
        '
        'numIN1fault
        '
        Me.numIN1fault.Location = New System.Drawing.Point(110, 83)
        Me.numIN1fault.Size = New System.Drawing.Size(100, 20)
        Me.numIN1fault.Minimum = New Decimal(-3276.8)
        Me.numIN1fault.Maximum = New Decimal(3276.7)
        Me.numIN1fault.DecimalPlaces = 1
        '
        'lblIN1fault
        '
        Me.lblIN1fault.AutoSize = True
        Me.lblIN1fault.Location = New System.Drawing.Point(215, 85)
        Me.lblIN1fault.Text = "°C"
        '
        'DratefenGroupBox2
        '
        Me.DratefenGroupBox2.Location = New System.Drawing.Point(300, 10)
        Me.DratefenGroupBox2.Size = New System.Drawing.Size(280, 120)
        Me.DratefenGroupBox2.Text = "IN2"
        Me.DratefenGroupBox2.Controls.Add(Me.Label56)
        Me.DratefenGroupBox2.Controls.Add(Me.cmbIN2tipo)
        Me.DratefenGroupBox2.Controls.Add(Me.lblIN2descr)
        Me.DratefenGroupBox2.Controls.Add(Me.cmbIN2fault)
        Me.DratefenGroupBox2.Controls.Add(Me.lblIN2descrFault)
        Me.DratefenGroupBox2.Controls.Add(Me.numIN2fault)
        Me.DratefenGroupBox2.Controls.Add(Me.lblIN2fault)
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(10, 25)
        resources.ApplyResources(Me.Label56, "Label56")
        '
        'cmbIN2tipo
        '
        Me.cmbIN2tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN2tipo.Items.AddRange(New Object() {resources.GetString("cmbIN2tipo.Items"), "K", "J", "T", "E", "N", "R", "S", "B"})
        Me.cmbIN2tipo.Location = New System.Drawing.Point(110, 22)
        Me.cmbIN2tipo.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN2descr
        '
        Me.lblIN2descr.AutoSize = True
        Me.lblIN2descr.Location = New System.Drawing.Point(10, 55)
        resources.ApplyResources(Me.lblIN2descr, "lblIN2descr")
        '
        'cmbIN2fault
        '
        Me.cmbIN2fault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN2fault.Items.AddRange(New Object() {resources.GetString("cmbIN2fault.Items"), resources.GetString("cmbIN2fault.Items1")})
        Me.cmbIN2fault.Location = New System.Drawing.Point(110, 52)
        Me.cmbIN2fault.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN2descrFault
        '
        Me.lblIN2descrFault.AutoSize = True
        Me.lblIN2descrFault.Location = New System.Drawing.Point(10, 85)
        resources.ApplyResources(Me.lblIN2descrFault, "lblIN2descrFault")
        '
        'numIN2fault
        '
        Me.numIN2fault.Location = New System.Drawing.Point(110, 83)
        Me.numIN2fault.Size = New System.Drawing.Size(100, 20)
        Me.numIN2fault.Minimum = New Decimal(-3276.8)
        Me.numIN2fault.Maximum = New Decimal(3276.7)
        Me.numIN2fault.DecimalPlaces = 1
        '
        'lblIN2fault
        '
        Me.lblIN2fault.AutoSize = True
        Me.lblIN2fault.Location = New System.Drawing.Point(215, 85)
        Me.lblIN2fault.Text = "°C"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(20, 150)
        resources.ApplyResources(Me.Label55, "Label55")
        '
        'cmbIN12unit
        '
        Me.cmbIN12unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN12unit.Items.AddRange(New Object() {"°C", "mV"})
        Me.cmbIN12unit.Location = New System.Drawing.Point(130, 147)
        Me.cmbIN12unit.Size = New System.Drawing.Size(150, 21)
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(20, 180)
        resources.ApplyResources(Me.Label45, "Label45")
        '
        'cmbIN12giunto
        '
        Me.cmbIN12giunto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN12giunto.Items.AddRange(New Object() {resources.GetString("cmbIN12giunto.Items"), resources.GetString("cmbIN12giunto.Items1")})
        Me.cmbIN12giunto.Location = New System.Drawing.Point(130, 177)
        Me.cmbIN12giunto.Size = New System.Drawing.Size(150, 21)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 210)
        resources.ApplyResources(Me.Label7, "Label7")
        '
        'cmbIN12rej
        '
        Me.cmbIN12rej.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN12rej.Items.AddRange(New Object() {"50 Hz", "60 Hz"})
        Me.cmbIN12rej.Location = New System.Drawing.Point(130, 207)
        Me.cmbIN12rej.Size = New System.Drawing.Size(150, 21)
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(20, 240)
        resources.ApplyResources(Me.Label130, "Label130")
        '
        'cmbIN12filtro
        '
        Me.cmbIN12filtro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN12filtro.Items.AddRange(New Object() {resources.GetString("cmbIN12filtro.Items"), resources.GetString("cmbIN12filtro.Items1"), resources.GetString("cmbIN12filtro.Items2"), resources.GetString("cmbIN12filtro.Items3")})
        Me.cmbIN12filtro.Location = New System.Drawing.Point(130, 237)
        Me.cmbIN12filtro.Size = New System.Drawing.Size(150, 21)
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Size = New System.Drawing.Size(592, 374)
        Me.TabPage3.Controls.Add(Me.DratefenGroupBox5)
        Me.TabPage3.Controls.Add(Me.DratefenGroupBox3)
        Me.TabPage3.Controls.Add(Me.Label61)
        Me.TabPage3.Controls.Add(Me.cmbIN34unit)
        Me.TabPage3.Controls.Add(Me.Label66)
        Me.TabPage3.Controls.Add(Me.cmbIN34giunto)
        Me.TabPage3.Controls.Add(Me.Label77)
        Me.TabPage3.Controls.Add(Me.cmbIN34rej)
        Me.TabPage3.Controls.Add(Me.Label80)
        Me.TabPage3.Controls.Add(Me.cmbIN34filtro)
        '
        'DratefenGroupBox5
        '
        Me.DratefenGroupBox5.Location = New System.Drawing.Point(10, 10)
        Me.DratefenGroupBox5.Size = New System.Drawing.Size(280, 120)
        Me.DratefenGroupBox5.Text = "IN3"
        Me.DratefenGroupBox5.Controls.Add(Me.Label67)
        Me.DratefenGroupBox5.Controls.Add(Me.cmbIN3tipo)
        Me.DratefenGroupBox5.Controls.Add(Me.lblIN3descr)
        Me.DratefenGroupBox5.Controls.Add(Me.cmbIN3fault)
        Me.DratefenGroupBox5.Controls.Add(Me.lblIN3descrFault)
        Me.DratefenGroupBox5.Controls.Add(Me.numIN3fault)
        Me.DratefenGroupBox5.Controls.Add(Me.lblIN3fault)
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(10, 25)
        resources.ApplyResources(Me.Label67, "Label67")
        '
        'cmbIN3tipo
        '
        Me.cmbIN3tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN3tipo.Items.AddRange(New Object() {resources.GetString("cmbIN3tipo.Items"), "K", "J", "T", "E", "N", "R", "S", "B"})
        Me.cmbIN3tipo.Location = New System.Drawing.Point(110, 22)
        Me.cmbIN3tipo.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN3descr
        '
        Me.lblIN3descr.AutoSize = True
        Me.lblIN3descr.Location = New System.Drawing.Point(10, 55)
        resources.ApplyResources(Me.lblIN3descr, "lblIN3descr")
        '
        'cmbIN3fault
        '
        Me.cmbIN3fault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN3fault.Items.AddRange(New Object() {resources.GetString("cmbIN3fault.Items"), resources.GetString("cmbIN3fault.Items1")})
        Me.cmbIN3fault.Location = New System.Drawing.Point(110, 52)
        Me.cmbIN3fault.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN3descrFault
        '
        Me.lblIN3descrFault.AutoSize = True
        Me.lblIN3descrFault.Location = New System.Drawing.Point(10, 85)
        resources.ApplyResources(Me.lblIN3descrFault, "lblIN3descrFault")
        '
        'numIN3fault
        '
        Me.numIN3fault.Location = New System.Drawing.Point(110, 83)
        Me.numIN3fault.Size = New System.Drawing.Size(100, 20)
        Me.numIN3fault.Minimum = New Decimal(-3276.8)
        Me.numIN3fault.Maximum = New Decimal(3276.7)
        Me.numIN3fault.DecimalPlaces = 1
        '
        'lblIN3fault
        '
        Me.lblIN3fault.AutoSize = True
        Me.lblIN3fault.Location = New System.Drawing.Point(215, 85)
        Me.lblIN3fault.Text = "°C"
        '
        'DratefenGroupBox3
        '
        Me.DratefenGroupBox3.Location = New System.Drawing.Point(300, 10)
        Me.DratefenGroupBox3.Size = New System.Drawing.Size(280, 120)
        Me.DratefenGroupBox3.Text = "IN4"
        Me.DratefenGroupBox3.Controls.Add(Me.Label41)
        Me.DratefenGroupBox3.Controls.Add(Me.cmbIN4tipo)
        Me.DratefenGroupBox3.Controls.Add(Me.lblIN4descr)
        Me.DratefenGroupBox3.Controls.Add(Me.cmbIN4fault)
        Me.DratefenGroupBox3.Controls.Add(Me.lblIN4descrFault)
        Me.DratefenGroupBox3.Controls.Add(Me.numIN4fault)
        Me.DratefenGroupBox3.Controls.Add(Me.lblIN4fault)
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(10, 25)
        resources.ApplyResources(Me.Label41, "Label41")
        '
        'cmbIN4tipo
        '
        Me.cmbIN4tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN4tipo.Items.AddRange(New Object() {resources.GetString("cmbIN4tipo.Items"), "K", "J", "T", "E", "N", "R", "S", "B"})
        Me.cmbIN4tipo.Location = New System.Drawing.Point(110, 22)
        Me.cmbIN4tipo.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN4descr
        '
        Me.lblIN4descr.AutoSize = True
        Me.lblIN4descr.Location = New System.Drawing.Point(10, 55)
        resources.ApplyResources(Me.lblIN4descr, "lblIN4descr")
        '
        'cmbIN4fault
        '
        Me.cmbIN4fault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN4fault.Items.AddRange(New Object() {resources.GetString("cmbIN4fault.Items"), resources.GetString("cmbIN4fault.Items1")})
        Me.cmbIN4fault.Location = New System.Drawing.Point(110, 52)
        Me.cmbIN4fault.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN4descrFault
        '
        Me.lblIN4descrFault.AutoSize = True
        Me.lblIN4descrFault.Location = New System.Drawing.Point(10, 85)
        resources.ApplyResources(Me.lblIN4descrFault, "lblIN4descrFault")
        '
        'numIN4fault
        '
        Me.numIN4fault.Location = New System.Drawing.Point(110, 83)
        Me.numIN4fault.Size = New System.Drawing.Size(100, 20)
        Me.numIN4fault.Minimum = New Decimal(-3276.8)
        Me.numIN4fault.Maximum = New Decimal(3276.7)
        Me.numIN4fault.DecimalPlaces = 1
        '
        'lblIN4fault
        '
        Me.lblIN4fault.AutoSize = True
        Me.lblIN4fault.Location = New System.Drawing.Point(215, 85)
        Me.lblIN4fault.Text = "°C"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(20, 150)
        resources.ApplyResources(Me.Label61, "Label61")
        '
        'cmbIN34unit
        '
        Me.cmbIN34unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN34unit.Items.AddRange(New Object() {"°C", "mV"})
        Me.cmbIN34unit.Location = New System.Drawing.Point(130, 147)
        Me.cmbIN34unit.Size = New System.Drawing.Size(150, 21)
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(20, 180)
        resources.ApplyResources(Me.Label66, "Label66")
        '
        'cmbIN34giunto
        '
        Me.cmbIN34giunto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN34giunto.Items.AddRange(New Object() {resources.GetString("cmbIN34giunto.Items"), resources.GetString("cmbIN34giunto.Items1")})
        Me.cmbIN34giunto.Location = New System.Drawing.Point(130, 177)
        Me.cmbIN34giunto.Size = New System.Drawing.Size(150, 21)
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(20, 210)
        resources.ApplyResources(Me.Label77, "Label77")
        '
        'cmbIN34rej
        '
        Me.cmbIN34rej.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN34rej.Items.AddRange(New Object() {"50 Hz", "60 Hz"})
        Me.cmbIN34rej.Location = New System.Drawing.Point(130, 207)
        Me.cmbIN34rej.Size = New System.Drawing.Size(150, 21)
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(20, 240)
        resources.ApplyResources(Me.Label80, "Label80")
        '
        'cmbIN34filtro
        '
        Me.cmbIN34filtro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN34filtro.Items.AddRange(New Object() {resources.GetString("cmbIN34filtro.Items"), resources.GetString("cmbIN34filtro.Items1"), resources.GetString("cmbIN34filtro.Items2"), resources.GetString("cmbIN34filtro.Items3")})
        Me.cmbIN34filtro.Location = New System.Drawing.Point(130, 237)
        Me.cmbIN34filtro.Size = New System.Drawing.Size(150, 21)
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Size = New System.Drawing.Size(592, 374)
        Me.TabPage4.Controls.Add(Me.DratefenGroupBox7)
        Me.TabPage4.Controls.Add(Me.DratefenGroupBox6)
        Me.TabPage4.Controls.Add(Me.Label63)
        Me.TabPage4.Controls.Add(Me.cmbIN56unit)
        Me.TabPage4.Controls.Add(Me.Label71)
        Me.TabPage4.Controls.Add(Me.cmbIN56giunto)
        Me.TabPage4.Controls.Add(Me.Label117)
        Me.TabPage4.Controls.Add(Me.cmbIN56rej)
        Me.TabPage4.Controls.Add(Me.Label121)
        Me.TabPage4.Controls.Add(Me.cmbIN56filtro)
        '
        'DratefenGroupBox7
        '
        Me.DratefenGroupBox7.Location = New System.Drawing.Point(10, 10)
        Me.DratefenGroupBox7.Size = New System.Drawing.Size(280, 120)
        Me.DratefenGroupBox7.Text = "IN5"
        Me.DratefenGroupBox7.Controls.Add(Me.Label72)
        Me.DratefenGroupBox7.Controls.Add(Me.cmbIN5tipo)
        Me.DratefenGroupBox7.Controls.Add(Me.lblIN5descr)
        Me.DratefenGroupBox7.Controls.Add(Me.cmbIN5fault)
        Me.DratefenGroupBox7.Controls.Add(Me.lblIN5descrFault)
        Me.DratefenGroupBox7.Controls.Add(Me.numIN5fault)
        Me.DratefenGroupBox7.Controls.Add(Me.lblIN5fault)
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(10, 25)
        resources.ApplyResources(Me.Label72, "Label72")
        '
        'cmbIN5tipo
        '
        Me.cmbIN5tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN5tipo.Items.AddRange(New Object() {resources.GetString("cmbIN5tipo.Items"), "K", "J", "T", "E", "N", "R", "S", "B"})
        Me.cmbIN5tipo.Location = New System.Drawing.Point(110, 22)
        Me.cmbIN5tipo.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN5descr
        '
        Me.lblIN5descr.AutoSize = True
        Me.lblIN5descr.Location = New System.Drawing.Point(10, 55)
        resources.ApplyResources(Me.lblIN5descr, "lblIN5descr")
        '
        'cmbIN5fault
        '
        Me.cmbIN5fault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN5fault.Items.AddRange(New Object() {resources.GetString("cmbIN5fault.Items"), resources.GetString("cmbIN5fault.Items1")})
        Me.cmbIN5fault.Location = New System.Drawing.Point(110, 52)
        Me.cmbIN5fault.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN5descrFault
        '
        Me.lblIN5descrFault.AutoSize = True
        Me.lblIN5descrFault.Location = New System.Drawing.Point(10, 85)
        resources.ApplyResources(Me.lblIN5descrFault, "lblIN5descrFault")
        '
        'numIN5fault
        '
        Me.numIN5fault.Location = New System.Drawing.Point(110, 83)
        Me.numIN5fault.Size = New System.Drawing.Size(100, 20)
        Me.numIN5fault.Minimum = New Decimal(-3276.8)
        Me.numIN5fault.Maximum = New Decimal(3276.7)
        Me.numIN5fault.DecimalPlaces = 1
        '
        'lblIN5fault
        '
        Me.lblIN5fault.AutoSize = True
        Me.lblIN5fault.Location = New System.Drawing.Point(215, 85)
        Me.lblIN5fault.Text = "°C"
        '
        'DratefenGroupBox6
        '
        Me.DratefenGroupBox6.Location = New System.Drawing.Point(300, 10)
        Me.DratefenGroupBox6.Size = New System.Drawing.Size(280, 120)
        Me.DratefenGroupBox6.Text = "IN6"
        Me.DratefenGroupBox6.Controls.Add(Me.Label40)
        Me.DratefenGroupBox6.Controls.Add(Me.cmbIN6tipo)
        Me.DratefenGroupBox6.Controls.Add(Me.lblIN6descr)
        Me.DratefenGroupBox6.Controls.Add(Me.cmbIN6fault)
        Me.DratefenGroupBox6.Controls.Add(Me.lblIN6descrFault)
        Me.DratefenGroupBox6.Controls.Add(Me.numIN6fault)
        Me.DratefenGroupBox6.Controls.Add(Me.lblIN6fault)
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(10, 25)
        resources.ApplyResources(Me.Label40, "Label40")
        '
        'cmbIN6tipo
        '
        Me.cmbIN6tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN6tipo.Items.AddRange(New Object() {resources.GetString("cmbIN6tipo.Items"), "K", "J", "T", "E", "N", "R", "S", "B"})
        Me.cmbIN6tipo.Location = New System.Drawing.Point(110, 22)
        Me.cmbIN6tipo.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN6descr
        '
        Me.lblIN6descr.AutoSize = True
        Me.lblIN6descr.Location = New System.Drawing.Point(10, 55)
        resources.ApplyResources(Me.lblIN6descr, "lblIN6descr")
        '
        'cmbIN6fault
        '
        Me.cmbIN6fault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN6fault.Items.AddRange(New Object() {resources.GetString("cmbIN6fault.Items"), resources.GetString("cmbIN6fault.Items1")})
        Me.cmbIN6fault.Location = New System.Drawing.Point(110, 52)
        Me.cmbIN6fault.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN6descrFault
        '
        Me.lblIN6descrFault.AutoSize = True
        Me.lblIN6descrFault.Location = New System.Drawing.Point(10, 85)
        resources.ApplyResources(Me.lblIN6descrFault, "lblIN6descrFault")
        '
        'numIN6fault
        '
        Me.numIN6fault.Location = New System.Drawing.Point(110, 83)
        Me.numIN6fault.Size = New System.Drawing.Size(100, 20)
        Me.numIN6fault.Minimum = New Decimal(-3276.8)
        Me.numIN6fault.Maximum = New Decimal(3276.7)
        Me.numIN6fault.DecimalPlaces = 1
        '
        'lblIN6fault
        '
        Me.lblIN6fault.AutoSize = True
        Me.lblIN6fault.Location = New System.Drawing.Point(215, 85)
        Me.lblIN6fault.Text = "°C"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(20, 150)
        resources.ApplyResources(Me.Label63, "Label63")
        '
        'cmbIN56unit
        '
        Me.cmbIN56unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN56unit.Items.AddRange(New Object() {"°C", "mV"})
        Me.cmbIN56unit.Location = New System.Drawing.Point(130, 147)
        Me.cmbIN56unit.Size = New System.Drawing.Size(150, 21)
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(20, 180)
        resources.ApplyResources(Me.Label71, "Label71")
        '
        'cmbIN56giunto
        '
        Me.cmbIN56giunto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN56giunto.Items.AddRange(New Object() {resources.GetString("cmbIN56giunto.Items"), resources.GetString("cmbIN56giunto.Items1")})
        Me.cmbIN56giunto.Location = New System.Drawing.Point(130, 177)
        Me.cmbIN56giunto.Size = New System.Drawing.Size(150, 21)
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(20, 210)
        resources.ApplyResources(Me.Label117, "Label117")
        '
        'cmbIN56rej
        '
        Me.cmbIN56rej.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN56rej.Items.AddRange(New Object() {"50 Hz", "60 Hz"})
        Me.cmbIN56rej.Location = New System.Drawing.Point(130, 207)
        Me.cmbIN56rej.Size = New System.Drawing.Size(150, 21)
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(20, 240)
        resources.ApplyResources(Me.Label121, "Label121")
        '
        'cmbIN56filtro
        '
        Me.cmbIN56filtro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN56filtro.Items.AddRange(New Object() {resources.GetString("cmbIN56filtro.Items"), resources.GetString("cmbIN56filtro.Items1"), resources.GetString("cmbIN56filtro.Items2"), resources.GetString("cmbIN56filtro.Items3")})
        Me.cmbIN56filtro.Location = New System.Drawing.Point(130, 237)
        Me.cmbIN56filtro.Size = New System.Drawing.Size(150, 21)
        '
        'TabPage26
        '
        Me.TabPage26.Location = New System.Drawing.Point(4, 22)
        Me.TabPage26.Size = New System.Drawing.Size(592, 374)
        Me.TabPage26.Controls.Add(Me.Btn_InviaCfg)
        Me.TabPage26.Controls.Add(Me.btnSaveCfgFile)
        Me.TabPage26.Controls.Add(Me.ButtonTornaMenuCfg)
        Me.TabPage26.Controls.Add(Me.pBar1)
        Me.TabPage26.Controls.Add(Me.LabelBaud)
        Me.TabPage26.Controls.Add(Me.LabelAddr)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr1)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr1)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr2)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr2)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr3)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr3)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr4)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr4)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr5)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr5)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr6)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr6)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr7)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr7)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr8)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr8)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr9)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr9)
        Me.TabPage26.Controls.Add(Me.picSwitchAddr10)
        Me.TabPage26.Controls.Add(Me.labelSwitchAddr10)
        '
        'Btn_InviaCfg
        '
        Me.Btn_InviaCfg.Location = New System.Drawing.Point(20, 20)
        Me.Btn_InviaCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.Btn_InviaCfg, "Btn_InviaCfg")
        '
        'btnSaveCfgFile
        '
        Me.btnSaveCfgFile.Location = New System.Drawing.Point(20, 60)
        Me.btnSaveCfgFile.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnSaveCfgFile, "btnSaveCfgFile")
        '
        'ButtonTornaMenuCfg
        '
        Me.ButtonTornaMenuCfg.Location = New System.Drawing.Point(20, 100)
        Me.ButtonTornaMenuCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.ButtonTornaMenuCfg, "ButtonTornaMenuCfg")
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(20, 140)
        Me.pBar1.Size = New System.Drawing.Size(400, 23)
        Me.pBar1.Visible = False
        '
        'LabelBaud
        '
        Me.LabelBaud.AutoSize = True
        Me.LabelBaud.Location = New System.Drawing.Point(20, 180)
        resources.ApplyResources(Me.LabelBaud, "LabelBaud")
        '
        'LabelAddr
        '
        Me.LabelAddr.AutoSize = True
        Me.LabelAddr.Location = New System.Drawing.Point(20, 205)
        resources.ApplyResources(Me.LabelAddr, "LabelAddr")
        '
        'picSwitchAddr1
        '
        Me.picSwitchAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr1.Location = New System.Drawing.Point(20, 240)
        Me.picSwitchAddr1.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr1
        '
        Me.labelSwitchAddr1.AutoSize = True
        Me.labelSwitchAddr1.Location = New System.Drawing.Point(22, 285)
        Me.labelSwitchAddr1.Text = "1"
        '
        'picSwitchAddr2
        '
        Me.picSwitchAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr2.Location = New System.Drawing.Point(50, 240)
        Me.picSwitchAddr2.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr2
        '
        Me.labelSwitchAddr2.AutoSize = True
        Me.labelSwitchAddr2.Location = New System.Drawing.Point(52, 285)
        Me.labelSwitchAddr2.Text = "2"
        '
        'picSwitchAddr3
        '
        Me.picSwitchAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr3.Location = New System.Drawing.Point(80, 240)
        Me.picSwitchAddr3.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr3
        '
        Me.labelSwitchAddr3.AutoSize = True
        Me.labelSwitchAddr3.Location = New System.Drawing.Point(82, 285)
        Me.labelSwitchAddr3.Text = "3"
        '
        'picSwitchAddr4
        '
        Me.picSwitchAddr4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr4.Location = New System.Drawing.Point(110, 240)
        Me.picSwitchAddr4.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr4
        '
        Me.labelSwitchAddr4.AutoSize = True
        Me.labelSwitchAddr4.Location = New System.Drawing.Point(112, 285)
        Me.labelSwitchAddr4.Text = "4"
        '
        'picSwitchAddr5
        '
        Me.picSwitchAddr5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr5.Location = New System.Drawing.Point(140, 240)
        Me.picSwitchAddr5.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr5
        '
        Me.labelSwitchAddr5.AutoSize = True
        Me.labelSwitchAddr5.Location = New System.Drawing.Point(142, 285)
        Me.labelSwitchAddr5.Text = "5"
        '
        'picSwitchAddr6
        '
        Me.picSwitchAddr6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr6.Location = New System.Drawing.Point(170, 240)
        Me.picSwitchAddr6.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr6
        '
        Me.labelSwitchAddr6.AutoSize = True
        Me.labelSwitchAddr6.Location = New System.Drawing.Point(172, 285)
        Me.labelSwitchAddr6.Text = "6"
        '
        'picSwitchAddr7
        '
        Me.picSwitchAddr7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr7.Location = New System.Drawing.Point(200, 240)
        Me.picSwitchAddr7.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr7
        '
        Me.labelSwitchAddr7.AutoSize = True
        Me.labelSwitchAddr7.Location = New System.Drawing.Point(202, 285)
        Me.labelSwitchAddr7.Text = "7"
        '
        'picSwitchAddr8
        '
        Me.picSwitchAddr8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr8.Location = New System.Drawing.Point(230, 240)
        Me.picSwitchAddr8.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr8
        '
        Me.labelSwitchAddr8.AutoSize = True
        Me.labelSwitchAddr8.Location = New System.Drawing.Point(232, 285)
        Me.labelSwitchAddr8.Text = "8"
        '
        'picSwitchAddr9
        '
        Me.picSwitchAddr9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr9.Location = New System.Drawing.Point(260, 240)
        Me.picSwitchAddr9.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr9
        '
        Me.labelSwitchAddr9.AutoSize = True
        Me.labelSwitchAddr9.Location = New System.Drawing.Point(262, 285)
        Me.labelSwitchAddr9.Text = "9"
        '
        'picSwitchAddr10
        '
        Me.picSwitchAddr10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSwitchAddr10.Location = New System.Drawing.Point(290, 240)
        Me.picSwitchAddr10.Size = New System.Drawing.Size(20, 40)
        '
        'labelSwitchAddr10
        '
        Me.labelSwitchAddr10.AutoSize = True
        Me.labelSwitchAddr10.Location = New System.Drawing.Point(292, 285)
        Me.labelSwitchAddr10.Text = "10"
        '
        'TabPage27
        '
        Me.TabPage27.Location = New System.Drawing.Point(4, 22)
        Me.TabPage27.Size = New System.Drawing.Size(592, 374)
        Me.TabPage27.Controls.Add(Me.btnNuovaCfg)
        Me.TabPage27.Controls.Add(Me.btnModCfg)
        Me.TabPage27.Controls.Add(Me.btnTestCfg)
        '
        'btnNuovaCfg
        '
        Me.btnNuovaCfg.Location = New System.Drawing.Point(20, 20)
        Me.btnNuovaCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnNuovaCfg, "btnNuovaCfg")
        '
        'btnModCfg
        '
        Me.btnModCfg.Location = New System.Drawing.Point(20, 60)
        Me.btnModCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnModCfg, "btnModCfg")
        '
        'btnTestCfg
        '
        Me.btnTestCfg.Location = New System.Drawing.Point(20, 100)
        Me.btnTestCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnTestCfg, "btnTestCfg")
        '
        'TabPage28
        '
        Me.TabPage28.Location = New System.Drawing.Point(4, 22)
        Me.TabPage28.Size = New System.Drawing.Size(592, 374)
        Me.TabPage28.Controls.Add(Me.btnLoadFile)
        Me.TabPage28.Controls.Add(Me.btnLoadStrum)
        Me.TabPage28.Controls.Add(Me.pBar2)
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Location = New System.Drawing.Point(20, 20)
        Me.btnLoadFile.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnLoadFile, "btnLoadFile")
        '
        'btnLoadStrum
        '
        Me.btnLoadStrum.Location = New System.Drawing.Point(20, 60)
        Me.btnLoadStrum.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnLoadStrum, "btnLoadStrum")
        '
        'pBar2
        '
        Me.pBar2.Location = New System.Drawing.Point(20, 100)
        Me.pBar2.Size = New System.Drawing.Size(400, 23)
        Me.pBar2.Visible = False
        '
        'TabPage29
        '
        Me.TabPage29.Location = New System.Drawing.Point(4, 22)
        Me.TabPage29.Size = New System.Drawing.Size(592, 374)
        Me.TabPage29.Controls.Add(Me.btnSendStrum)
        Me.TabPage29.Controls.Add(Me.btnChangeCfg)
        Me.TabPage29.Controls.Add(Me.btnSendMultipleStrum)
        Me.TabPage29.Controls.Add(Me.pBar3)
        '
        'btnSendStrum
        '
        Me.btnSendStrum.Location = New System.Drawing.Point(20, 20)
        Me.btnSendStrum.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnSendStrum, "btnSendStrum")
        '
        'btnChangeCfg
        '
        Me.btnChangeCfg.Location = New System.Drawing.Point(20, 60)
        Me.btnChangeCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnChangeCfg, "btnChangeCfg")
        '
        'btnSendMultipleStrum
        '
        Me.btnSendMultipleStrum.Location = New System.Drawing.Point(20, 100)
        Me.btnSendMultipleStrum.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnSendMultipleStrum, "btnSendMultipleStrum")
        '
        'pBar3
        '
        Me.pBar3.Location = New System.Drawing.Point(20, 140)
        Me.pBar3.Size = New System.Drawing.Size(400, 23)
        Me.pBar3.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Size = New System.Drawing.Size(592, 374)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.txtTestIN1inizioScala)
        Me.TabPage5.Controls.Add(Me.txtIN1)
        Me.TabPage5.Controls.Add(Me.lblTestIN1)
        Me.TabPage5.Controls.Add(Me.pbIN1fault)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.txtTestIN2inizioScala)
        Me.TabPage5.Controls.Add(Me.txtIN2)
        Me.TabPage5.Controls.Add(Me.lblTestIN2)
        Me.TabPage5.Controls.Add(Me.pbIN2fault)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.txtTestIN3inizioScala)
        Me.TabPage5.Controls.Add(Me.txtIN3)
        Me.TabPage5.Controls.Add(Me.lblTestIN3)
        Me.TabPage5.Controls.Add(Me.pbIN3fault)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.txtTestIN4inizioScala)
        Me.TabPage5.Controls.Add(Me.txtIN4)
        Me.TabPage5.Controls.Add(Me.lblTestIN4)
        Me.TabPage5.Controls.Add(Me.pbIN4fault)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.txtTestIN5inizioScala)
        Me.TabPage5.Controls.Add(Me.txtIN5)
        Me.TabPage5.Controls.Add(Me.lblTestIN5)
        Me.TabPage5.Controls.Add(Me.pbIN5fault)
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.txtTestIN6inizioScala)
        Me.TabPage5.Controls.Add(Me.txtIN6)
        Me.TabPage5.Controls.Add(Me.lblTestIN6)
        Me.TabPage5.Controls.Add(Me.pbIN6fault)
        Me.TabPage5.Controls.Add(Me.Label76)
        Me.TabPage5.Controls.Add(Me.txtTestIN7inizioScala)
        Me.TabPage5.Controls.Add(Me.txtIN7)
        Me.TabPage5.Controls.Add(Me.lblTestIN7)
        Me.TabPage5.Controls.Add(Me.pbIN7fault)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.txtTestIN8inizioScala)
        Me.TabPage5.Controls.Add(Me.txtIN8)
        Me.TabPage5.Controls.Add(Me.lblTestIN8)
        Me.TabPage5.Controls.Add(Me.pbIN8fault)
        Me.TabPage5.Controls.Add(Me.Label47)
        Me.TabPage5.Controls.Add(Me.pbErrInt)
        Me.TabPage5.Controls.Add(Me.pBarReading)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(270, 5)
        resources.ApplyResources(Me.Label16, "Label16")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 28)
        Me.Label14.Text = "IN1"
        '
        'txtTestIN1inizioScala
        '
        Me.txtTestIN1inizioScala.Location = New System.Drawing.Point(50, 25)
        Me.txtTestIN1inizioScala.ReadOnly = True
        Me.txtTestIN1inizioScala.Size = New System.Drawing.Size(80, 20)
        '
        'txtIN1
        '
        Me.txtIN1.Location = New System.Drawing.Point(140, 25)
        Me.txtIN1.ReadOnly = True
        Me.txtIN1.Size = New System.Drawing.Size(80, 20)
        '
        'lblTestIN1
        '
        Me.lblTestIN1.AutoSize = True
        Me.lblTestIN1.Location = New System.Drawing.Point(225, 28)
        Me.lblTestIN1.Text = "°C"
        '
        'pbIN1fault
        '
        Me.pbIN1fault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIN1fault.Location = New System.Drawing.Point(275, 27)
        Me.pbIN1fault.Size = New System.Drawing.Size(16, 16)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 56)
        Me.Label8.Text = "IN2"
        '
        'txtTestIN2inizioScala
        '
        Me.txtTestIN2inizioScala.Location = New System.Drawing.Point(50, 53)
        Me.txtTestIN2inizioScala.ReadOnly = True
        Me.txtTestIN2inizioScala.Size = New System.Drawing.Size(80, 20)
        '
        'txtIN2
        '
        Me.txtIN2.Location = New System.Drawing.Point(140, 53)
        Me.txtIN2.ReadOnly = True
        Me.txtIN2.Size = New System.Drawing.Size(80, 20)
        '
        'lblTestIN2
        '
        Me.lblTestIN2.AutoSize = True
        Me.lblTestIN2.Location = New System.Drawing.Point(225, 56)
        Me.lblTestIN2.Text = "°C"
        '
        'pbIN2fault
        '
        Me.pbIN2fault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIN2fault.Location = New System.Drawing.Point(275, 55)
        Me.pbIN2fault.Size = New System.Drawing.Size(16, 16)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 84)
        Me.Label9.Text = "IN3"
        '
        'txtTestIN3inizioScala
        '
        Me.txtTestIN3inizioScala.Location = New System.Drawing.Point(50, 81)
        Me.txtTestIN3inizioScala.ReadOnly = True
        Me.txtTestIN3inizioScala.Size = New System.Drawing.Size(80, 20)
        '
        'txtIN3
        '
        Me.txtIN3.Location = New System.Drawing.Point(140, 81)
        Me.txtIN3.ReadOnly = True
        Me.txtIN3.Size = New System.Drawing.Size(80, 20)
        '
        'lblTestIN3
        '
        Me.lblTestIN3.AutoSize = True
        Me.lblTestIN3.Location = New System.Drawing.Point(225, 84)
        Me.lblTestIN3.Text = "°C"
        '
        'pbIN3fault
        '
        Me.pbIN3fault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIN3fault.Location = New System.Drawing.Point(275, 83)
        Me.pbIN3fault.Size = New System.Drawing.Size(16, 16)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 112)
        Me.Label4.Text = "IN4"
        '
        'txtTestIN4inizioScala
        '
        Me.txtTestIN4inizioScala.Location = New System.Drawing.Point(50, 109)
        Me.txtTestIN4inizioScala.ReadOnly = True
        Me.txtTestIN4inizioScala.Size = New System.Drawing.Size(80, 20)
        '
        'txtIN4
        '
        Me.txtIN4.Location = New System.Drawing.Point(140, 109)
        Me.txtIN4.ReadOnly = True
        Me.txtIN4.Size = New System.Drawing.Size(80, 20)
        '
        'lblTestIN4
        '
        Me.lblTestIN4.AutoSize = True
        Me.lblTestIN4.Location = New System.Drawing.Point(225, 112)
        Me.lblTestIN4.Text = "°C"
        '
        'pbIN4fault
        '
        Me.pbIN4fault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIN4fault.Location = New System.Drawing.Point(275, 111)
        Me.pbIN4fault.Size = New System.Drawing.Size(16, 16)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 140)
        Me.Label3.Text = "IN5"
        '
        'txtTestIN5inizioScala
        '
        Me.txtTestIN5inizioScala.Location = New System.Drawing.Point(50, 137)
        Me.txtTestIN5inizioScala.ReadOnly = True
        Me.txtTestIN5inizioScala.Size = New System.Drawing.Size(80, 20)
        '
        'txtIN5
        '
        Me.txtIN5.Location = New System.Drawing.Point(140, 137)
        Me.txtIN5.ReadOnly = True
        Me.txtIN5.Size = New System.Drawing.Size(80, 20)
        '
        'lblTestIN5
        '
        Me.lblTestIN5.AutoSize = True
        Me.lblTestIN5.Location = New System.Drawing.Point(225, 140)
        Me.lblTestIN5.Text = "°C"
        '
        'pbIN5fault
        '
        Me.pbIN5fault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIN5fault.Location = New System.Drawing.Point(275, 139)
        Me.pbIN5fault.Size = New System.Drawing.Size(16, 16)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 168)
        Me.Label2.Text = "IN6"
        '
        'txtTestIN6inizioScala
        '
        Me.txtTestIN6inizioScala.Location = New System.Drawing.Point(50, 165)
        Me.txtTestIN6inizioScala.ReadOnly = True
        Me.txtTestIN6inizioScala.Size = New System.Drawing.Size(80, 20)
        '
        'txtIN6
        '
        Me.txtIN6.Location = New System.Drawing.Point(140, 165)
        Me.txtIN6.ReadOnly = True
        Me.txtIN6.Size = New System.Drawing.Size(80, 20)
        '
        'lblTestIN6
        '
        Me.lblTestIN6.AutoSize = True
        Me.lblTestIN6.Location = New System.Drawing.Point(225, 168)
        Me.lblTestIN6.Text = "°C"
        '
        'pbIN6fault
        '
        Me.pbIN6fault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIN6fault.Location = New System.Drawing.Point(275, 167)
        Me.pbIN6fault.Size = New System.Drawing.Size(16, 16)
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(10, 196)
        Me.Label76.Text = "IN7"
        '
        'txtTestIN7inizioScala
        '
        Me.txtTestIN7inizioScala.Location = New System.Drawing.Point(50, 193)
        Me.txtTestIN7inizioScala.ReadOnly = True
        Me.txtTestIN7inizioScala.Size = New System.Drawing.Size(80, 20)
        '
        'txtIN7
        '
        Me.txtIN7.Location = New System.Drawing.Point(140, 193)
        Me.txtIN7.ReadOnly = True
        Me.txtIN7.Size = New System.Drawing.Size(80, 20)
        '
        'lblTestIN7
        '
        Me.lblTestIN7.AutoSize = True
        Me.lblTestIN7.Location = New System.Drawing.Point(225, 196)
        Me.lblTestIN7.Text = "°C"
        '
        'pbIN7fault
        '
        Me.pbIN7fault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIN7fault.Location = New System.Drawing.Point(275, 195)
        Me.pbIN7fault.Size = New System.Drawing.Size(16, 16)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 224)
        Me.Label1.Text = "IN8"
        '
        'txtTestIN8inizioScala
        '
        Me.txtTestIN8inizioScala.Location = New System.Drawing.Point(50, 221)
        Me.txtTestIN8inizioScala.ReadOnly = True
        Me.txtTestIN8inizioScala.Size = New System.Drawing.Size(80, 20)
        '
        'txtIN8
        '
        Me.txtIN8.Location = New System.Drawing.Point(140, 221)
        Me.txtIN8.ReadOnly = True
        Me.txtIN8.Size = New System.Drawing.Size(80, 20)
        '
        'lblTestIN8
        '
        Me.lblTestIN8.AutoSize = True
        Me.lblTestIN8.Location = New System.Drawing.Point(225, 224)
        Me.lblTestIN8.Text = "°C"
        '
        'pbIN8fault
        '
        Me.pbIN8fault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIN8fault.Location = New System.Drawing.Point(275, 223)
        Me.pbIN8fault.Size = New System.Drawing.Size(16, 16)
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(10, 255)
        resources.ApplyResources(Me.Label47, "Label47")
        '
        'pbErrInt
        '
        Me.pbErrInt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbErrInt.Location = New System.Drawing.Point(275, 255)
        Me.pbErrInt.Size = New System.Drawing.Size(16, 16)
        '
        'pBarReading
        '
        Me.pBarReading.Location = New System.Drawing.Point(10, 290)
        Me.pBarReading.Size = New System.Drawing.Size(400, 23)
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Size = New System.Drawing.Size(592, 374)
        Me.TabPage1.Controls.Add(Me.Label109)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.Label111)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.cmbModbusCom)
        Me.TabPage1.Controls.Add(Me.cmbModbusBaud)
        Me.TabPage1.Controls.Add(Me.cmbModbusParity)
        Me.TabPage1.Controls.Add(Me.numModbusAddr)
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(20, 23)
        resources.ApplyResources(Me.Label109, "Label109")
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(20, 53)
        resources.ApplyResources(Me.Label110, "Label110")
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(20, 83)
        resources.ApplyResources(Me.Label111, "Label111")
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(20, 113)
        resources.ApplyResources(Me.Label112, "Label112")
        '
        'cmbModbusCom
        '
        Me.cmbModbusCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusCom.Items.AddRange(New Object() {})
        Me.cmbModbusCom.Location = New System.Drawing.Point(130, 20)
        Me.cmbModbusCom.Size = New System.Drawing.Size(150, 21)
        '
        'cmbModbusBaud
        '
        Me.cmbModbusBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusBaud.Items.AddRange(New Object() {"2400 baud", "4800 baud", "9600 baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.cmbModbusBaud.Location = New System.Drawing.Point(130, 50)
        Me.cmbModbusBaud.Size = New System.Drawing.Size(150, 21)
        '
        'cmbModbusParity
        '
        Me.cmbModbusParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusParity.Items.AddRange(New Object() {resources.GetString("cmbModbusParity.Items"), resources.GetString("cmbModbusParity.Items1"), resources.GetString("cmbModbusParity.Items2")})
        Me.cmbModbusParity.Location = New System.Drawing.Point(130, 80)
        Me.cmbModbusParity.Size = New System.Drawing.Size(150, 21)
        '
        'numModbusAddr
        '
        Me.numModbusAddr.Location = New System.Drawing.Point(130, 110)
        Me.numModbusAddr.Size = New System.Drawing.Size(100, 20)
        Me.numModbusAddr.Minimum = New Decimal(1)
        Me.numModbusAddr.Maximum = New Decimal(247)
        Me.numModbusAddr.Value = New Decimal(1)
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Size = New System.Drawing.Size(592, 374)
        Me.TabPage6.Controls.Add(Me.Label148)
        Me.TabPage6.Controls.Add(Me.cmbMBon)
        Me.TabPage6.Controls.Add(Me.DratefenGroupBoxProtocol)
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(20, 23)
        resources.ApplyResources(Me.Label148, "Label148")
        '
        'cmbMBon
        '
        Me.cmbMBon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBon.Items.AddRange(New Object() {"ASCII", "RTU"})
        Me.cmbMBon.Location = New System.Drawing.Point(130, 20)
        Me.cmbMBon.Size = New System.Drawing.Size(150, 21)
        '
        'DratefenGroupBoxProtocol
        '
        Me.DratefenGroupBoxProtocol.Location = New System.Drawing.Point(20, 60)
        Me.DratefenGroupBoxProtocol.Size = New System.Drawing.Size(300, 90)
        Me.DratefenGroupBoxProtocol.Text = "Modbus RTU"
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label139)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.NumericUpDownModbusNewAddr)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.Label138)
        Me.DratefenGroupBoxProtocol.Controls.Add(Me.ComboBoxNewBaud)
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(10, 28)
        resources.ApplyResources(Me.Label139, "Label139")
        '
        'NumericUpDownModbusNewAddr
        '
        Me.NumericUpDownModbusNewAddr.Location = New System.Drawing.Point(120, 25)
        Me.NumericUpDownModbusNewAddr.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDownModbusNewAddr.Minimum = New Decimal(1)
        Me.NumericUpDownModbusNewAddr.Maximum = New Decimal(247)
        Me.NumericUpDownModbusNewAddr.Value = New Decimal(1)
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(10, 58)
        resources.ApplyResources(Me.Label138, "Label138")
        '
        'ComboBoxNewBaud
        '
        Me.ComboBoxNewBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewBaud.Items.AddRange(New Object() {"2400 baud", "4800 baud", "9600 baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.ComboBoxNewBaud.Location = New System.Drawing.Point(120, 55)
        Me.ComboBoxNewBaud.Size = New System.Drawing.Size(150, 21)
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Size = New System.Drawing.Size(592, 374)
        Me.TabPage7.Controls.Add(Me.DratefenGroupBox9)
        Me.TabPage7.Controls.Add(Me.DratefenGroupBox8)
        Me.TabPage7.Controls.Add(Me.Label81)
        Me.TabPage7.Controls.Add(Me.cmbIN78unit)
        Me.TabPage7.Controls.Add(Me.Label82)
        Me.TabPage7.Controls.Add(Me.cmbIN78giunto)
        Me.TabPage7.Controls.Add(Me.Label161)
        Me.TabPage7.Controls.Add(Me.cmbIN78rej)
        Me.TabPage7.Controls.Add(Me.Label165)
        Me.TabPage7.Controls.Add(Me.cmbIN78filtro)
        '
        'DratefenGroupBox9
        '
        Me.DratefenGroupBox9.Location = New System.Drawing.Point(10, 10)
        Me.DratefenGroupBox9.Size = New System.Drawing.Size(280, 120)
        Me.DratefenGroupBox9.Text = "IN7"
        Me.DratefenGroupBox9.Controls.Add(Me.Label83)
        Me.DratefenGroupBox9.Controls.Add(Me.cmbIN7tipo)
        Me.DratefenGroupBox9.Controls.Add(Me.lblIN7descr)
        Me.DratefenGroupBox9.Controls.Add(Me.cmbIN7fault)
        Me.DratefenGroupBox9.Controls.Add(Me.lblIN7descrFault)
        Me.DratefenGroupBox9.Controls.Add(Me.numIN7fault)
        Me.DratefenGroupBox9.Controls.Add(Me.lblIN7fault)
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(10, 25)
        resources.ApplyResources(Me.Label83, "Label83")
        '
        'cmbIN7tipo
        '
        Me.cmbIN7tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN7tipo.Items.AddRange(New Object() {resources.GetString("cmbIN7tipo.Items"), "K", "J", "T", "E", "N", "R", "S", "B"})
        Me.cmbIN7tipo.Location = New System.Drawing.Point(110, 22)
        Me.cmbIN7tipo.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN7descr
        '
        Me.lblIN7descr.AutoSize = True
        Me.lblIN7descr.Location = New System.Drawing.Point(10, 55)
        resources.ApplyResources(Me.lblIN7descr, "lblIN7descr")
        '
        'cmbIN7fault
        '
        Me.cmbIN7fault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN7fault.Items.AddRange(New Object() {resources.GetString("cmbIN7fault.Items"), resources.GetString("cmbIN7fault.Items1")})
        Me.cmbIN7fault.Location = New System.Drawing.Point(110, 52)
        Me.cmbIN7fault.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN7descrFault
        '
        Me.lblIN7descrFault.AutoSize = True
        Me.lblIN7descrFault.Location = New System.Drawing.Point(10, 85)
        resources.ApplyResources(Me.lblIN7descrFault, "lblIN7descrFault")
        '
        'numIN7fault
        '
        Me.numIN7fault.Location = New System.Drawing.Point(110, 83)
        Me.numIN7fault.Size = New System.Drawing.Size(100, 20)
        Me.numIN7fault.Minimum = New Decimal(-3276.8)
        Me.numIN7fault.Maximum = New Decimal(3276.7)
        Me.numIN7fault.DecimalPlaces = 1
        '
        'lblIN7fault
        '
        Me.lblIN7fault.AutoSize = True
        Me.lblIN7fault.Location = New System.Drawing.Point(215, 85)
        Me.lblIN7fault.Text = "°C"
        '
        'DratefenGroupBox8
        '
        Me.DratefenGroupBox8.Location = New System.Drawing.Point(300, 10)
        Me.DratefenGroupBox8.Size = New System.Drawing.Size(280, 120)
        Me.DratefenGroupBox8.Text = "IN8"
        Me.DratefenGroupBox8.Controls.Add(Me.Label75)
        Me.DratefenGroupBox8.Controls.Add(Me.cmbIN8tipo)
        Me.DratefenGroupBox8.Controls.Add(Me.lblIN8descr)
        Me.DratefenGroupBox8.Controls.Add(Me.cmbIN8fault)
        Me.DratefenGroupBox8.Controls.Add(Me.lblIN8descrFault)
        Me.DratefenGroupBox8.Controls.Add(Me.numIN8fault)
        Me.DratefenGroupBox8.Controls.Add(Me.lblIN8fault)
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(10, 25)
        resources.ApplyResources(Me.Label75, "Label75")
        '
        'cmbIN8tipo
        '
        Me.cmbIN8tipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN8tipo.Items.AddRange(New Object() {resources.GetString("cmbIN8tipo.Items"), "K", "J", "T", "E", "N", "R", "S", "B"})
        Me.cmbIN8tipo.Location = New System.Drawing.Point(110, 22)
        Me.cmbIN8tipo.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN8descr
        '
        Me.lblIN8descr.AutoSize = True
        Me.lblIN8descr.Location = New System.Drawing.Point(10, 55)
        resources.ApplyResources(Me.lblIN8descr, "lblIN8descr")
        '
        'cmbIN8fault
        '
        Me.cmbIN8fault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN8fault.Items.AddRange(New Object() {resources.GetString("cmbIN8fault.Items"), resources.GetString("cmbIN8fault.Items1")})
        Me.cmbIN8fault.Location = New System.Drawing.Point(110, 52)
        Me.cmbIN8fault.Size = New System.Drawing.Size(150, 21)
        '
        'lblIN8descrFault
        '
        Me.lblIN8descrFault.AutoSize = True
        Me.lblIN8descrFault.Location = New System.Drawing.Point(10, 85)
        resources.ApplyResources(Me.lblIN8descrFault, "lblIN8descrFault")
        '
        'numIN8fault
        '
        Me.numIN8fault.Location = New System.Drawing.Point(110, 83)
        Me.numIN8fault.Size = New System.Drawing.Size(100, 20)
        Me.numIN8fault.Minimum = New Decimal(-3276.8)
        Me.numIN8fault.Maximum = New Decimal(3276.7)
        Me.numIN8fault.DecimalPlaces = 1
        '
        'lblIN8fault
        '
        Me.lblIN8fault.AutoSize = True
        Me.lblIN8fault.Location = New System.Drawing.Point(215, 85)
        Me.lblIN8fault.Text = "°C"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(20, 150)
        resources.ApplyResources(Me.Label81, "Label81")
        '
        'cmbIN78unit
        '
        Me.cmbIN78unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN78unit.Items.AddRange(New Object() {"°C", "mV"})
        Me.cmbIN78unit.Location = New System.Drawing.Point(130, 147)
        Me.cmbIN78unit.Size = New System.Drawing.Size(150, 21)
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(20, 180)
        resources.ApplyResources(Me.Label82, "Label82")
        '
        'cmbIN78giunto
        '
        Me.cmbIN78giunto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN78giunto.Items.AddRange(New Object() {resources.GetString("cmbIN78giunto.Items"), resources.GetString("cmbIN78giunto.Items1")})
        Me.cmbIN78giunto.Location = New System.Drawing.Point(130, 177)
        Me.cmbIN78giunto.Size = New System.Drawing.Size(150, 21)
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(20, 210)
        resources.ApplyResources(Me.Label161, "Label161")
        '
        'cmbIN78rej
        '
        Me.cmbIN78rej.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN78rej.Items.AddRange(New Object() {"50 Hz", "60 Hz"})
        Me.cmbIN78rej.Location = New System.Drawing.Point(130, 207)
        Me.cmbIN78rej.Size = New System.Drawing.Size(150, 21)
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(20, 240)
        resources.ApplyResources(Me.Label165, "Label165")
        '
        'cmbIN78filtro
        '
        Me.cmbIN78filtro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIN78filtro.Items.AddRange(New Object() {resources.GetString("cmbIN78filtro.Items"), resources.GetString("cmbIN78filtro.Items1"), resources.GetString("cmbIN78filtro.Items2"), resources.GetString("cmbIN78filtro.Items3")})
        Me.cmbIN78filtro.Location = New System.Drawing.Point(130, 237)
        Me.cmbIN78filtro.Size = New System.Drawing.Size(150, 21)
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Size = New System.Drawing.Size(592, 374)
        '
        'TabPage9
        '
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Size = New System.Drawing.Size(592, 374)
        '
        'TabPage13
        '
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Size = New System.Drawing.Size(592, 374)
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Size = New System.Drawing.Size(592, 374)
        Me.TabPage10.Controls.Add(Me.Label179)
        Me.TabPage10.Controls.Add(Me.numAddrSendMult)
        Me.TabPage10.Controls.Add(Me.btn_sendClone)
        Me.TabPage10.Controls.Add(Me.pBarMult)
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(20, 23)
        resources.ApplyResources(Me.Label179, "Label179")
        '
        'numAddrSendMult
        '
        Me.numAddrSendMult.Location = New System.Drawing.Point(150, 20)
        Me.numAddrSendMult.Size = New System.Drawing.Size(100, 20)
        Me.numAddrSendMult.Minimum = New Decimal(1)
        Me.numAddrSendMult.Maximum = New Decimal(247)
        Me.numAddrSendMult.Value = New Decimal(1)
        '
        'btn_sendClone
        '
        Me.btn_sendClone.Location = New System.Drawing.Point(20, 60)
        Me.btn_sendClone.Size = New System.Drawing.Size(100, 30)
        resources.ApplyResources(Me.btn_sendClone, "btn_sendClone")
        '
        'pBarMult
        '
        Me.pBarMult.Location = New System.Drawing.Point(20, 100)
        Me.pBarMult.Size = New System.Drawing.Size(400, 23)
        Me.pBarMult.Visible = False
        '
        'btnIndietro
        '
        Me.btnIndietro.Location = New System.Drawing.Point(12, 433)
        Me.btnIndietro.Size = New System.Drawing.Size(75, 25)
        resources.ApplyResources(Me.btnIndietro, "btnIndietro")
        '
        'btnAvanti
        '
        Me.btnAvanti.Location = New System.Drawing.Point(93, 433)
        Me.btnAvanti.Size = New System.Drawing.Size(75, 25)
        resources.ApplyResources(Me.btnAvanti, "btnAvanti")
        '
        'ButtonHome
        '
        Me.ButtonHome.Location = New System.Drawing.Point(174, 433)
        Me.ButtonHome.Size = New System.Drawing.Size(75, 25)
        resources.ApplyResources(Me.ButtonHome, "ButtonHome")
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(255, 433)
        Me.btnHelp.Size = New System.Drawing.Size(75, 25)
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        '
        'txtStato
        '
        Me.txtStato.Location = New System.Drawing.Point(336, 435)
        Me.txtStato.ReadOnly = True
        Me.txtStato.Size = New System.Drawing.Size(276, 20)
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 100
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Procedura_guidata
        '
        Me.ClientSize = New System.Drawing.Size(624, 468)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.tabControl)
        Me.Controls.Add(Me.btnIndietro)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.ButtonHome)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.txtStato)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Text = "EasyZC8TC"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tabControl.ResumeLayout(False)
        Me.TabPage35.ResumeLayout(False)
        Me.TabPage35.PerformLayout()
        Me.TabPage30.ResumeLayout(False)
        Me.TabPage31.ResumeLayout(False)
        Me.TabPage31.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.gbIN1.ResumeLayout(False)
        Me.gbIN1.PerformLayout()
        Me.DratefenGroupBox2.ResumeLayout(False)
        Me.DratefenGroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.DratefenGroupBox5.ResumeLayout(False)
        Me.DratefenGroupBox5.PerformLayout()
        Me.DratefenGroupBox3.ResumeLayout(False)
        Me.DratefenGroupBox3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.DratefenGroupBox7.ResumeLayout(False)
        Me.DratefenGroupBox7.PerformLayout()
        Me.DratefenGroupBox6.ResumeLayout(False)
        Me.DratefenGroupBox6.PerformLayout()
        Me.TabPage26.ResumeLayout(False)
        Me.TabPage26.PerformLayout()
        Me.TabPage27.ResumeLayout(False)
        Me.TabPage28.ResumeLayout(False)
        Me.TabPage29.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.DratefenGroupBoxProtocol.ResumeLayout(False)
        Me.DratefenGroupBoxProtocol.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.DratefenGroupBox9.ResumeLayout(False)
        Me.DratefenGroupBox9.PerformLayout()
        Me.DratefenGroupBox8.ResumeLayout(False)
        Me.DratefenGroupBox8.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
