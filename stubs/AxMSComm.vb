' Stand-in for the MSComm ActiveX control (AxMSCommLib.AxMSComm), which can't be had here.
' PortOpen = True opens "COM" & CommPort in the working folder: a device node, or the
' pseudo-terminal link that socat makes. Mono's SerialPort can't open a pseudo-terminal, so the
' node is read and written as a file: a reader thread fills a buffer, a WinForms timer raises
' OnComm on the UI thread while received data waits. Characters are single bytes (codes 0-255).
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports Mono.Unix.Native

Namespace Global.AxMSCommLib

    Public Class AxMSComm
        Inherits Control
        Implements ISupportInitialize

        Public Event OnComm As EventHandler

        Public Property OcxState As AxHost.State
        Public Property CommPort As Short = 1
        Public Property Settings As String = "9600,N,8,1"
        Public Property RThreshold As Short
        Public Property InputLen As Short

        Private descrittore As Integer = -1
        Private lettore As Thread
        Private ReadOnly ricevuti As New StringBuilder
        Private WithEvents Timer_Evento As New System.Windows.Forms.Timer With {.Interval = 10}
        Private in_evento As Boolean
        Private letture As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property PortOpen As Boolean
            Get
                Return descrittore >= 0
            End Get
            Set(ByVal value As Boolean)
                If value = PortOpen Then Exit Property
                If value Then
                    Dim percorso As String = IO.Path.Combine(Environment.CurrentDirectory, "COM" & CommPort)
                    Dim fd As Integer = Syscall.open(percorso, OpenFlags.O_RDWR Or OpenFlags.O_NOCTTY Or OpenFlags.O_NONBLOCK)
                    If fd < 0 Then Throw New IO.IOException("Impossibile aprire la porta COM" & CommPort)
                    SyncLock ricevuti
                        ricevuti.Clear()
                    End SyncLock
                    descrittore = fd
                    lettore = New Thread(AddressOf Leggi) With {.IsBackground = True}
                    lettore.Start(fd)
                    Timer_Evento.Start()
                Else
                    Dim fd As Integer = descrittore
                    descrittore = -1
                    Timer_Evento.Stop()
                    lettore.Join()
                    Syscall.close(fd)
                End If
            End Set
        End Property

        Private Sub Leggi(ByVal stato As Object)
            Dim fd As Integer = CInt(stato)
            Dim attesa() As Pollfd = {New Pollfd With {.fd = fd, .events = PollEvents.POLLIN}}
            Dim memoria As IntPtr = Marshal.AllocHGlobal(256)
            Dim blocco(255) As Byte
            Try
                While descrittore = fd
                    If Syscall.poll(attesa, 1, 50) > 0 Then
                        Dim letti As Long = Syscall.read(fd, memoria, 256)
                        If letti > 0 Then
                            Marshal.Copy(memoria, blocco, 0, CInt(letti))
                            SyncLock ricevuti
                                For i As Integer = 0 To CInt(letti) - 1
                                    ricevuti.Append(ChrW(blocco(i)))
                                Next
                            End SyncLock
                        Else
                            Thread.Sleep(50)
                        End If
                    End If
                End While
            Finally
                Marshal.FreeHGlobal(memoria)
            End Try
        End Sub

        Public WriteOnly Property Output As Object
            Set(ByVal value As Object)
                If Not PortOpen Then Throw New InvalidOperationException("Porta chiusa")
                Dim testo As String = CStr(value)
                Dim dati(testo.Length - 1) As Byte
                For i As Integer = 0 To testo.Length - 1
                    dati(i) = CByte(AscW(testo(i)) And 255)
                Next
                Dim fissato As GCHandle = GCHandle.Alloc(dati, GCHandleType.Pinned)
                Try
                    Dim scritti As Integer = 0
                    While scritti < dati.Length
                        Dim n As Long = Syscall.write(descrittore, fissato.AddrOfPinnedObject() + scritti, CULng(dati.Length - scritti))
                        If n > 0 Then scritti += CInt(n) Else Thread.Sleep(5)
                    End While
                Finally
                    fissato.Free()
                End Try
            End Set
        End Property

        Public ReadOnly Property InBufferCount As Short
            Get
                SyncLock ricevuti
                    Return CShort(Math.Min(ricevuti.Length, Short.MaxValue))
                End SyncLock
            End Get
        End Property

        Public ReadOnly Property Input As Object
            Get
                SyncLock ricevuti
                    Dim quanti As Integer = ricevuti.Length
                    If InputLen > 0 Then quanti = Math.Min(quanti, InputLen)
                    Dim testo As String = ricevuti.ToString(0, quanti)
                    ricevuti.Remove(0, quanti)
                    letture += 1
                    Return testo
                End SyncLock
            End Get
        End Property

        ' Raises OnComm while received data waits, as long as each event takes some of it, for
        ' at most a tenth of a second per tick so that the form stays responsive.
        Private Sub Timer_Evento_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer_Evento.Tick
            If in_evento Then Exit Sub
            in_evento = True
            Try
                Dim fine As DateTime = Now.AddMilliseconds(100)
                While PortOpen AndAlso InBufferCount > 0 AndAlso InBufferCount >= RThreshold AndAlso Now < fine
                    Dim prima As Integer = letture
                    Try
                        RaiseEvent OnComm(Me, EventArgs.Empty)
                    Catch ex As Exception
                        ' As for any event handler in the message loop; an exception leaving a
                        ' WinForms timer's Tick would stop the timer for good under Mono.
                        Application.OnThreadException(ex)
                    End Try
                    If letture = prima Then Exit While
                End While
            Finally
                in_evento = False
            End Try
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso PortOpen Then PortOpen = False
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
