Imports System.Diagnostics
Imports System.Windows.Forms

''' <summary>
''' Jobs that end the process (End in the _Closing handlers) run in a child process: the test
''' assembly started as a program with the scenario's name. It prints each message it answers,
''' and returns 1 if the program is still running when the steps are over.
''' </summary>
Public Module Figlio

    Public Function Main(ByVal argomenti As String()) As Integer
        Preparazione()
        Dim copione As New Copione With {.Eco = True}
        Select Case argomenti(0)
            Case "accesso_esci"
                copione.Fai(Sub() copione.Login.BT_Esci.PerformClick())
            Case "menu_esci"
                Accedi(copione, "OSPITE", "") _
                    .Fai(Sub() FrmMenu.Menu_File_Esci.PerformClick()) _
                    .Rispondi("Sicuro di volere chiudere il software?", DialogResult.No) _
                    .Fai(Sub() FrmMenu.Menu_File_Esci.PerformClick()) _
                    .Rispondi("Sicuro di volere chiudere il software?", DialogResult.Yes)
            Case "barra_esci"
                Accedi(copione, "OSPITE", "") _
                    .Fai(Sub() Premi(FrmMenu.Tool_Esci))
        End Select
        copione.Aspetta("fine del processo", Function() False)
        copione.Attesa_Massima = 10
        Console.WriteLine("ANCORA APERTO " & copione.Esegui_Senza_Verifica())
        Return 1
    End Function

    ''' <summary>Runs a scenario in a child process; returns its exit code and output.</summary>
    Public Function Esegui_Figlio(ByVal scenario As String, ByRef uscita As String) As Integer
        Dim avvio As New ProcessStartInfo("mono", """" & File_Programma("NorneNor.Tests.exe") & """ " & scenario) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Cartella}
        Using processo As Process = Process.Start(avvio)
            uscita = processo.StandardOutput.ReadToEnd()
            processo.WaitForExit()
            Return processo.ExitCode
        End Using
    End Function

End Module
