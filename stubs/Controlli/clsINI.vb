' Stand-in for the maker's Controlli library (not available): reads and writes keys of an INI file,
' as the program calls it. Section and key names compare without regard to case.
Imports System.IO

Public Module clsINI

    ''' <summary>
    ''' The value of key in [section] of file, or def when the file, the section or the key is missing.
    ''' </summary>
    Public Function INI_LEGGI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal def As String) As String
        If Not IO.File.Exists(file) Then Return def
        Dim sezione As String = Nothing
        For Each riga As String In IO.File.ReadAllLines(file)
            If leggiRiga(riga, sezione) AndAlso stesso(sezione, section) AndAlso stesso(chiave(riga), key) Then
                Return riga.Substring(riga.IndexOf("=") + 1).Trim()
            End If
        Next
        Return def
    End Function

    ''' <summary>
    ''' Sets key in [section] of file to value. The rest of the file is kept; the section, the key, the
    ''' file and its folder are created where missing.
    ''' </summary>
    Public Sub INI_SCRIVI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim righe As New List(Of String)
        If IO.File.Exists(file) Then righe.AddRange(IO.File.ReadAllLines(file))
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(file)))

        Dim sezione As String = Nothing
        Dim fineSezione As Integer = -1
        For i As Integer = 0 To righe.Count - 1
            Dim isChiave As Boolean = leggiRiga(righe(i), sezione)
            If Not stesso(sezione, section) Then Continue For
            If isChiave AndAlso stesso(chiave(righe(i)), key) Then
                righe(i) = key & "=" & value
                IO.File.WriteAllLines(file, righe)
                Exit Sub
            End If
            If righe(i).Trim() <> "" Then fineSezione = i + 1
        Next

        If fineSezione < 0 Then
            righe.Add("[" & section & "]")
            fineSezione = righe.Count
        End If
        righe.Insert(fineSezione, key & "=" & value)
        IO.File.WriteAllLines(file, righe)
    End Sub

    ' True for a "key=value" line; a "[name]" line makes name the current section.
    Private Function leggiRiga(ByVal riga As String, ByRef sezione As String) As Boolean
        Dim t As String = riga.Trim()
        If t.StartsWith("[") AndAlso t.EndsWith("]") Then
            sezione = t.Substring(1, t.Length - 2).Trim()
            Return False
        End If
        Return sezione IsNot Nothing AndAlso t.Contains("=")
    End Function

    Private Function chiave(ByVal riga As String) As String
        Return riga.Substring(0, riga.IndexOf("=")).Trim()
    End Function

    Private Function stesso(ByVal a As String, ByVal b As String) As Boolean
        Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

End Module
