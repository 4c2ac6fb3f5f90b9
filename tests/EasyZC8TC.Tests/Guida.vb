Imports System.IO
Imports System.IO.Ports
Imports EasyZC8TC

''' <summary>
''' Drives Procedura_guidata as the program creates it: a timer answers its message boxes, the
''' language dialog and Mono's file and folder dialogs, and waits pump messages with DoEvents.
''' </summary>
Module Guida

    Public Const Porta As String = "/dev/ttyUSB0"

    Public Messaggi As New List(Of String)   ' texts of the message boxes answered, in order
    Public Annulla As Boolean                ' answer message boxes with Cancel instead of OK
    Public FileScelto As String              ' typed into the next file dialog (Nothing: Cancel)
    Public Lingua As Integer                 ' item chosen in the language dialog

    Private WithEvents risponditore As Timer

    Function Ini() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Dratefen", "EAsy_ZC_8TC", "EAsy_ZC_8TC.ini")
    End Function

    ''' <summary>Starts the wizard, with a new ini unless nuovoIni is False.</summary>
    Function Apri(Optional ByVal nuovoIni As Boolean = True) As Procedura_guidata
        If nuovoIni AndAlso File.Exists(Ini()) Then File.Delete(Ini())
        Messaggi.Clear()
        Annulla = False
        FileScelto = Nothing
        ' the test host is not the program's folder: default.zc8tc is copied next to the tests
        Procedura_guidata.default_ini = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "default.zc8tc")
        risponditore = New Timer With {.Interval = 50}
        risponditore.Start()
        Dim f As New Procedura_guidata()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Sub Chiudi(ByVal f As Procedura_guidata)
        Annulla = False
        f.Close()
        risponditore.Stop()
    End Sub

    Function Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal secondi As Integer = 30) As Boolean
        Dim t As Stopwatch = Stopwatch.StartNew()
        Do Until condizione() OrElse t.Elapsed.TotalSeconds > secondi
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condizione()
    End Function

    Function Pagina(ByVal f As Procedura_guidata) As TabPage
        Return f.tabControl.TabPages(0)
    End Function

    ''' <summary>Manual connection to the stand-in: ends on the device menu.</summary>
    Sub Connetti(ByVal f As Procedura_guidata)
        f.btnAvanti.PerformClick()
        f.btnRicercaMan.PerformClick()
        f.cmbModbusCom.SelectedItem = Porta
        f.btnAvanti.PerformClick()
        Assert.True(Attendi(Function() Pagina(f) Is f.TabPage27))
    End Sub

    ''' <summary>Offline, new configuration: ends on the page of inputs 1-2 with the defaults.</summary>
    Sub NuovaOffline(ByVal f As Procedura_guidata)
        f.btnAvanti.PerformClick()
        f.btnOffline.PerformClick()
        f.btnNuovaCfg.PerformClick()
    End Sub

    ''' <summary>Offline, Modify configuration, then Load from file with cfg.</summary>
    Sub CaricaOffline(ByVal f As Procedura_guidata, ByVal cfg As String)
        f.btnAvanti.PerformClick()
        f.btnOffline.PerformClick()
        f.btnModCfg.PerformClick()
        FileScelto = cfg
        f.btnLoadFile.PerformClick()
    End Sub

    ''' <summary>Registers of the stand-in, read or written through the Controlli master.</summary>
    Function Registri(ByVal start As Integer, ByVal count As Integer, Optional ByVal valori() As Integer = Nothing) As Integer()
        Dim com As New Controlli.clsSeriale
        com.Serial_Open(Porta, 2400, Parity.None, 8, StopBits.One, 300, Handshake.None)
        Dim rtu As New Controlli.clsModbus With {.Address = 1, .nRetry = 3, .Timeout = 1000}
        rtu.Modbus_setSerial(com)
        If valori IsNot Nothing Then Assert.NotEmpty(rtu.Write_Multiple_Register(start, count, valori))
        Registri = rtu.Read_Holding_Registers(start, count)
        com.Serial_Close()
    End Function

    Private Sub risponditore_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles risponditore.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse f.DialogResult <> DialogResult.None Then Continue For
            Dim bottoni = f.Controls.OfType(Of Button)()
            If TypeOf f Is frmVisualizzaMessaggio Then
                Dim m As frmVisualizzaMessaggio = f
                Messaggi.Add(m.txtMessaggio.Text)
                If Annulla AndAlso m.btnAnnulla.Visible Then m.btnAnnulla.PerformClick() Else m.btnOK.PerformClick()
            ElseIf TypeOf f Is frmSelezioneLinguaggio Then
                CType(f, frmSelezioneLinguaggio).cmbLingua.SelectedIndex = Lingua
                CType(f, frmSelezioneLinguaggio).btnOK.PerformClick()
            ElseIf bottoni.Any(Function(b) b.Text = "Save" OrElse b.Text = "Open") AndAlso FileScelto IsNot Nothing Then
                f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileScelto
                bottoni.First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            ElseIf f.Controls.OfType(Of TreeView)().Any() Then
                ' Mono's folder dialog: choose the Personal folder, under its Desktop node
                Dim albero As TreeView = f.Controls.OfType(Of TreeView)().First()
                albero.SelectedNode = albero.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Personal")
                bottoni.First(Function(b) b.Text = "OK").PerformClick()
            ElseIf bottoni.Any(Function(b) b.Text = "Cancel") AndAlso Not TypeOf f Is Procedura_guidata Then
                bottoni.First(Function(b) b.Text = "Cancel").PerformClick()
            End If
        Next
    End Sub

End Module
