' Event handlers on the menu form that build write requests for a device and send them. Each
' handler sets the shared fields FUNZIONE_STR_W_LOC (target location), FUNZIONE_STR_W_NCHR and
' FUNZIONE_STR_W (payload), passes the payload and a fixed length to Completa_Stringa_W, then
' calls Funzione_ON("W"), so all three fields must be set before that call. The handlers cover the
' geofence switch and areas, eight phone-number slots, the device name and the PIN. An on-screen
' keypad builds the phone number, with Controlla_PrimoCHR forcing a leading "+". A timer sweeps
' the progress bar back and forth.
Option Explicit On

Imports System.Net.Sockets

Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

#Region "Window_Geofence"

    ' ##########################################################################
    '                       Geofence
    ' ##########################################################################

#Region "GEOFENCE"
    ''' <summary>
    ''' Does nothing unless Valore_Scelto accepts the combo choice. Otherwise it writes one
    ''' character at location 768 whose code is the selected index, so index 2 is sent as Chr(2),
    ''' not as the digit "2".
    ''' </summary>
    Private Sub BT_GeofenceON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_GeofenceON.Click
        If Not Valore_Scelto(CMB_Geofence) Then Exit Sub
        FUNZIONE_STR_W_LOC = 768
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = Chr(CMB_Geofence.SelectedIndex)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        ' send command
        Funzione_ON("W")
    End Sub

    ''' <summary>
    ''' Builds one geofence record: "I" or "O", the area name, "/", the first corner's latitude and
    ''' longitude digits, the second corner's, then "#". The record goes to one of three locations
    ''' chosen by CMB_GeofenceID. After sending, it calls Aggiorna_Cartina_Punto.
    ''' </summary>
    Private Sub BT_GeofenceLATLONG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_GeofenceLATLONG.Click
        Dim I As Integer
        ' These strings start as Nothing, and & treats Nothing as an empty string, so the loops
        ' can append to them directly.
        Dim STR_LAT_1, STR_LAT_2, STR_LONG_1, STR_LONG_2 As String

        If TXT_GeofenceNomeArea.Text.Length > 0 Then
            ' check string size

            FUNZIONE_STR_W_NCHR = 1
            ' --------------------- START LOCATION
            Select Case CMB_GeofenceID.SelectedIndex
                Case 0
                    ' The three area locations are 43 apart (770, 813, 856).
                    FUNZIONE_STR_W_LOC = 770
                Case 1
                    FUNZIONE_STR_W_LOC = 813
                Case 2
                    FUNZIONE_STR_W_LOC = 856
            End Select
            ' --------------------- TIPO INSIDE
            If RD_GeofenceIN.Checked Then
                FUNZIONE_STR_W = "I"
            Else
                FUNZIONE_STR_W = "O"
            End If
            ' --------------------- LATITUDINE
            ' ottieni LATITUDINE
            For I = 1 To 8
                ' Dots are found only in the first field, and the character at the same index of
                ' the second field is skipped too, so both fields must put the dot in the same
                ' place. Mid returns an empty string past the end of the text, so shorter input
                ' yields fewer digits rather than an error.
                Select Case Mid(TXT_GeofenceLAT1.Text, I, 1)
                    Case "."
                    Case Else
                        STR_LAT_1 = STR_LAT_1 & Mid(TXT_GeofenceLAT1.Text, I, 1)
                        STR_LAT_2 = STR_LAT_2 & Mid(TXT_GeofenceLAT2.Text, I, 1)
                End Select
            Next I
            ' --------------------- LONGITUDINE
            ' ottieni LONGITUDINE
            For I = 1 To 9
                ' Longitude reads 9 characters against latitude's 8, so both fields of a pair must
                ' use the same layout.
                Select Case Mid(TXT_GeofenceLONG1.Text, I, 1)
                    Case "."
                    Case Else
                        STR_LONG_1 = STR_LONG_1 & Mid(TXT_GeofenceLONG1.Text, I, 1)
                        STR_LONG_2 = STR_LONG_2 & Mid(TXT_GeofenceLONG2.Text, I, 1)
                End Select
            Next I
            ' --------------------- NOME AREA
            FUNZIONE_STR_W = FUNZIONE_STR_W & TXT_GeofenceNomeArea.Text
            ' For example, name "Casa" with LAT1 "45.12345" and LONG1 "009.12345" adds
            ' "Casa/4512345" then "00912345".
            FUNZIONE_STR_W = FUNZIONE_STR_W & "/" & STR_LAT_1 & STR_LONG_1
            FUNZIONE_STR_W = FUNZIONE_STR_W & STR_LAT_2 & STR_LONG_2 & "#"
            ' --------------------- COMPLETA STRINGA DA INVIARE
            Completa_Stringa_W(FUNZIONE_STR_W, FUNZIONE_STR_W.Length)
            ' send command
            Funzione_ON("W")
            Aggiorna_Cartina_Punto()

        Else
            ' ERRORE strina troppo breve
            MsgBox("La lunghezza del nome dell'area è troppo breve, inserire almeno un carattere.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore")
        End If

    End Sub

#End Region

#Region "Numeri_di_telefono"

    ' ##########################################################################
    '                       Numeri_di_telefono
    ' ##########################################################################

    Private Sub BT_Numeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Numeri.Click
        ' Slot n maps to location 20 × n, for example index 3 to location 60. Each slot's display
        ' box is cleared here, before the user confirms or cancels below.
        Select Case CMB_Numeri_POS.SelectedIndex
            Case 0
                FUNZIONE_STR_W_LOC = 0
                TXT_Numeri_Numero1.Text = ""
            Case 1
                FUNZIONE_STR_W_LOC = 20
                TXT_Numeri_Numero2.Text = ""
            Case 2
                FUNZIONE_STR_W_LOC = 40
                TXT_Numeri_Numero3.Text = ""
            Case 3
                FUNZIONE_STR_W_LOC = 60
                TXT_Numeri_Numero4.Text = ""
            Case 4
                FUNZIONE_STR_W_LOC = 80
                TXT_Numeri_Numero5.Text = ""
            Case 5
                FUNZIONE_STR_W_LOC = 100
                TXT_Numeri_Numero6.Text = ""
            Case 6
                FUNZIONE_STR_W_LOC = 120
                TXT_Numeri_Numero7.Text = ""
            Case 7
                FUNZIONE_STR_W_LOC = 140
                TXT_Numeri_Numero8.Text = ""
        End Select
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = TXT_Numeri_Numero.Text
        ' Length 20 matches the 20-location spacing of the slots.
        Completa_Stringa_W(FUNZIONE_STR_W, 20)

        ' An empty number acts as a delete request. In both branches the payload is already
        ' prepared, and Funzione_ON runs only when the user answers Yes.
        If TXT_Numeri_Numero.Text.Length = 0 Then
            ' cancella numero 
            If MsgBox("Eliminare il numero di telefono presente nella locazione " & CMB_Numeri_POS.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cancellazione...") = MsgBoxResult.Yes Then Funzione_ON("W")
        Else
            ' memorizza numero
            If MsgBox("Memorizzare il numero di telefono " & TXT_Numeri_Numero.Text & " nella posizione " & CMB_Numeri_POS.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cancellazione...") = MsgBoxResult.Yes Then Funzione_ON("W")
        End If
    End Sub

#End Region

#Region "INFORMAZIONI DISPOSITIVO"

    ' ##########################################################################
    '                       Informazioni dispositivo
    ' ##########################################################################

    Private Sub BT_INFO_Imposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_INFO_Imposta.Click
        ' The name is passed with length 17.
        FUNZIONE_STR_W_LOC = 751      ' NOME locazione (751)
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = TXT_INFO_Nome.Text
        Completa_Stringa_W(FUNZIONE_STR_W, 17)
        ' send command
        Funzione_ON("W")
    End Sub

    Private Sub BT_INFO_ImpostaPIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_INFO_ImpostaPIN.Click
        ' Exactly four characters, all of them digits (a sign, point or exponent would pass
        ' IsNumeric).
        If TXT_INFO_PIN.Text.Length = 4 And TXT_INFO_PIN.Text Like "####" Then
            ' Send stringa
            FUNZIONE_STR_W_LOC = 630    ' PIN locazione (630)
            ' Sent with length 4, matching the four digits checked above.
            FUNZIONE_STR_W_NCHR = 1
            FUNZIONE_STR_W = TXT_INFO_PIN.Text
            Completa_Stringa_W(FUNZIONE_STR_W, 4)
            ' send command
            Funzione_ON("W")
        Else
            MsgBox("Il codice PIN inserito non è valido." + vbCr + "Il PIN deve essere obbligatoriamente di 4 caratteri e di soli caratteri numerici!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore PIN")
        End If
    End Sub

#End Region

#Region "MENU' DI INPUT NUMERI"

    ''' <summary>
    ''' Enforces the keypad's input order. While the box is empty only "+" is enabled, and once any
    ''' character exists "+" is disabled while the digits and delete are enabled. So every number
    ''' starts with exactly one "+", and deleting back to empty restores the starting state.
    ''' </summary>
    Private Sub Controlla_PrimoCHR()
        If TXT_Numeri_Numero.Text.Length = 0 Then
            BT_p.Enabled = True
            BT_c.Enabled = False
            BT_0.Enabled = False
            BT_1.Enabled = False
            BT_2.Enabled = False
            BT_3.Enabled = False
            BT_4.Enabled = False
            BT_5.Enabled = False
            BT_6.Enabled = False
            BT_7.Enabled = False
            BT_8.Enabled = False
            BT_9.Enabled = False
        Else
            BT_p.Enabled = False
            BT_c.Enabled = True
            BT_0.Enabled = True
            BT_1.Enabled = True
            BT_2.Enabled = True
            BT_3.Enabled = True
            BT_4.Enabled = True
            BT_5.Enabled = True
            BT_6.Enabled = True
            BT_7.Enabled = True
            BT_8.Enabled = True
            BT_9.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Every keypad handler appends its character and then calls Controlla_PrimoCHR so the button
    ''' states follow the new text.
    ''' </summary>
    Private Sub BT_p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_p.Click
        ' AGGIUNGE SEGNO + AL TXT
        TXT_Numeri_Numero.AppendText("+")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_1.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("1")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_2.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("2")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_3.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("3")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_4.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("4")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_5.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("5")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_6.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("6")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_7.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("7")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_8.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("8")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_9.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("9")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_0.Click
        ' AGGIUNGE VALORE AL TXT
        TXT_Numeri_Numero.AppendText("0")
        Controlla_PrimoCHR()
    End Sub
    ''' <summary>
    ''' Removes the last character, for example "+39" becomes "+3", and removing the "+" from "+"
    ''' leaves an empty box that re-enables only "+".
    ''' </summary>
    Private Sub BT_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_c.Click
        Dim lunghezza
        Dim testo As String

        ' The guard keeps Mid from receiving a negative length when the box is empty, which would
        ' raise an exception.
        If TXT_Numeri_Numero.Text.Length > 0 Then
            lunghezza = TXT_Numeri_Numero.Text.Length
            testo = Mid(TXT_Numeri_Numero.Text, 1, lunghezza - 1)
            TXT_Numeri_Numero.Text = testo
        End If
        Controlla_PrimoCHR()

    End Sub
#End Region

    ''' <summary>
    ''' Moves the bar one step per tick and reverses at the ends. Reaching Maximum sets "S" (step
    ''' down) and reaching Minimum sets "D" (step up), so with a range of 0 to 100 it climbs to 100,
    ''' falls to 0, and repeats.
    ''' </summary>
    Private Sub Timer_Progressbar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Progressbar.Tick
        If ProgressBar.Value = ProgressBar.Maximum Then
            PROGRESSBAR_SENSO = "S"
        End If
        If ProgressBar.Value = ProgressBar.Minimum Then
            PROGRESSBAR_SENSO = "D"
        End If
        ' Any value other than "D", including an unset direction, steps the bar down.
        If PROGRESSBAR_SENSO = "D" Then
            ProgressBar.Value = ProgressBar.Value + 1
        Else
            ProgressBar.Value = ProgressBar.Value - 1
        End If
    End Sub

#End Region

End Class
