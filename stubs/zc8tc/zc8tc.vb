' Stand-in for the ZC8TC module (a device, not rebuilt here): a Modbus RTU slave on one serial port.
' It answers functions 3, 6 and 16 addressed to its slave address and keeps silent otherwise; its
' registers keep what is written. Register 45 starts at the slave address, every other one at 0
' unless the command line gives it:
'   zc8tc <port> <address> [register=value ...]     for example  /dev/ttyZC8TC 1 0=28 1=100 2=235
Imports System.IO.Ports
Imports System.Threading
Imports Controlli

Module zc8tc

    Dim registri(65535) As Integer

    Sub Main(ByVal args() As String)
        Dim indirizzo As Integer = CInt(args(1))
        registri(45) = indirizzo
        For Each a As String In args.Skip(2)
            registri(CInt(a.Split("="c)(0))) = CInt(a.Split("="c)(1)) And &HFFFF
        Next

        Dim porta As New SerialPort(args(0), 2400, Parity.None, 8, StopBits.One)
        porta.Open()
        Console.WriteLine("ZC8TC stand-in at address {0} on {1}", indirizzo, args(0))

        Dim buf As New List(Of Byte)
        Do
            If porta.BytesToRead = 0 Then
                ' a pause ends a frame: what is left of it is dropped
                Thread.Sleep(20)
                If porta.BytesToRead = 0 Then buf.Clear()
                Continue Do
            End If
            Dim b(porta.BytesToRead - 1) As Byte
            buf.AddRange(b.Take(porta.Read(b, 0, b.Length)))

            Dim lunghezza As Integer = If(buf.Count >= 7 AndAlso buf(1) = 16, 9 + buf(6), 8)
            If buf.Count < lunghezza Then Continue Do
            Dim richiesta As List(Of Byte) = buf.GetRange(0, lunghezza)
            buf.Clear()
            If richiesta(0) <> indirizzo OrElse Not clsModbus.CrcValido(richiesta, lunghezza) Then Continue Do

            Dim risposta As List(Of Byte) = rispondi(richiesta)
            If risposta Is Nothing Then Continue Do
            Dim crc As Integer = clsModbus.Crc16(risposta, risposta.Count)
            risposta.Add(CByte(crc And &HFF))
            risposta.Add(CByte(crc >> 8))
            porta.Write(risposta.ToArray(), 0, risposta.Count)
        Loop
    End Sub

    ' The reply without its CRC, or Nothing for a function it doesn't answer.
    Private Function rispondi(ByVal r As List(Of Byte)) As List(Of Byte)
        Dim inizio As Integer = r(2) * 256 + r(3)
        Dim n As Integer = r(4) * 256 + r(5)
        Select Case r(1)
            Case 3
                Dim risposta As List(Of Byte) = r.GetRange(0, 2)
                risposta.Add(CByte(2 * n))
                For i As Integer = inizio To inizio + n - 1
                    risposta.Add(CByte(registri(i) >> 8))
                    risposta.Add(CByte(registri(i) And &HFF))
                Next
                Return risposta
            Case 6
                registri(inizio) = n
                Return r.GetRange(0, 6)
            Case 16
                For i As Integer = 0 To n - 1
                    registri(inizio + i) = r(7 + 2 * i) * 256 + r(8 + 2 * i)
                Next
                Return r.GetRange(0, 6)
        End Select
        Return Nothing
    End Function

End Module
