Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Starts the tracker stand-in on a pseudo-terminal that socat links as COM1 in the working
''' folder, with its own settings memory file, and stops it on Dispose.
''' </summary>
Public Class Localizzatore_Su_COM1
    Implements IDisposable

    Private ReadOnly socat As Process
    Public ReadOnly Memoria As String = File_Programma("Memoria_Test.txt")

    ''' <param name="comando">Another program to put on COM1 in the stand-in's place.</param>
    ''' <param name="opzioni">More options for the stand-in.</param>
    Public Sub New(Optional ByVal firmware As Integer = 6, Optional ByVal comando As String = Nothing, Optional ByVal opzioni As String = "")
        File.Delete(Memoria)
        If comando Is Nothing Then comando = "mono " & File_Programma("Localizzatore.exe") & " --memoria " & Memoria & " --intervallo 150 --firmware " & firmware & " " & opzioni
        socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=COM1,raw,echo=0 ""EXEC:" & comando & """") With {.UseShellExecute = False})
        Dim limite As DateTime = Now.AddSeconds(10)
        While Not File.Exists(File_Programma("COM1")) AndAlso Now < limite
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not socat.HasExited Then socat.Kill()
        socat.WaitForExit()
        File.Delete(File_Programma("COM1"))
    End Sub
End Class
