' Moves an instrument's configuration between this wizard's controls and the device over Modbus
' RTU on a serial port. sendModbus and receiveModbus each reopen the port from the COM, baud and
' parity combos, point mRtu at it and at the address box, then walk the same register map in
' opposite directions: address and baud at 45, alarm flags at 26 with eight float thresholds from
' 27, and four 8-register input blocks at 309, 409, 509 and 609. setFloat and getFloat split each
' Single into two 16-bit registers, high word first. Each path closes the port and reports through
' its own error helper on an exception or on a checked transfer that returns an empty array. The
' button handlers lock their controls and show a progress bar around each transfer.
Imports System.IO.Ports
Imports System.Text
Imports Controlli
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

#Region "dichiarazioni"
#End Region


    ''' <summary>
    ''' Writes the wizard's settings to the instrument and returns True only if every checked write
    ''' got a non-empty reply. pBar1 advances by 6 per step up to 100, and sh False suppresses both
    ''' the success and the error messages. The port is open only for the call: it is closed here on
    ''' success and by sendModbusError on any failure.
    ''' </summary>
    Function sendModbus(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean
        Try

            ' Closing first means a port left open by an earlier transfer is reopened with the
            ' settings now shown.
            If mCom.Serial_isOpen Then mCom.Serial_Close()

            Dim sbaud As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            ' Keeps the text before the first space, so an item such as "9600 baud" gives 9600. An
            ' item with no space makes Substring throw, and the Catch turns that into the send
            ' error.
            sbaud = sbaud.Substring(0, sbaud.IndexOf(" "))
            Dim MyParity As Parity
            ' Index 0 maps to None, index 2 to Even and any other index, including 1, to Odd.
            If cmbModbusParity.SelectedIndex = 0 Then
                MyParity = Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 2 Then
                MyParity = Parity.Even
            Else
                MyParity = Parity.Odd
            End If
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(sbaud), MyParity, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)

            mRtu.nRetry = 3         'Tentativi di comunicazione prima di ritornare un errore
            mRtu.Address = numModbusAddr.Value     'Indirizzo dello strumento collegato
            mRtu.Timeout = 3000


            'INVIO DI ADDRESS E BAUD

            Dim reply() As Integer


            reply = New Integer(2) {}
            reply(0) = NumericUpDownModbusNewAddr.Value
            reply(1) = ComboBoxNewBaud.SelectedIndex


            ' Address and baud go first as two registers from 45: the new address and the baud
            ' combo's index rather than a rate.
            If mRtu.Write_Multiple_Register(45, 2, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 6
            ' RitardoBloccante is called after every transfer in this function, so the steps run
            ' one after another in the order written here.
            RitardoBloccante()


            'INVIO DI ON-OFF SOGLIE


            reply = New Integer(0) {}
            ' Each input's alarm combo sets one bit of the flag word, IN1 on bit 15 down to IN8 on
            ' bit 8. SelectedIndex is tested as a Boolean, so any nonzero index, including -1 for
            ' no selection, sets the bit. Example: IN1 and IN3 set gives 32768 + 8192 = 40960.
            reply(0) = 0
            If cmbIN1fault.SelectedIndex Then reply(0) += 32768
            If cmbIN2fault.SelectedIndex Then reply(0) += 16384
            If cmbIN3fault.SelectedIndex Then reply(0) += 8192
            If cmbIN4fault.SelectedIndex Then reply(0) += 4096
            If cmbIN5fault.SelectedIndex Then reply(0) += 2048
            If cmbIN6fault.SelectedIndex Then reply(0) += 1024
            If cmbIN7fault.SelectedIndex Then reply(0) += 512
            If cmbIN8fault.SelectedIndex Then reply(0) += 256

            If mRtu.Write_Multiple_Register(26, 1, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 12
            RitardoBloccante()

            'INVIO DEI VALORE SOGLIE


            reply = New Integer(3) {}
            ' Thresholds go two per write, four registers each, at 27, 31, 35 and 39. Together
            ' they fill 27..42, the layout receiveModbus reads back in one block from 26.
            setFloat(reply, 0, numIN1fault.Value)
            setFloat(reply, 2, numIN2fault.Value)

            If mRtu.Write_Multiple_Register(27, 4, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 18
            RitardoBloccante()


            reply = New Integer(3) {}
            setFloat(reply, 0, numIN3fault.Value)
            setFloat(reply, 2, numIN4fault.Value)

            If mRtu.Write_Multiple_Register(31, 4, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 24
            RitardoBloccante()

            reply = New Integer(3) {}
            setFloat(reply, 0, numIN5fault.Value)
            setFloat(reply, 2, numIN6fault.Value)

            If mRtu.Write_Multiple_Register(35, 4, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 30
            RitardoBloccante()


            reply = New Integer(3) {}
            setFloat(reply, 0, numIN7fault.Value)
            setFloat(reply, 2, numIN8fault.Value)

            If mRtu.Write_Multiple_Register(39, 4, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 36
            RitardoBloccante()

            'Invio del comando di set-default consenso
            mRtu.Write_Single_Register(200, 0)
            RitardoBloccante()

            ' Register 200 gets 0 and then 47792. Only the second write's reply is checked, so a
            ' failed first write does not stop the send.
            If mRtu.Write_Single_Register(200, 47792).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 42
            RitardoBloccante()


            'Invio della configurazione dell'ingresso 1-2

            reply = New Integer(7) {}
            ' Each 8-register input block holds the two enable flags in words 0 and 1, the shared
            ' unit, giunto, rej and filtro indexes in words 2 to 5, and the two type codes in
            ' words 6 and 7. Combo index 0 writes flag 0 and type 0. Index n writes flag 1 and
            ' type n - 1, so index 3 becomes flag 1, type 2.
            If cmbIN1tipo.SelectedIndex Then
                reply(0) = 1
                reply(6) = cmbIN1tipo.SelectedIndex - 1
            Else
                reply(0) = 0
                reply(6) = 0
            End If

            If cmbIN2tipo.SelectedIndex Then
                reply(1) = 1
                reply(7) = cmbIN2tipo.SelectedIndex - 1
            Else
                reply(1) = 0
                reply(7) = 0
            End If

            reply(2) = cmbIN12unit.SelectedIndex
            reply(3) = cmbIN12giunto.SelectedIndex
            reply(4) = cmbIN12rej.SelectedIndex
            reply(5) = cmbIN12filtro.SelectedIndex

            If mRtu.Write_Multiple_Register(309, 8, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 48
            RitardoBloccante()


            ' Each block is followed by 0 and then 47792 written to the register two below it
            ' (307, 407, 507, 607), with only the second write checked. The same pairing repeats
            ' for every block below.
            mRtu.Write_Single_Register(307, 0)
            RitardoBloccante()

            If mRtu.Write_Single_Register(307, 47792).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 54
            RitardoBloccante()

            reply = New Integer(7) {}
            If cmbIN3tipo.SelectedIndex Then
                reply(0) = 1
                reply(6) = cmbIN3tipo.SelectedIndex - 1
            Else
                reply(0) = 0
                reply(6) = 0
            End If

            If cmbIN4tipo.SelectedIndex Then
                reply(1) = 1
                reply(7) = cmbIN4tipo.SelectedIndex - 1
            Else
                reply(1) = 0
                reply(7) = 0
            End If

            reply(2) = cmbIN34unit.SelectedIndex
            reply(3) = cmbIN34giunto.SelectedIndex
            reply(4) = cmbIN34rej.SelectedIndex
            reply(5) = cmbIN34filtro.SelectedIndex

            If mRtu.Write_Multiple_Register(409, 8, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 60
            RitardoBloccante()


            mRtu.Write_Single_Register(407, 0)
            RitardoBloccante()

            If mRtu.Write_Single_Register(407, 47792).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 66
            RitardoBloccante()


            reply = New Integer(7) {}
            If cmbIN5tipo.SelectedIndex Then
                reply(0) = 1
                reply(6) = cmbIN5tipo.SelectedIndex - 1
            Else
                reply(0) = 0
                reply(6) = 0
            End If

            If cmbIN6tipo.SelectedIndex Then
                reply(1) = 1
                reply(7) = cmbIN6tipo.SelectedIndex - 1
            Else
                reply(1) = 0
                reply(7) = 0
            End If

            reply(2) = cmbIN56unit.SelectedIndex
            reply(3) = cmbIN56giunto.SelectedIndex
            reply(4) = cmbIN56rej.SelectedIndex
            reply(5) = cmbIN56filtro.SelectedIndex

            If mRtu.Write_Multiple_Register(509, 8, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 72
            RitardoBloccante()


            mRtu.Write_Single_Register(507, 0)
            RitardoBloccante()

            If mRtu.Write_Single_Register(507, 47792).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 78
            RitardoBloccante()

            reply = New Integer(7) {}
            If cmbIN7tipo.SelectedIndex Then
                reply(0) = 1
                reply(6) = cmbIN7tipo.SelectedIndex - 1
            Else
                reply(0) = 0
                reply(6) = 0
            End If

            If cmbIN8tipo.SelectedIndex Then
                reply(1) = 1
                reply(7) = cmbIN8tipo.SelectedIndex - 1
            Else
                reply(1) = 0
                reply(7) = 0
            End If

            reply(2) = cmbIN78unit.SelectedIndex
            reply(3) = cmbIN78giunto.SelectedIndex
            reply(4) = cmbIN78rej.SelectedIndex
            reply(5) = cmbIN78filtro.SelectedIndex


            If mRtu.Write_Multiple_Register(609, 8, reply).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 84
            RitardoBloccante()
            mRtu.Write_Single_Register(607, 0)
            RitardoBloccante()


            If mRtu.Write_Single_Register(607, 47792).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 100
            RitardoBloccante()

            ' The port is closed before the success message, so nothing stays open after a
            ' complete send.
            mCom.Serial_Close()
            'OK
            If sh Then visualizzaMsg(My.Resources.SendOk)

            Return True

        Catch ex As Exception
            ' Any exception, such as a bad baud item or a serial error, ends the send the same way
            ' as an empty reply.
            sendModbusError(ex, sh)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Rebuilds a Single from two registers, high word at ind and low word at ind + 1, by laying
    ''' their bytes out in little-endian order for BitConverter. On a little-endian host, reply(ind)
    ''' = 16256 and reply(ind + 1) = 0 give bytes 00 00 80 3F, which is 1.0. An empty reply yields
    ''' 0. Each register must lie in 0..65535, or the Byte conversion overflows.
    ''' </summary>
    Private Function getFloat(ByRef reply() As Integer, ByVal ind As Integer) As Single
        Dim s(3) As Byte

        If reply.Length = 0 Then
            Return 0
        Else
            s(1) = reply(ind + 1) \ 256
            s(0) = reply(ind + 1) Mod 256
            s(3) = reply(ind + 0) \ 256
            s(2) = reply(ind + 0) Mod 256

            Return BitConverter.ToSingle(s, 0)
        End If
    End Function

    ''' <summary>
    ''' Reverses getFloat by splitting the Single's bytes into two 16-bit words, high word at ind
    ''' and low word at ind + 1, so 1.0 is stored as 16256 then 0. The array must have room for ind
    ''' + 1.
    ''' </summary>
    Private Sub setFloat(ByRef reply() As Integer, ByVal ind As Integer, ByVal s As Single)
        Dim b() As Byte
        b = BitConverter.GetBytes(s)

        reply(ind + 1) = b(1) * 256 + b(0)
        reply(ind + 0) = b(3) * 256 + b(2)

    End Sub



    ''' <summary>
    ''' Closes the port if it is still open and shows the send error only when sh is True. ex is
    ''' Nothing when the failure was an empty reply rather than an exception.
    ''' </summary>
    Private Sub sendModbusError(ByRef ex As Exception, ByVal sh As Boolean)

        If mCom.Serial_isOpen Then mCom.Serial_Close()
        If sh Then visualizzaMsgErrore(My.Resources.SendErr, ex)
    End Sub

    ''' <summary>
    ''' Reads the instrument's configuration into the controls, locking both load buttons and
    ''' showing pBar2 while receiveModbus runs. The buttons and the bar are restored whatever the
    ''' result.
    ''' </summary>
    Private Sub btnLoadStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadStrum.Click
        btnLoadFile.Enabled = False
        btnLoadStrum.Enabled = False
        pBar2.Value = 0
        pBar2.Visible = True

        ' Success moves the wizard to state 9 with cmbMBon reset to its first item. Failure
        ' returns to state 1 with the not-connected status text.
        If receiveModbus() Then
            stato = 9
            nuovaTab()
            cmbMBon.SelectedIndex = 0
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

        Else
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()

            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If
        btnLoadFile.Enabled = True
        btnLoadStrum.Enabled = True
        pBar2.Value = 0
        pBar2.Visible = False
    End Sub
    ''' <summary>
    ''' Joins two registers, high word first, into one value: reply(ind) = 1 and reply(ind + 1) = 2
    ''' give 1 * 65536 + 2 = 65538.
    ''' </summary>
    Private Function getUnsignedLong(ByRef reply() As Integer, ByVal ind As Integer) As ULong
        Return reply(ind) * 65536L + reply(ind + 1)
    End Function

    ''' <summary>
    ''' Reads the same register map that sendModbus writes and fills the controls, returning True
    ''' only if every read returned data. Unlike sendModbus, it always shows its messages and drives
    ''' pBar2 directly. A value outside a combo's item range or a NumericUpDown's limits makes the
    ''' assignment throw, and the Catch reports that as a read error.
    ''' </summary>
    Private Function receiveModbus() As Boolean
        Try

            ' Port setup repeats sendModbus step for step, so the same baud-text and parity rules
            ' apply.
            If mCom.Serial_isOpen Then mCom.Serial_Close()

            Dim sbaud As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            sbaud = sbaud.Substring(0, sbaud.IndexOf(" "))
            Dim MyParity As Parity
            If cmbModbusParity.SelectedIndex = 0 Then
                MyParity = Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 2 Then
                MyParity = Parity.Even
            Else
                MyParity = Parity.Odd
            End If
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(sbaud), MyParity, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)

            mRtu.nRetry = 3         'Tentativi di comunicazione prima di ritornare un errore
            mRtu.Address = numModbusAddr.Value     'Indirizzo dello strumento collegato
            mRtu.Timeout = 3000

            'LETTURA INDIRIZZO E BAUD DI TRASMISSIONE

            Dim reply() As Integer

            pBar2.Value = 12
            ' Word 0 is the device address and word 1 the ComboBoxNewBaud index, the two values
            ' sendModbus writes at 45.
            reply = mRtu.Read_Holding_Registers(45, 2)

            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            NumericUpDownModbusNewAddr.Value = reply(0)
            ComboBoxNewBaud.SelectedIndex = reply(1)

            pBar2.Value = 24

            '-----------------------------------------------------------

            'CONFIGURAZIONE OFF-ON
            ' 17 registers from 26: word 0 holds the alarm flags and words 1..16 hold the eight
            ' thresholds stored at 27..42.
            reply = mRtu.Read_Holding_Registers(26, 17)

            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            ' Each flag bit selects item 1 of its alarm combo when set and item 0 when clear, IN1
            ' from bit 15 down to IN8 from bit 8. A flag word of 40960 selects item 1 for IN1 and
            ' IN3 only.
            If reply(0) And 32768 Then
                cmbIN1fault.SelectedIndex = 1
            Else
                cmbIN1fault.SelectedIndex = 0
            End If

            If reply(0) And 16384 Then
                cmbIN2fault.SelectedIndex = 1
            Else
                cmbIN2fault.SelectedIndex = 0
            End If

            If reply(0) And 8192 Then
                cmbIN3fault.SelectedIndex = 1
            Else
                cmbIN3fault.SelectedIndex = 0
            End If

            If reply(0) And 4096 Then
                cmbIN4fault.SelectedIndex = 1
            Else
                cmbIN4fault.SelectedIndex = 0
            End If

            If reply(0) And 2048 Then
                cmbIN5fault.SelectedIndex = 1
            Else
                cmbIN5fault.SelectedIndex = 0
            End If

            If reply(0) And 1024 Then
                cmbIN6fault.SelectedIndex = 1
            Else
                cmbIN6fault.SelectedIndex = 0
            End If

            If reply(0) And 512 Then
                cmbIN7fault.SelectedIndex = 1
            Else
                cmbIN7fault.SelectedIndex = 0
            End If

            If reply(0) And 256 Then
                cmbIN8fault.SelectedIndex = 1
            Else
                cmbIN8fault.SelectedIndex = 0
            End If

            'SOGLIE
            numIN1fault.Value = getFloat(reply, 1)
            ' Offsets are odd because word 0 is the flag word: IN1's threshold at registers 27..28
            ' sits at offsets 1..2, IN2's at 3..4, and so on up to IN8 at 15..16.
            numIN2fault.Value = getFloat(reply, 3)
            numIN3fault.Value = getFloat(reply, 5)
            numIN4fault.Value = getFloat(reply, 7)
            numIN5fault.Value = getFloat(reply, 9)
            numIN6fault.Value = getFloat(reply, 11)
            numIN7fault.Value = getFloat(reply, 13)
            numIN8fault.Value = getFloat(reply, 15)
            ' inVfault keeps what the boxes now hold, as setStato3/4/5/13 and the save to file
            ' read it from there.
            inVfault(0) = CDbl(numIN1fault.Value)
            inVfault(1) = CDbl(numIN2fault.Value)
            inVfault(2) = CDbl(numIN3fault.Value)
            inVfault(3) = CDbl(numIN4fault.Value)
            inVfault(4) = CDbl(numIN5fault.Value)
            inVfault(5) = CDbl(numIN6fault.Value)
            inVfault(6) = CDbl(numIN7fault.Value)
            inVfault(7) = CDbl(numIN8fault.Value)


            '-----------------------------------
            pBar2.Value = 36


            'CONFIGURAZIONE INGRESSI
            reply = mRtu.Read_Holding_Registers(309, 8) 'IN1-2
            ' Each input block is decoded as the reverse of sendModbus: flag 0 selects item 0, and
            ' flag 1 selects type + 1, so flag 1 with type 2 selects item 3.
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            If reply(0) Then
                cmbIN1tipo.SelectedIndex = reply(6) + 1
            Else
                cmbIN1tipo.SelectedIndex = 0
            End If

            If reply(1) Then
                cmbIN2tipo.SelectedIndex = reply(7) + 1
            Else
                cmbIN2tipo.SelectedIndex = 0
            End If

            cmbIN12unit.SelectedIndex = reply(2)
            cmbIN12giunto.SelectedIndex = reply(3)
            cmbIN12rej.SelectedIndex = reply(4)
            cmbIN12filtro.SelectedIndex = reply(5)

            pBar2.Value = 48

            reply = mRtu.Read_Holding_Registers(409, 8) 'IN3-4
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            If reply(0) Then
                cmbIN3tipo.SelectedIndex = reply(6) + 1
            Else
                cmbIN3tipo.SelectedIndex = 0
            End If

            If reply(1) Then
                cmbIN4tipo.SelectedIndex = reply(7) + 1
            Else
                cmbIN4tipo.SelectedIndex = 0
            End If

            cmbIN34unit.SelectedIndex = reply(2)
            cmbIN34giunto.SelectedIndex = reply(3)
            cmbIN34rej.SelectedIndex = reply(4)
            cmbIN34filtro.SelectedIndex = reply(5)

            pBar2.Value = 60


            ' Block 309 is read and applied again here, and once more before block 609. IN1 and
            ' IN2 therefore end with the values from the last of these reads.
            reply = mRtu.Read_Holding_Registers(309, 8)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            If reply(0) Then
                cmbIN1tipo.SelectedIndex = reply(6) + 1
            Else
                cmbIN1tipo.SelectedIndex = 0
            End If

            If reply(1) Then
                cmbIN2tipo.SelectedIndex = reply(7) + 1
            Else
                cmbIN2tipo.SelectedIndex = 0
            End If

            cmbIN12unit.SelectedIndex = reply(2)
            cmbIN12giunto.SelectedIndex = reply(3)
            cmbIN12rej.SelectedIndex = reply(4)
            cmbIN12filtro.SelectedIndex = reply(5)

            pBar2.Value = 72

            reply = mRtu.Read_Holding_Registers(509, 8) 'IN5-6
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            If reply(0) Then
                cmbIN5tipo.SelectedIndex = reply(6) + 1
            Else
                cmbIN5tipo.SelectedIndex = 0
            End If

            If reply(1) Then
                cmbIN6tipo.SelectedIndex = reply(7) + 1
            Else
                cmbIN6tipo.SelectedIndex = 0
            End If

            cmbIN56unit.SelectedIndex = reply(2)
            cmbIN56giunto.SelectedIndex = reply(3)
            cmbIN56rej.SelectedIndex = reply(4)
            cmbIN56filtro.SelectedIndex = reply(5)

            pBar2.Value = 84

            reply = mRtu.Read_Holding_Registers(309, 8)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            If reply(0) Then
                cmbIN1tipo.SelectedIndex = reply(6) + 1
            Else
                cmbIN1tipo.SelectedIndex = 0
            End If

            If reply(1) Then
                cmbIN2tipo.SelectedIndex = reply(7) + 1
            Else
                cmbIN2tipo.SelectedIndex = 0
            End If

            cmbIN12unit.SelectedIndex = reply(2)
            cmbIN12giunto.SelectedIndex = reply(3)
            cmbIN12rej.SelectedIndex = reply(4)
            cmbIN12filtro.SelectedIndex = reply(5)

            pBar2.Value = 95

            reply = mRtu.Read_Holding_Registers(609, 8) 'IN7-8
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            If reply(0) Then
                cmbIN7tipo.SelectedIndex = reply(6) + 1
            Else
                cmbIN7tipo.SelectedIndex = 0
            End If

            If reply(1) Then
                cmbIN8tipo.SelectedIndex = reply(7) + 1
            Else
                cmbIN8tipo.SelectedIndex = 0
            End If

            cmbIN78unit.SelectedIndex = reply(2)
            cmbIN78giunto.SelectedIndex = reply(3)
            cmbIN78rej.SelectedIndex = reply(4)
            cmbIN78filtro.SelectedIndex = reply(5)
            pBar2.Value = 100

            ' Closes the port before the success message, as sendModbus does.
            mCom.Serial_Close()
            visualizzaMsg(My.Resources.ReadOk)


            Return True
        Catch ex As Exception
            rcvModbusError(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the port if it is open and always shows the read error. ex is Nothing for an empty
    ''' reply.
    ''' </summary>
    Private Sub rcvModbusError(ByVal ex As Exception)
        If mCom.Serial_isOpen Then mCom.Serial_Close()
        visualizzaMsgErrore(My.Resources.ReadErr, ex)
    End Sub

    ''' <summary>
    ''' In offline mode, ricercaOffline must succeed before anything is sent. Otherwise the wizard
    ''' goes back to state 1, resets parity and baud to their first items, runs Timer2_action once,
    ''' starts Timer2 and exits without sending.
    ''' </summary>
    Private Sub btnSendStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendStrum.Click

        If offline Then
            If Not ricercaOffline() Then
                stato = 1
                txtStato.Text = My.Resources.StNonConnesso
                nuovaTab()

                btnIndietro.Enabled = False
                btnAvanti.Enabled = True

                cmbModbusParity.SelectedIndex = 0
                cmbModbusBaud.SelectedIndex = 0

                Timer2_action()
                Timer2.Start()
                Exit Sub
            End If
        End If

        btnChangeCfg.Enabled = False
        btnSendStrum.Enabled = False

        pBar3.Value = 0
        pBar3.Visible = True
        ' sh is True, so sendModbus itself reports success or failure. The buttons, bar and tab
        ' are restored either way.
        sendModbus(pBar3, True)
        btnChangeCfg.Enabled = True
        btnSendStrum.Enabled = True
        pBar3.Value = 0
        pBar3.Visible = False
        nuovaTab()

    End Sub

    ''' <summary>
    ''' Returns the wizard to state 3 through setStato3 with both navigation buttons enabled.
    ''' </summary>
    Private Sub btnChangeCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCfg.Click

        stato = 3
        setStato3()
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True

    End Sub

    ''' <summary>
    ''' Reads a 16-bit register as signed two's complement: values with bit 15 set lose 65536, so
    ''' 65535 gives -1 and 32768 gives -32768, while 0..32767 pass through unchanged.
    ''' </summary>
    Private Function getint(ByVal val As Integer) As Integer
        If val And 32768 Then
            Return val - 65536
        Else
            Return val
        End If
    End Function



End Class
