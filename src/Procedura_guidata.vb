<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Private mode As Integer
    Dim flag_test_configurazione As Boolean
    ''' <summary>
    ''' Because inifile is Public, code outside this form can change it at any time. It starts as
    ''' Nothing.
    ''' </summary>
    Public inifile As String
    'Variabili per la gestione della comunicazione-----------------------------------
    ''' <summary>
    ''' ricautComs has no size here, so it is Nothing until it is assigned or ReDim'd. Reading
    ''' Length or an element before then throws NullReferenceException. ricautIndCom, ricautBaud,
    ''' ricautParity and ricautAddr start at 0.
    ''' </summary>
    Dim ricautComs() As String
    Dim ricautIndCom As Integer
    Dim ricautBaud As Integer
    Dim ricautParity As Integer
    Dim ricautAddr As Integer
    '--------------------------------------------------------------------------
    'Variabili protocollo produzione


    'Liste per i valori associati alle Combobox--------------------------------------
    '-----------------------------------------------------------


    Dim fw As Integer


    ''' <summary>
    ''' Disposing this container also disposes every component that was added to it. The field is
    ''' Nothing until the container is created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
