Imports System.Collections.Generic
Imports System.IO

Namespace FileINI

    ''' <summary>
    ''' Lettura e scrittura dei file INI come i file di profilo di Windows: nomi di sezione e di
    ''' chiave senza distinzione tra maiuscole e minuscole; file, sezione o chiave mancanti si
    ''' leggono come ""; la scrittura crea ciò che manca e lascia intatte tutte le altre righe.
    ''' </summary>
    Public Class Ini

        Public Shared Function Read(ByVal percorso As String, ByVal sezione As String, ByVal chiave As String) As String
            If Not File.Exists(percorso) Then Return ""
            Dim righe As String() = File.ReadAllLines(percorso)
            Dim trovata As Integer = Trova_Chiave(righe, Trova_Sezione(righe, sezione), chiave)
            If trovata < 0 Then Return ""
            Dim riga As String = righe(trovata)
            Return riga.Substring(riga.IndexOf("="c) + 1).Trim()
        End Function

        Public Shared Sub Write(ByVal percorso As String, ByVal sezione As String, ByVal chiave As String, ByVal valore As String)
            Dim righe As New List(Of String)
            If File.Exists(percorso) Then righe.AddRange(File.ReadAllLines(percorso))
            Dim nuova As String = chiave & "=" & valore
            Dim inizio As Integer = Trova_Sezione(righe, sezione)
            If inizio < 0 Then
                righe.Add("[" & sezione & "]")
                righe.Add(nuova)
            Else
                Dim trovata As Integer = Trova_Chiave(righe, inizio, chiave)
                If trovata >= 0 Then
                    righe(trovata) = nuova
                Else
                    ' La nuova chiave va dopo l'ultima riga non vuota della sezione.
                    Dim dopo As Integer = inizio
                    For i As Integer = inizio + 1 To righe.Count - 1
                        If righe(i).Trim().StartsWith("[") Then Exit For
                        If righe(i).Trim().Length > 0 Then dopo = i
                    Next
                    righe.Insert(dopo + 1, nuova)
                End If
            End If
            File.WriteAllLines(percorso, righe)
        End Sub

        ' Indice della riga [sezione], o -1.
        Private Shared Function Trova_Sezione(ByVal righe As IList(Of String), ByVal sezione As String) As Integer
            For i As Integer = 0 To righe.Count - 1
                Dim riga As String = righe(i).Trim()
                If riga.StartsWith("[") AndAlso riga.EndsWith("]") AndAlso String.Equals(riga.Substring(1, riga.Length - 2).Trim(), sezione, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ' Indice della riga chiave=valore nella sezione che inizia alla riga data, o -1.
        Private Shared Function Trova_Chiave(ByVal righe As IList(Of String), ByVal inizio As Integer, ByVal chiave As String) As Integer
            If inizio < 0 Then Return -1
            For i As Integer = inizio + 1 To righe.Count - 1
                Dim riga As String = righe(i).Trim()
                If riga.StartsWith("[") Then Exit For
                Dim uguale As Integer = riga.IndexOf("="c)
                If uguale > 0 AndAlso String.Equals(riga.Substring(0, uguale).Trim(), chiave, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

    End Class

End Namespace
