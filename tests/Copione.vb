Imports System.Collections
Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Runs a test's steps while the program's own code sits in its modal loops (Frm_Menu.ShowDialog,
''' MsgBox, file dialogs): a thread timer posts each turn to the message loop, whichever loop is
''' running (Mono's WinForms timers can stall there). A step waits for its condition; an action is
''' posted on its own so that a dialog it opens does not stop the steps. At the end, or on a
''' timeout, every open form is closed, the _Closing handlers that would end the process removed
''' first, and the message loop ends.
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
    Private posta As Control
    ''' <summary>The program's login form, where each run starts.</summary>
    Public Property Login As Frm_Accesso
    Private battito As Threading.Timer
    Private turno_in_coda As Integer
    Private finito As Boolean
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
                                    posta.BeginInvoke(New MethodInvoker(Sub()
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

    ''' <summary>Starts the program at its login form and runs the steps; fails the test with what went wrong.</summary>
    Public Sub Esegui()
        Esegui_Senza_Verifica()
        If errore IsNot Nothing Then Throw New Xunit.Sdk.XunitException(errore & vbLf & "Messaggi: " & String.Join(" | ", Messaggi))
    End Sub

    ''' <summary>Runs the program and the steps on the forms' thread; returns the failure, or Nothing.</summary>
    Public Function Esegui_Senza_Verifica() As String
        Filo_Delle_Finestre.Esegui(AddressOf Esegui_Qui)
        Return errore
    End Function

    Private Sub Esegui_Qui()
        posta = New Control
        posta.CreateControl()
        Login = New Frm_Accesso
        radice = Login
        AddHandler Application.ThreadException, AddressOf Eccezione
        Try
            inizio_passo = Now
            battito = New Threading.Timer(AddressOf Batti, Nothing, 20, 20)
            ' The login form is shown as Application.Run shows the start form, but the loop is not
            ' tied to it: under Mono, a hidden main form that closes can leave the loop running.
            Login.Show()
            Application.Run(New ApplicationContext())
        Finally
            finito = True
            battito.Dispose()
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
        posta.Dispose()
    End Sub

    ' What the main form shows, for a timeout's message.
    Private Shared Function Stato() As String
        If FrmMenu Is Nothing OrElse FrmMenu.IsDisposed Then Return ""
        Return vbLf & "Stato: " & FrmMenu.StatusBar_PC.Text & " | " & FrmMenu.StatusPanel_DataOra.Text & " | " & FrmMenu.StatusBar_Info.Text & " | FUNZIONE=" & AscW(FUNZIONE) & " OK=" & FUNZIONE_OK & vbLf & "LOG: " & Right(FrmMenu.TXT_LOG.Text, 600)
    End Function

    Private Sub Eccezione(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        If errore Is Nothing Then errore = "Eccezione nel programma: " & e.Exception.ToString()
        chiusura = True
    End Sub

    ' On the timer's thread: posts the next turn unless one is still waiting.
    Private Sub Batti(ByVal stato As Object)
        If Threading.Interlocked.CompareExchange(turno_in_coda, 1, 0) <> 0 Then Exit Sub
        ' The turn must not carry this thread's context (and culture) to the form's thread.
        Dim flusso As Threading.AsyncFlowControl = Threading.ExecutionContext.SuppressFlow()
        Try
            posta.BeginInvoke(New MethodInvoker(AddressOf Turno))
        Catch ex As Exception
            turno_in_coda = 0
        Finally
            flusso.Undo()
        End Try
    End Sub

    Private Sub Turno()
        turno_in_coda = 0
        If finito Then Exit Sub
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

    ' Closes the form on top (a message box first, else the one opened last); once only the
    ' login form is left, the message loop ends.
    Private Sub Chiudi_In_Cima()
        Dim messaggio As Form = Messaggio_Aperto()
        Dim aperte As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim cima As Form = viste.LastOrDefault(Function(f) f IsNot radice AndAlso aperte.Contains(f) AndAlso f.Visible)
        If messaggio IsNot Nothing Then
            messaggio.DialogResult = DialogResult.Cancel
        ElseIf cima IsNot Nothing Then
            Chiudi(cima)
        Else
            Application.ExitThread()
        End If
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

''' <summary>
''' Mono's WinForms keeps a message queue per thread but wakes only the thread it started on, and
''' xunit may run each test on another thread: every test's forms run on this one thread.
''' </summary>
Friend Module Filo_Delle_Finestre
    Private ReadOnly lavori As New Concurrent.BlockingCollection(Of Action)
    Private filo As Threading.Thread

    Public Sub Esegui(ByVal lavoro As Action)
        If filo Is Nothing Then
            filo = New Threading.Thread(Sub()
                                            For Each prossimo As Action In lavori.GetConsumingEnumerable()
                                                prossimo()
                                            Next
                                        End Sub) With {.IsBackground = True}
            filo.SetApartmentState(Threading.ApartmentState.STA)
            filo.Start()
        End If
        Dim eccezione As Exception = Nothing
        Using fatto As New Threading.ManualResetEventSlim
            lavori.Add(Sub()
                           Try
                               lavoro()
                           Catch ex As Exception
                               eccezione = ex
                           Finally
                               fatto.Set()
                           End Try
                       End Sub)
            fatto.Wait()
        End Using
        If eccezione IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(eccezione).Throw()
    End Sub
End Module
