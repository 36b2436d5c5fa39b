Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Runs a test's steps on a WinForms timer while the program's own code sits in its modal
''' loops (Frm_Menu.ShowDialog, MsgBox, file dialogs). A step waits for its condition; an action
''' is posted to the message loop so that a dialog it opens does not stop the steps. At the end,
''' or on a timeout, every open form is closed, the _Closing handlers that would end the
''' process removed first.
''' </summary>
Public Class Copione
    Private ReadOnly passi As New List(Of KeyValuePair(Of String, Func(Of Boolean)))
    Public ReadOnly Messaggi As New List(Of String)
    Private indice As Integer
    Private inizio_passo As DateTime
    Private errore As String
    Private chiusura As Boolean
    Private radice As Form
    Private ReadOnly viste As New List(Of Form)
    Private WithEvents orologio As New Timer With {.Interval = 20}
    Public Property Attesa_Massima As Integer = 20
    ''' <summary>Writes each message answered to the standard output (for a child process).</summary>
    Public Property Eco As Boolean

    Public Function Aspetta(ByVal descrizione As String, ByVal condizione As Func(Of Boolean)) As Copione
        passi.Add(New KeyValuePair(Of String, Func(Of Boolean))(descrizione, condizione))
        Return Me
    End Function

    ''' <summary>Posts the action and waits for it to start: a modal dialog it opens may stay up.</summary>
    Public Function Fai(ByVal azione As Action) As Copione
        Dim partita As Boolean = False
        Aspetta("posta azione", Function()
                                    radice.BeginInvoke(New MethodInvoker(Sub()
                                                                             partita = True
                                                                             Try
                                                                                 azione()
                                                                             Catch ex As Exception
                                                                                 ' Mono keeps a BeginInvoke's exception to itself.
                                                                                 If errore Is Nothing Then errore = "Azione: " & ex.ToString()
                                                                             End Try
                                                                         End Sub))
                                    Return True
                                End Function)
        Return Aspetta("azione partita", Function() partita)
    End Function

    ''' <summary>Waits for a MsgBox whose text holds atteso, notes it and answers it.</summary>
    Public Function Rispondi(ByVal atteso As String, ByVal risposta As DialogResult) As Copione
        Return Aspetta("messaggio «" & atteso & "»", Function()
                                                          Dim finestra As Form = Messaggio_Aperto()
                                                          If finestra Is Nothing Then Return False
                                                          Dim testo As String = Testo_Messaggio(finestra)
                                                          Messaggi.Add(testo)
                                                          If Eco Then Console.WriteLine("MESSAGGIO " & testo)
                                                          If Not testo.Contains(atteso) Then errore = "Messaggio inatteso: " & testo
                                                          finestra.DialogResult = risposta
                                                          Return True
                                                      End Function)
    End Function

    ''' <summary>Waits for a form of type T to be open and shown.</summary>
    Public Function Finestra(Of T As Form)() As T
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T AndAlso f.Visible Then Return CType(f, T)
        Next
        Return Nothing
    End Function

    Public Shared Function Messaggio_Aperto() As Form
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    Public Shared Function Testo_Messaggio(ByVal finestra As Form) As String
        Dim campo As FieldInfo = finestra.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return finestra.Text & ": " & CStr(campo.GetValue(finestra))
    End Function

    ''' <summary>Shows the root form with Application.Run, as the program starts, and runs the steps.</summary>
    Public Sub Esegui(ByVal form As Form)
        Esegui_Senza_Verifica(form)
        If errore IsNot Nothing Then Throw New Xunit.Sdk.XunitException(errore & vbLf & "Messaggi: " & String.Join(" | ", Messaggi))
    End Sub

    ''' <summary>Runs the steps and returns the failure, or Nothing.</summary>
    Public Function Esegui_Senza_Verifica(ByVal form As Form) As String
        radice = form
        AddHandler Application.ThreadException, AddressOf Eccezione
        Try
            inizio_passo = Now
            orologio.Start()
            Application.Run(form)
        Finally
            orologio.Stop()
            RemoveHandler Application.ThreadException, AddressOf Eccezione
        End Try
        ' Forms that finalize undisposed fail in Mono's finalizer thread, so all are disposed here.
        Annota_Finestre()
        For Each f As Form In viste
            If Not f.IsDisposed Then
                Chiudi(f)
                f.Dispose()
            End If
        Next
        Return errore
    End Function

    ' What the main form shows, for a timeout's message.
    Private Shared Function Stato() As String
        If FrmMenu Is Nothing OrElse FrmMenu.IsDisposed Then Return ""
        Return vbLf & "Stato: " & FrmMenu.StatusBar_PC.Text & " | " & FrmMenu.StatusPanel_DataOra.Text & " | " & FrmMenu.StatusBar_Info.Text & " | FUNZIONE=" & AscW(FUNZIONE) & " OK=" & FUNZIONE_OK & vbLf & "LOG: " & Right(FrmMenu.TXT_LOG.Text, 600)
    End Function

    Private Sub Eccezione(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        If errore Is Nothing Then errore = "Eccezione nel programma: " & e.Exception.ToString()
        chiusura = True
    End Sub

    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles orologio.Tick
        ' An exception leaving a Tick stops a WinForms timer for good under Mono.
        Try
            Passo()
        Catch ex As Exception
            If errore Is Nothing Then errore = "Copione: " & ex.ToString()
            chiusura = True
        End Try
    End Sub

    ' The forms in the order they were first seen open: the last one still shown is on top.
    Private Sub Annota_Finestre()
        For Each f As Form In Application.OpenForms
            If Not viste.Contains(f) Then viste.Add(f)
        Next
    End Sub

    Private Sub Passo()
        Annota_Finestre()
        If chiusura OrElse indice >= passi.Count Then
            Chiudi_In_Cima()
            Exit Sub
        End If
        Dim passo As KeyValuePair(Of String, Func(Of Boolean)) = passi(indice)
        Dim fatto As Boolean
        Try
            fatto = passo.Value.Invoke()
        Catch ex As Exception
            errore = "Passo «" & passo.Key & "»: " & ex.ToString()
            chiusura = True
            Exit Sub
        End Try
        If errore IsNot Nothing Then
            chiusura = True
        ElseIf fatto Then
            indice += 1
            inizio_passo = Now
        ElseIf (Now - inizio_passo).TotalSeconds > Attesa_Massima Then
            Dim aperto As Form = Messaggio_Aperto()
            errore = "Scaduto il passo «" & passo.Key & "»" & If(aperto Is Nothing, "", " con il messaggio " & Testo_Messaggio(aperto)) & Stato()
            chiusura = True
        End If
    End Sub

    ' Closes the form on top (a message box first, else the one opened last); the root goes once
    ' it is the only one left.
    Private Sub Chiudi_In_Cima()
        Dim messaggio As Form = Messaggio_Aperto()
        If messaggio IsNot Nothing Then
            messaggio.DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        Dim aperte As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim cima As Form = viste.LastOrDefault(Function(f) f IsNot radice AndAlso aperte.Contains(f) AndAlso f.Visible)
        Chiudi(If(cima, radice))
    End Sub

    ''' <summary>Closes a form without its _Closing handler, which ends the process with End.</summary>
    Public Shared Sub Chiudi(ByVal f As Form)
        Dim evento As EventInfo = GetType(Form).GetEvent("Closing")
        For Each metodo As MethodInfo In f.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
            If metodo.Name.EndsWith("_Closing") AndAlso metodo.GetParameters().Length = 2 Then
                evento.RemoveEventHandler(f, [Delegate].CreateDelegate(GetType(CancelEventHandler), f, metodo))
            End If
        Next
        f.Close()
    End Sub
End Class
