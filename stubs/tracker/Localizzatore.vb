' Stand-in for the GPS tracker (a device, not rebuilt here). It speaks the serial protocol of
' shared/protocol.md over its standard input and output; socat starts it on a pseudo-terminal
' linked as COM1:  socat PTY,link=COM1,raw,echo=0 EXEC:"mono Localizzatore.exe"
' Each line it sends ends with CR and LF. Its answers come from its own state: the fixes of Tracciato.txt beside it (stored points and
' real time), the settings memory and the e-mail slots kept in Memoria.txt beside it (or the
' file given with --memoria), the link state. Options: --memoria <file>, --intervallo <ms>
' between polls (1000), --firmware <n> for a new memory (6), --tracciato <file> in place of
' Tracciato.txt, --relativi 1 to download every point after the first as a relative record.
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Threading

Module Localizzatore

    Private Const FINE_RIGA As String = ChrW(13) & ChrW(10)
    Private Const LOCAZIONI As Integer = 1031
    Private ReadOnly ingresso As New BlockingCollection(Of Integer)
    Private uscita As Stream
    Private intervallo As Integer = 1000
    Private file_memoria As String
    Private memoria(LOCAZIONI - 1) As Integer
    Private ReadOnly mail(9) As String
    Private punti As New List(Of String())
    Private tracciato As New List(Of String())
    Private collegamento As String = ""
    Private tempo_reale As Boolean
    Private prossimo_fix As Integer
    Private ultimo_nmea As DateTime
    Private relativi As Boolean

    Sub Main(ByVal argomenti As String())
        Dim cartella As String = AppDomain.CurrentDomain.BaseDirectory
        file_memoria = Path.Combine(cartella, "Memoria.txt")
        Dim firmware As Integer = 6
        Dim file_tracciato As String = Path.Combine(cartella, "Tracciato.txt")
        For i As Integer = 0 To argomenti.Length - 2 Step 2
            Select Case argomenti(i)
                Case "--memoria" : file_memoria = argomenti(i + 1)
                Case "--intervallo" : intervallo = CInt(argomenti(i + 1))
                Case "--firmware" : firmware = CInt(argomenti(i + 1))
                Case "--tracciato" : file_tracciato = argomenti(i + 1)
                Case "--relativi" : relativi = (argomenti(i + 1) = "1")
            End Select
        Next
        For Each riga As String In File.ReadAllLines(file_tracciato)
            If riga.Trim().Length > 0 AndAlso Not riga.StartsWith("#") Then tracciato.Add(riga.Split(","c))
        Next
        punti = New List(Of String())(tracciato)
        Carica_Memoria(firmware)

        uscita = Console.OpenStandardOutput()
        Dim lettore As New Thread(AddressOf Leggi_Ingresso) With {.IsBackground = True}
        lettore.Start()
        Try
            Do
                Ciclo()
            Loop
        Catch ex As EndOfStreamException
        End Try
    End Sub

    Private Sub Leggi_Ingresso()
        Dim flusso As Stream = Console.OpenStandardInput()
        Do
            Dim b As Integer = flusso.ReadByte()
            If b < 0 Then Exit Do
            ingresso.Add(b)
        Loop
        ingresso.CompleteAdding()
    End Sub

    ' Next byte received within the time given, or -1.
    Private Function Ricevi(ByVal millisecondi As Integer) As Integer
        Dim b As Integer
        If ingresso.TryTake(b, Math.Max(0, millisecondi)) Then Return b
        If ingresso.IsCompleted Then Throw New EndOfStreamException()
        Return -1
    End Function

    Private Sub Invia(ByVal testo As String)
        Dim dati(testo.Length - 1) As Byte
        For i As Integer = 0 To testo.Length - 1
            dati(i) = CByte(AscW(testo(i)) And 255)
        Next
        uscita.Write(dati, 0, dati.Length)
        uscita.Flush()
    End Sub

    Private Sub Riga(ByVal testo As String)
        Invia(testo & FINE_RIGA)
    End Sub

    ' One idle turn: a poll, then whatever arrives until the next one.
    Private Sub Ciclo()
        Riga("F?")
        Dim linea As New StringBuilder
        Dim scadenza As DateTime = Now.AddMilliseconds(intervallo)
        Do
            Dim b As Integer = Ricevi(CInt((scadenza - Now).TotalMilliseconds))
            If b < 0 Then Exit Do
            linea.Append(ChrW(b))
            Dim n As Integer = linea.Length
            If n >= 3 AndAlso linea(n - 3) = "*"c AndAlso linea(n - 2) = "/"c Then
                Esegui(linea(n - 1))
                Exit Do
            End If
            If b = 13 Then
                Dim testo As String = linea.ToString()
                If testo.Contains("ATD") Then
                    collegamento = "MODEM"
                    Riga("CONNECT 9600")
                End If
                linea.Clear()
            End If
        Loop
        If tempo_reale AndAlso (Now - ultimo_nmea).TotalMilliseconds >= 1000 Then
            ultimo_nmea = Now
            Invia_NMEA(tracciato(prossimo_fix))
            prossimo_fix = (prossimo_fix + 1) Mod tracciato.Count
        End If
    End Sub

    Private Sub Esegui(ByVal funzione As Char)
        Select Case funzione
            Case "A"c
                collegamento = "USB"
                Riga("USB OK")
                Riga("OK")
            Case "F"c
                Riga(If(collegamento = "MODEM", "NO CARRIER", "RIAGGANCIO"))
                collegamento = ""
            Case "M"c
                Riga(Conteggio())
            Case "D"c
                Riga("DOWNLOAD")
                Riga(Conteggio())
                For i As Integer = 0 To punti.Count - 1
                    Riga(Record(i + 1, punti(i), If(relativi AndAlso i > 0, punti(0), Nothing)))
                Next
            Case "R"c
                tempo_reale = Not tempo_reale
                ultimo_nmea = Now
                Riga(If(tempo_reale, "REALT ATTIVATO", "REALT DISATTIVATO"))
            Case "E"c, "S"c, "U"c
                Dim fix As String() = tracciato(prossimo_fix)
                Riga("COORD " & Gradi_Minuti(fix(2), 2) & " " & Gradi_Minuti(fix(3), 3))
                Riga(If(funzione = "E"c, "FINE EMAIL", If(funzione = "S"c, "FINE SMS", "FINE URL")))
            Case "W"c
                Scrivi()
            Case "I"c
                Riga("LEGGI IMPOSTAZIONI")
                Riga(Impostazioni())
            Case "P"c
                Leggi_Mail()
            Case "p"c
                Scrivi_Mail()
        End Select
    End Sub

    ' PUNTI IN MEMORIA: the points plus one, or 0 when there are none.
    Private Function Conteggio() As String
        Return "PUNTI IN MEMORIA:" & If(punti.Count = 0, 0, punti.Count + 1).ToString("0000")
    End Function

    ' Download record: number, "-", number again, then the ten fields joined by "A". A relative
    ' record names the absolute record it follows (base) instead, and each field but the state
    ' (7) holds its difference from that record: empty when equal, "B" before a negative one.
    Private Function Record(ByVal numero As Integer, ByVal fix As String(), ByVal base As String()) As String
        Dim campi As String() = Campi_Record(fix)
        Dim riferimento As String = numero.ToString("00000")
        If base IsNot Nothing Then
            Dim campi_base As String() = Campi_Record(base)
            For n As Integer = 0 To 9
                If n <> 7 Then campi(n) = Differenza(campi(n), campi_base(n))
            Next
            riferimento = "00001"
        End If
        Return numero.ToString("00000") & "-:" & riferimento & ":" & String.Join("A", campi)
    End Function

    ' The ten fields of a fix; a track line may add the state (7) and field 9 (1F and 8F).
    Private Function Campi_Record(ByVal fix As String()) As String()
        Dim lat As Double = Numero_Decimale(fix(2)), lon As Double = Numero_Decimale(fix(3))
        Return {fix(0), Cifre(fix(2), 2), If(lat >= 0, "0", "1"), Cifre(fix(3), 3), If(lon >= 0, "0", "1"),
                fix(5), fix(1).Substring(4, 2) & fix(1).Substring(2, 2) & fix(1).Substring(0, 2), If(fix.Length > 6, fix(6), "1F"), fix(4), If(fix.Length > 7, fix(7), "8F")}
    End Function

    ' Difference of the numbers before any "F".
    Private Function Differenza(ByVal valore As String, ByVal base As String) As String
        Dim d As Long = Long.Parse(valore.Split("F"c)(0)) - Long.Parse(base.Split("F"c)(0))
        Return If(d = 0, "", If(d < 0, "B" & (-d).ToString(), d.ToString()))
    End Function

    Private Function Numero_Decimale(ByVal testo As String) As Double
        Return Double.Parse(testo, CultureInfo.InvariantCulture)
    End Function

    ' Degrees and minutes with four decimals, as ddmm.mmmm (or dddmm.mmmm).
    Private Function Gradi_Minuti(ByVal testo As String, ByVal cifre_gradi As Integer) As String
        Dim valore As Double = Math.Abs(Numero_Decimale(testo))
        Dim gradi As Integer = CInt(Math.Floor(valore))
        Dim minuti As Double = Math.Round((valore - gradi) * 60, 4)
        Return gradi.ToString(New String("0"c, cifre_gradi)) & minuti.ToString("00.0000", CultureInfo.InvariantCulture)
    End Function

    Private Function Cifre(ByVal testo As String, ByVal cifre_gradi As Integer) As String
        Return Gradi_Minuti(testo, cifre_gradi).Replace(".", "")
    End Function

    Private Sub Invia_NMEA(ByVal fix As String())
        Dim lat As Double = Numero_Decimale(fix(2)), lon As Double = Numero_Decimale(fix(3))
        Dim nodi As String = (Numero_Decimale(fix(4)) / 1.852).ToString("0.00", CultureInfo.InvariantCulture)
        Dim posizione As String = Gradi_Minuti(fix(2), 2) & "," & If(lat >= 0, "N", "S") & "," & Gradi_Minuti(fix(3), 3) & "," & If(lon >= 0, "E", "W")
        Riga(Con_Checksum("GPRMC," & fix(0) & ".000,A," & posizione & "," & nodi & "," & fix(5) & "," & fix(1) & ",,,A"))
        Riga(Con_Checksum("GPGGA," & fix(0) & "," & posizione & ",1,08,1.0,120.0,M,48.0,M,,"))
    End Sub

    Private Function Con_Checksum(ByVal frase As String) As String
        Dim somma As Integer = 0
        For Each c As Char In frase
            somma = somma Xor AscW(c)
        Next
        Return "$" & frase & "*" & somma.ToString("X2")
    End Function

    ' --- Settings memory -------------------------------------------------------------------

    Private Sub Carica_Memoria(ByVal firmware As Integer)
        If File.Exists(file_memoria) Then
            Dim righe As String() = File.ReadAllLines(file_memoria)
            Dim valori As String() = righe(0).Split(","c)
            For i As Integer = 0 To LOCAZIONI - 1
                memoria(i) = CInt(valori(i))
            Next
            For s As Integer = 1 To 9
                mail(s) = righe(s)
            Next
        Else
            For i As Integer = 0 To LOCAZIONI - 1
                memoria(i) = 255
            Next
            Metti(730, "356938035643809")
            Metti(751, "Localizzatore")
            memoria(1019) = firmware
            For s As Integer = 1 To 9
                mail(s) = ""
            Next
            Salva_Memoria()
        End If
    End Sub

    Private Sub Metti(ByVal locazione As Integer, ByVal testo As String)
        For i As Integer = 0 To testo.Length - 1
            memoria(locazione + i) = AscW(testo(i))
        Next
    End Sub

    Private Sub Salva_Memoria()
        Dim righe As New List(Of String) From {String.Join(",", memoria)}
        For s As Integer = 1 To 9
            righe.Add(mail(s))
        Next
        File.WriteAllLines(file_memoria, righe)
    End Sub

    ' W: one byte "LLLL,CCC" after the prompt. Location 721 erases the stored points.
    Private Sub Scrivi()
        Riga("SCRIVI 0000,123")
        Dim ricevuto As String = Ricevi_Testo(8, 5000)
        If ricevuto Is Nothing Then Exit Sub
        Dim locazione As Integer, valore As Integer
        If ricevuto(4) <> ","c OrElse Not Integer.TryParse(ricevuto.Substring(0, 4), locazione) OrElse
           Not Integer.TryParse(ricevuto.Substring(5, 3), valore) OrElse locazione >= LOCAZIONI OrElse valore > 255 Then Exit Sub
        memoria(locazione) = valore
        If locazione = 721 Then punti.Clear()
        Salva_Memoria()
        Riga("SCRIVO POS " & ricevuto)
    End Sub

    ' Up to the number of bytes given, each within the time given; Nothing when one is late.
    ' A command sent again for a second poll before the first was answered ("*/X") is skipped.
    Private Function Ricevi_Testo(ByVal quanti As Integer, ByVal millisecondi As Integer) As String
        Dim testo As New StringBuilder
        While testo.Length < quanti
            Dim b As Integer = Ricevi(millisecondi)
            If b < 0 Then Return Nothing
            If b = AscW("*"c) AndAlso testo.Length = 0 Then
                Ricevi(millisecondi)
                Ricevi(millisecondi)
            Else
                testo.Append(ChrW(b))
            End If
        End While
        Return testo.ToString()
    End Function

    ' I: entry n is location n, then n + 5 from entry 1002 on (locations 1002-1006 are left out).
    Private Function Impostazioni() As String
        Dim voci As New List(Of String)
        For locazione As Integer = 0 To LOCAZIONI - 1
            If locazione < 1002 OrElse locazione > 1006 Then voci.Add(locazione.ToString("0000") & ":" & memoria(locazione).ToString("000"))
        Next
        Return String.Join(",", voci) & "#"
    End Function

    ' P: a prompt, then one byte, A for all slots or 1-9 for one.
    Private Sub Leggi_Mail()
        Riga("MAIL")
        Dim risposta As String = Ricevi_Testo(1, 5000)
        If risposta Is Nothing Then Exit Sub
        Dim scelta As Integer = AscW(risposta(0))
        If scelta = AscW("A"c) Then
            Riga("POS 65")
            For s As Integer = 1 To 9
                Riga("MAIL:" & mail(s))
            Next
            Riga("M OK")
        ElseIf scelta >= 1 AndAlso scelta <= 9 Then
            Riga("POS " & scelta)
            Riga("MAIL:" & mail(scelta))
        End If
    End Sub

    ' p: a prompt, then slot, length - 1 and the address, one byte at a time.
    Private Sub Scrivi_Mail()
        Riga("MAIL")
        Dim testata As String = Ricevi_Testo(2, 5000)
        If testata Is Nothing Then Exit Sub
        Dim slot As Integer = AscW(testata(0))
        Dim indirizzo As String = Ricevi_Testo(AscW(testata(1)) + 1, 2000)
        If indirizzo Is Nothing OrElse slot < 1 OrElse slot > 9 Then Exit Sub
        mail(slot) = If(indirizzo.Length > 90, indirizzo.Substring(0, 90), indirizzo)
        Salva_Memoria()
        Riga("AGGIUNTA ESEGUITA")
    End Sub

End Module
