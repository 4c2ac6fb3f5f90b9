' Saves and restores the wizard's settings to a .zc8tc file through INI_SCRIVI and INI_LEGGI, with
' every key in the single section sezMain. Each combo box is stored as its item text and selected
' index through encodeCmb, and restored by index alone through decodeCmb. The eight fault values
' travel through the shared array inVfault, and the Modbus address is stored as a number. After a
' load, the wizard moves to step 9, and the test button moves it to step 10 and starts Timer4.
' setUnsignedLong splits a value into two 16-bit words inside an Integer array.
Imports Controlli.clsINI

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Writes the current selections to a file the user picks. Any exception is caught and reported
    ''' through visualizzaMsgErrore.
    ''' </summary>
    Private Sub btnSaveCfgFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCfgFile.Click
        Try
            Dim sv As New SaveFileDialog
            sv.Title = My.Resources.SelSaveFile
            sv.InitialDirectory = wkdir
            sv.Filter = "(*.zc8tc) | *.zc8tc"
            If sv.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            Dim f As String
            f = sv.FileName

            ' Deleting and recreating the file means no keys from an earlier file with the same
            ' name remain. Close releases the stream that File.Create returns.
            If IO.File.Exists(f) Then
                IO.File.Delete(f)
            End If
            IO.File.Create(f).Close()

            ' Keys are grouped by input pair: the pair's unit, giunto, rej and filter combos, then
            ' each input's mode, fault mode and fault value. The inVfault index is the input
            ' number minus one, so input 5 uses inVfault(4).
            INI_SCRIVI(f, sezMain, KeyIn12Unit, encodeCmb(cmbIN12unit))
            INI_SCRIVI(f, sezMain, KeyIn12Giunto, encodeCmb(cmbIN12giunto))
            INI_SCRIVI(f, sezMain, KeyIn12Rej, encodeCmb(cmbIN12rej))
            INI_SCRIVI(f, sezMain, KeyIn12filter, encodeCmb(cmbIN12filtro))


            INI_SCRIVI(f, sezMain, KeyIn1mode, encodeCmb(cmbIN1tipo))
            INI_SCRIVI(f, sezMain, KeyIn1faultMode, encodeCmb(cmbIN1fault))
            ' CStr formats with the current culture, and the load uses CDbl, which also uses it.
            ' The decimal separator in the file therefore follows the machine's settings.
            INI_SCRIVI(f, sezMain, KeyIn1faultValue, CStr(inVfault(0)))

            INI_SCRIVI(f, sezMain, KeyIn2mode, encodeCmb(cmbIN2tipo))
            INI_SCRIVI(f, sezMain, KeyIn2faultMode, encodeCmb(cmbIN2fault))
            INI_SCRIVI(f, sezMain, KeyIn2faultValue, CStr(inVfault(1)))

            INI_SCRIVI(f, sezMain, KeyIn34Unit, encodeCmb(cmbIN34unit))
            INI_SCRIVI(f, sezMain, KeyIn34Giunto, encodeCmb(cmbIN34giunto))
            INI_SCRIVI(f, sezMain, KeyIn34Rej, encodeCmb(cmbIN34rej))
            INI_SCRIVI(f, sezMain, KeyIn34filter, encodeCmb(cmbIN34filtro))


            INI_SCRIVI(f, sezMain, KeyIn3mode, encodeCmb(cmbIN3tipo))
            INI_SCRIVI(f, sezMain, KeyIn3faultMode, encodeCmb(cmbIN3fault))
            INI_SCRIVI(f, sezMain, KeyIn3faultValue, CStr(inVfault(2)))

            INI_SCRIVI(f, sezMain, KeyIn4mode, encodeCmb(cmbIN4tipo))
            INI_SCRIVI(f, sezMain, KeyIn4faultMode, encodeCmb(cmbIN4fault))
            INI_SCRIVI(f, sezMain, KeyIn4faultValue, CStr(inVfault(3)))


            INI_SCRIVI(f, sezMain, KeyIn56Unit, encodeCmb(cmbIN56unit))
            INI_SCRIVI(f, sezMain, KeyIn56Giunto, encodeCmb(cmbIN56giunto))
            INI_SCRIVI(f, sezMain, KeyIn56Rej, encodeCmb(cmbIN56rej))
            INI_SCRIVI(f, sezMain, KeyIn56filter, encodeCmb(cmbIN56filtro))


            INI_SCRIVI(f, sezMain, KeyIn5mode, encodeCmb(cmbIN5tipo))
            INI_SCRIVI(f, sezMain, KeyIn5faultMode, encodeCmb(cmbIN5fault))
            INI_SCRIVI(f, sezMain, KeyIn5faultValue, CStr(inVfault(4)))

            INI_SCRIVI(f, sezMain, KeyIn6mode, encodeCmb(cmbIN6tipo))
            INI_SCRIVI(f, sezMain, KeyIn6faultMode, encodeCmb(cmbIN6fault))
            INI_SCRIVI(f, sezMain, KeyIn6faultValue, CStr(inVfault(5)))


            INI_SCRIVI(f, sezMain, KeyIn78Unit, encodeCmb(cmbIN78unit))
            INI_SCRIVI(f, sezMain, KeyIn78Giunto, encodeCmb(cmbIN78giunto))
            INI_SCRIVI(f, sezMain, KeyIn78Rej, encodeCmb(cmbIN78rej))
            INI_SCRIVI(f, sezMain, KeyIn78filter, encodeCmb(cmbIN78filtro))


            INI_SCRIVI(f, sezMain, KeyIn7mode, encodeCmb(cmbIN7tipo))
            INI_SCRIVI(f, sezMain, KeyIn7faultMode, encodeCmb(cmbIN7fault))
            INI_SCRIVI(f, sezMain, KeyIn7faultValue, CStr(inVfault(6)))

            INI_SCRIVI(f, sezMain, KeyIn8mode, encodeCmb(cmbIN8tipo))
            INI_SCRIVI(f, sezMain, KeyIn8faultMode, encodeCmb(cmbIN8fault))
            INI_SCRIVI(f, sezMain, KeyIn8faultValue, CStr(inVfault(7)))

            INI_SCRIVI(f, sezMain, keyModConfiguration, encodeCmb(cmbMBon))
            ' The address is written as the Decimal text of NumericUpDown.Value.
            INI_SCRIVI(f, sezMain, keyModAddr, CStr(NumericUpDownModbusNewAddr.Value))
            INI_SCRIVI(f, sezMain, keyModBaud, encodeCmb(ComboBoxNewBaud))

        Catch ex As Exception
            ' If a write fails partway, the file keeps only the keys written before the failure.
            visualizzaMsgErrore(My.Resources.ErrSaveFile, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Produces "text,index". For example, item "V" at index 2 becomes "V,2".
    ''' </summary>
    Private Function encodeCmb(ByRef c As ComboBox) As String
        Return CStr(c.Items(c.SelectedIndex)) & "," & String.Format("{0}", c.SelectedIndex)
    End Function

    ''' <summary>
    ''' Only the number after the first comma is used, so "V,2" selects index 2 and the stored text
    ''' is ignored. An empty string has no comma, so Substring(0) returns "" and CInt throws.
    ''' </summary>
    Private Sub decodeCmb(ByRef c As ComboBox, ByVal s As String)
        c.SelectedIndex = CInt(s.Substring(s.IndexOf(",") + 1))
    End Sub

    ''' <summary>
    ''' Loads a file the user picks and then jumps to step 9. stato is set before nuovaTab is
    ''' called, and navigation allows only going back.
    ''' </summary>
    Private Sub btnLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
        Try
            Dim f As String
            Dim [of] As New OpenFileDialog
            [of].CheckFileExists = True
            [of].Multiselect = False
            [of].Title = My.Resources.SelLoadFile
            [of].InitialDirectory = wkdir
            [of].Filter = "(*.zc8tc) | *.zc8tc"
            If [of].ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            f = [of].FileName
            ' If the load throws, the step change below is skipped and the wizard stays where it
            ' was. Only the error message is shown.
            loadCfgFromFile(f)


            stato = 9
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFile, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the default file through the same path. Failures are reported with their own message
    ''' and cause no step change.
    ''' </summary>
    Private Sub loadCfgDefFromFile()
        Try
            loadCfgFromFile(default_ini)
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFileDef, ex)
        End Try
    End Sub

    Private Sub loadCfgFromFile(ByRef f As String)
        ' enChange stays False while the values load, and is True again after, even if a read
        ' throws. Controls decoded before a failure keep their new values.
        enChange = False


        Try
            ' A missing key reads as "", which makes decodeCmb or the conversion throw and stops
            ' the load at that key. Because the Modbus settings are read first, they can already
            ' be changed when a later input key is missing.
            decodeCmb(cmbMBon, INI_LEGGI(f, sezMain, keyModConfiguration, ""))
            ' NumericUpDown throws if the loaded value lies outside its Minimum and Maximum.
            NumericUpDownModbusNewAddr.Value = CDec(INI_LEGGI(f, sezMain, keyModAddr, ""))
            decodeCmb(ComboBoxNewBaud, INI_LEGGI(f, sezMain, keyModBaud, ""))

            'carica cfg
            decodeCmb(cmbIN12unit, INI_LEGGI(f, sezMain, KeyIn12Unit, ""))
            decodeCmb(cmbIN12giunto, INI_LEGGI(f, sezMain, KeyIn12Giunto, ""))
            decodeCmb(cmbIN12rej, INI_LEGGI(f, sezMain, KeyIn12Rej, ""))
            decodeCmb(cmbIN12filtro, INI_LEGGI(f, sezMain, KeyIn12filter, ""))
            decodeCmb(cmbIN1tipo, INI_LEGGI(f, sezMain, KeyIn1mode, ""))
            decodeCmb(cmbIN1fault, INI_LEGGI(f, sezMain, KeyIn1faultMode, ""))
            ' Each fault value goes back into the same inVfault slot it was saved from.
            inVfault(0) = CDbl(INI_LEGGI(f, sezMain, KeyIn1faultValue, ""))
            decodeCmb(cmbIN2tipo, INI_LEGGI(f, sezMain, KeyIn2mode, ""))
            decodeCmb(cmbIN2fault, INI_LEGGI(f, sezMain, KeyIn2faultMode, ""))
            inVfault(1) = CDbl(INI_LEGGI(f, sezMain, KeyIn2faultValue, ""))

            decodeCmb(cmbIN34unit, INI_LEGGI(f, sezMain, KeyIn34Unit, ""))
            decodeCmb(cmbIN34giunto, INI_LEGGI(f, sezMain, KeyIn34Giunto, ""))
            decodeCmb(cmbIN34rej, INI_LEGGI(f, sezMain, KeyIn34Rej, ""))
            decodeCmb(cmbIN34filtro, INI_LEGGI(f, sezMain, KeyIn34filter, ""))
            decodeCmb(cmbIN3tipo, INI_LEGGI(f, sezMain, KeyIn3mode, ""))
            decodeCmb(cmbIN3fault, INI_LEGGI(f, sezMain, KeyIn3faultMode, ""))
            inVfault(2) = CDbl(INI_LEGGI(f, sezMain, KeyIn3faultValue, ""))
            decodeCmb(cmbIN4tipo, INI_LEGGI(f, sezMain, KeyIn4mode, ""))
            decodeCmb(cmbIN4fault, INI_LEGGI(f, sezMain, KeyIn4faultMode, ""))
            inVfault(3) = CDbl(INI_LEGGI(f, sezMain, KeyIn4faultValue, ""))

            decodeCmb(cmbIN56unit, INI_LEGGI(f, sezMain, KeyIn56Unit, ""))
            decodeCmb(cmbIN56giunto, INI_LEGGI(f, sezMain, KeyIn56Giunto, ""))
            decodeCmb(cmbIN56rej, INI_LEGGI(f, sezMain, KeyIn56Rej, ""))
            decodeCmb(cmbIN56filtro, INI_LEGGI(f, sezMain, KeyIn56filter, ""))
            decodeCmb(cmbIN5tipo, INI_LEGGI(f, sezMain, KeyIn5mode, ""))
            decodeCmb(cmbIN5fault, INI_LEGGI(f, sezMain, KeyIn5faultMode, ""))
            inVfault(4) = CDbl(INI_LEGGI(f, sezMain, KeyIn5faultValue, ""))
            decodeCmb(cmbIN6tipo, INI_LEGGI(f, sezMain, KeyIn6mode, ""))
            decodeCmb(cmbIN6fault, INI_LEGGI(f, sezMain, KeyIn6faultMode, ""))
            inVfault(5) = CDbl(INI_LEGGI(f, sezMain, KeyIn6faultValue, ""))

            decodeCmb(cmbIN78unit, INI_LEGGI(f, sezMain, KeyIn78Unit, ""))
            decodeCmb(cmbIN78giunto, INI_LEGGI(f, sezMain, KeyIn78Giunto, ""))
            decodeCmb(cmbIN78rej, INI_LEGGI(f, sezMain, KeyIn78Rej, ""))
            decodeCmb(cmbIN78filtro, INI_LEGGI(f, sezMain, KeyIn78filter, ""))
            decodeCmb(cmbIN7tipo, INI_LEGGI(f, sezMain, KeyIn7mode, ""))
            decodeCmb(cmbIN7fault, INI_LEGGI(f, sezMain, KeyIn7faultMode, ""))
            inVfault(6) = CDbl(INI_LEGGI(f, sezMain, KeyIn7faultValue, ""))
            decodeCmb(cmbIN8tipo, INI_LEGGI(f, sezMain, KeyIn8mode, ""))
            decodeCmb(cmbIN8fault, INI_LEGGI(f, sezMain, KeyIn8faultMode, ""))
            inVfault(7) = CDbl(INI_LEGGI(f, sezMain, KeyIn8faultValue, ""))

            ' The fault-value boxes, which the sends read, take the loaded values within each pair's
            ' unit limits.
            setStato3()
            setStato4()
            setStato5()
            setStato13()

        Finally
            enChange = True
        End Try

    End Sub

    ''' <summary>
    ''' Moves the wizard to step 10, lets the user only go back, and starts Timer4.
    ''' </summary>
    Private Sub btnTestCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCfg.Click
        stato = 10
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Writes v as two 16-bit words, high word first at ind and low word at ind+1. For example,
    ''' 70000 gives 70000 \ 65536 = 1 and 70000 Mod 65536 = 4464. Both slots ind and ind+1 must
    ''' exist in reply.
    ''' </summary>
    Private Sub setUnsignedLong(ByRef reply() As Integer, ByVal ind As Integer, ByVal v As ULong)
        reply(ind) = CInt(v \ 65536UL)
        reply(ind + 1) = Convert.ToInt32(v Mod 65536UL)
    End Sub


End Class
