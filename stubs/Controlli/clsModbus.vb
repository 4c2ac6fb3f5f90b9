' Stand-in for the maker's Controlli library (not available): a Modbus RTU master on a clsSeriale.
Imports System.Threading

Public Class clsModbus

    Public Address As Integer = 1     ' slave id
    Public nRetry As Integer = 1      ' attempts in all
    Public Timeout As Integer = 1000  ' ms to wait for a reply

    Private mCom As clsSeriale

    Public Sub Modbus_setSerial(ByVal com As clsSeriale)
        mCom = com
    End Sub

    ''' <summary>
    ''' Function 3: count values 0..65535 from start, or an empty array when no good reply came.
    ''' </summary>
    Public Function Read_Holding_Registers(ByVal start As Integer, ByVal count As Integer) As Integer()
        Dim r() As Byte = richiesta(New List(Of Byte) From {3, hi(start), lo(start), hi(count), lo(count)}, 5 + 2 * count)
        If r Is Nothing Then Return New Integer() {}
        Dim valori(count - 1) As Integer
        For i As Integer = 0 To count - 1
            valori(i) = r(3 + 2 * i) * 256 + r(4 + 2 * i)
        Next
        Return valori
    End Function

    ''' <summary>
    ''' Function 6: the echoed register and value, or an empty array.
    ''' </summary>
    Public Function Write_Single_Register(ByVal reg As Integer, ByVal value As Integer) As Integer()
        Return eco(richiesta(New List(Of Byte) From {6, hi(reg), lo(reg), hi(value), lo(value)}, 8))
    End Function

    ''' <summary>
    ''' Function 16: values(0) to values(count - 1) from start; the echoed start and count, or an
    ''' empty array.
    ''' </summary>
    Public Function Write_Multiple_Register(ByVal start As Integer, ByVal count As Integer, ByVal values() As Integer) As Integer()
        Dim pdu As New List(Of Byte) From {16, hi(start), lo(start), hi(count), lo(count), CByte(2 * count)}
        For i As Integer = 0 To count - 1
            pdu.Add(hi(values(i)))
            pdu.Add(lo(values(i)))
        Next
        Return eco(richiesta(pdu, 8))
    End Function

    ''' <summary>
    ''' CRC-16 of the first n bytes, Modbus polynomial; the frame carries it low byte first.
    ''' </summary>
    Friend Shared Function Crc16(ByVal b As IList(Of Byte), ByVal n As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To n - 1
            crc = crc Xor b(i)
            For j As Integer = 1 To 8
                If (crc And 1) <> 0 Then crc = (crc >> 1) Xor &HA001 Else crc >>= 1
            Next
        Next
        Return crc
    End Function

    ''' <summary>
    ''' True when the last two of the frame's n bytes are the CRC of the others.
    ''' </summary>
    Friend Shared Function CrcValido(ByVal b As IList(Of Byte), ByVal n As Integer) As Boolean
        Return Crc16(b, n - 2) = b(n - 2) + 256 * b(n - 1)
    End Function

    ' Sends address + pdu + CRC and waits for a reply of lunghezza bytes with the same address and
    ' function and a good CRC, nRetry attempts in all. A closed port is opened again first.
    Private Function richiesta(ByVal pdu As List(Of Byte), ByVal lunghezza As Integer) As Byte()
        pdu.Insert(0, CByte(Address))
        Dim crc As Integer = Crc16(pdu, pdu.Count)
        pdu.Add(lo(crc))
        pdu.Add(hi(crc))
        Dim porta As IO.Ports.SerialPort = mCom.Porta

        For tentativo As Integer = 1 To Math.Max(nRetry, 1)
            Try
                If Not porta.IsOpen Then porta.Open()
                porta.DiscardInBuffer()
                porta.Write(pdu.ToArray(), 0, pdu.Count)

                Dim r As New List(Of Byte)
                Dim tempo As Stopwatch = Stopwatch.StartNew()
                Do While r.Count < lunghezza AndAlso Not (r.Count >= 5 AndAlso (r(1) And &H80) <> 0) AndAlso tempo.ElapsedMilliseconds < Timeout
                    If porta.BytesToRead > 0 Then
                        Dim b(porta.BytesToRead - 1) As Byte
                        r.AddRange(b.Take(porta.Read(b, 0, b.Length)))
                    Else
                        Thread.Sleep(5)
                    End If
                Loop

                If r.Count >= lunghezza AndAlso r(0) = pdu(0) AndAlso r(1) = pdu(1) AndAlso CrcValido(r, lunghezza) Then
                    Return r.Take(lunghezza).ToArray()
                End If
            Catch ex As Exception
                ' an attempt that fails on the line counts as one without a reply
            End Try
        Next
        Return Nothing
    End Function

    Private Function eco(ByVal r() As Byte) As Integer()
        If r Is Nothing Then Return New Integer() {}
        Return New Integer() {r(2) * 256 + r(3), r(4) * 256 + r(5)}
    End Function

    Private Shared Function hi(ByVal v As Integer) As Byte
        Return CByte((v >> 8) And &HFF)
    End Function

    Private Shared Function lo(ByVal v As Integer) As Byte
        Return CByte(v And &HFF)
    End Function

End Class
