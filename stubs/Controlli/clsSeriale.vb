' Stand-in for the maker's Controlli library (not available): the serial port, over
' System.IO.Ports.SerialPort.
Imports System.IO.Ports

Public Class clsSeriale

    ' Closing keeps the settings, so clsModbus can open the port again with those of the last Serial_Open.
    Friend Porta As New SerialPort

    Public Function Get_Serial() As String()
        Return SerialPort.GetPortNames()
    End Function

    ''' <summary>
    ''' Opens com with these settings; timeout is in ms, for reads and writes.
    ''' </summary>
    Public Sub Serial_Open(ByVal com As String, ByVal baud As Integer, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal timeout As Integer, ByVal handshake As Handshake)
        Porta.PortName = com
        Porta.BaudRate = baud
        Porta.Parity = parity
        Porta.DataBits = dataBits
        Porta.StopBits = stopBits
        Porta.Handshake = handshake
        Porta.ReadTimeout = timeout
        Porta.WriteTimeout = timeout
        Porta.Open()
    End Sub

    Public Function Serial_isOpen() As Boolean
        Return Porta.IsOpen
    End Function

    Public Sub Serial_Close()
        Porta.Close()
    End Sub

End Class
