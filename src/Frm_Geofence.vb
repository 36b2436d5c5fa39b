' Runs a numeric keypad dialog for entering one latitude or longitude value, and writes the result
' back to the shared Variabili module. On load it reads the starting text and the coordinate kind
' from Variabili. After every key press, whether on screen or from the keyboard,
' Controlla_PrimoCHR re-enables only the keys that are valid for the next position, so the text
' can only grow in a fixed format: a sign, then the whole degrees, a point and four decimals. OK
' stores the text only when its length is exact. The Closing handler then copies the stored value
' back, so cancelling restores the starting value.
Imports System.ComponentModel
Public Class Frm_Geofence

    ''' <summary>
    ''' Coordinate kind, copied from Variabili at load. It is one of "LAT1", "LAT2", "LON1" or
    ''' "LON2", and it selects both the label and the format rules. Any other value matches no Case,
    ''' so the keypad keeps its designer state and OK accepts any text.
    ''' </summary>
    Private tipo As String
    ''' <summary>
    ''' Value handed back to Variabili when the form closes. It starts as the loaded value and
    ''' changes only after a successful OK, so Annulla or closing the window returns the original.
    ''' </summary>
    Private coordinata As String

#Region "LOAD_CLOSE"
    ''' <summary>
    ''' Loads the text box and the fallback value from the same global. The keypad state has to be
    ''' computed from the loaded text, because a dialog reopened on a finished coordinate must start
    ''' with only C and OK available.
    ''' </summary>
    Private Sub Frm_Geofence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TXT_Coordinata.Text = Variabili.Geofence_Coordinata
        coordinata = Variabili.Geofence_Coordinata
        tipo = Variabili.Geofence_TipoCoordinata

        ' Only sets the caption. A kind that is not listed leaves LBL_Cosa with whatever text the
        ' designer gave it.
        Select Case tipo
            Case "LAT1"
                LBL_Cosa.Text = "Latitudine 1:"
            Case "LAT2"
                LBL_Cosa.Text = "Latitudine 2:"
            Case "LON1"
                LBL_Cosa.Text = "Longitudine 1:"
            Case "LON2"
                LBL_Cosa.Text = "Longitudine 2:"
        End Select
        ' Must run after tipo is assigned, because every rule in it branches on tipo. Without this
        ' call the keypad would show designer defaults until the first key press.
        Controlla_PrimoCHR()
    End Sub

    ''' <summary>
    ''' Recomputes the Enabled state of every keypad button from the current text. The length gives
    ''' the next position to fill, and the leading digits cap the values allowed there. Each key
    ''' handler and BT_C call this after changing the text, so the keypad always describes the next
    ''' valid character.
    ''' </summary>
    Private Sub Controlla_PrimoCHR()
        'X LAT: primi due chr valido 8 modificare/aggiornare//
        'X LON: primi tre chr valido 1_8 modificare/aggiornare//

        Select Case tipo
            ' Latitude format, length 8: sign, two degree digits, point, four decimals, for
            ' example "+45.1234". The tens digit is at most 8, "8" limits the units to 0-5, and
            ' "85" forces the decimals to zero, so the largest value is "+85.0000".
            Case "LAT1", "LAT2"
                'LAT:  MONGOLIA SVEZIA **08****- 08****+ <- mantiene segni
                'formato [08][**][****]
                'quindi da 0 a 3
                'SE 4 CHR ATTIVARE IL PUNTO...


                Dim nChr As Integer
                ' Length alone decides which position comes next. The text can only grow one
                ' character at a time through enabled keys, so earlier positions are already known
                ' to be valid.
                nChr = TXT_Coordinata.Text.Length
                'disattivo tutti i bottomoni sulle posizioni che cambieramo, mantengo i segni loro

                Select Case nChr


                    ' Empty text: only a sign can be entered, and C is disabled because there is
                    ' nothing to delete.
                    Case 0
                        BT_C.Enabled = False
                        BT_OK.Enabled = False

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

                        BT_Piu.Enabled = True       ' mi segnano che latitudine E'
                        BT_Meno.Enabled = True      ' mi segnano che latitudine sud

                        BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        Exit Select
                    ' After the sign, the tens digit of degrees is limited to 0-8. 9 stays
                    ' disabled.
                    Case 1
                        BT_C.Enabled = True
                        BT_OK.Enabled = False

                        BT_0.Enabled = True
                        BT_1.Enabled = True
                        BT_2.Enabled = True
                        BT_3.Enabled = True
                        BT_4.Enabled = True
                        BT_5.Enabled = True
                        BT_6.Enabled = True
                        BT_7.Enabled = True
                        BT_8.Enabled = True
                        BT_9.Enabled = False

                        BT_Piu.Enabled = False      ' ho già messo i segni
                        BT_Meno.Enabled = False     ' ho già messo i segni

                        BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        Exit Select

                    ' Mid(Text, 2, 1) is the first digit, because position 1 holds the sign. For
                    ' "+8" only 0-5 may follow (80-85). For "+4" any digit may follow (40-49).
                    Case 2
                        'differenzio tra se % M o S

                        If Mid(TXT_Coordinata.Text, 2, 1) = "8" Then
                            'Modifico solo il primo chr mongolia

                            BT_C.Enabled = True
                            BT_OK.Enabled = False

                            BT_0.Enabled = True
                            BT_1.Enabled = True
                            BT_2.Enabled = True
                            BT_3.Enabled = True
                            BT_4.Enabled = True
                            BT_5.Enabled = True
                            BT_6.Enabled = False
                            BT_7.Enabled = False
                            BT_8.Enabled = False
                            BT_9.Enabled = False

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        Else
                            'modifico il secondo chr svezia
                            BT_C.Enabled = True
                            BT_OK.Enabled = False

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

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        End If
                        Exit Select
                    ' Two degree digits are present, so the point is the only key allowed. For
                    ' example, "+45" becomes "+45.".
                    Case 3
                        BT_C.Enabled = True
                        BT_OK.Enabled = False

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

                        BT_Piu.Enabled = False
                        BT_Meno.Enabled = False

                        BT_Punto.Enabled = True
                        Exit Select
                    ' This Case must come before Case Is >= 4, because VB takes the first matching
                    ' Case. A full latitude (1 sign + 2 digits + 1 point + 4 decimals = 8)
                    ' therefore leaves only C and OK enabled, and no more digits can be typed.
                    Case 8
                        BT_C.Enabled = True
                        BT_OK.Enabled = True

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

                        BT_Piu.Enabled = False
                        BT_Meno.Enabled = False

                        BT_Punto.Enabled = False    ' le coordinate sono complete
                        Exit Select
                    ' Handles lengths 4-7, the four decimals. When the degrees are exactly 85,
                    ' only 0 is allowed, so "+85." can only become "+85.0000". Every other prefix,
                    ' such as "+84." or "+45.", accepts any digit.
                    Case Is >= 4
                        'differenzio tra se 4 3.x chr modifico quelli del punto 45843 (45.843)
                        If Mid(TXT_Coordinata.Text, 2, 1) = "8" And Mid(TXT_Coordinata.Text, 3, 1) = "5" Then
                            'Modifico solo il secondo chr mongolia

                            BT_C.Enabled = True
                            BT_OK.Enabled = False

                            BT_0.Enabled = True
                            BT_1.Enabled = False
                            BT_2.Enabled = False
                            BT_3.Enabled = False
                            BT_4.Enabled = False
                            BT_5.Enabled = False
                            BT_6.Enabled = False
                            BT_7.Enabled = False
                            BT_8.Enabled = False
                            BT_9.Enabled = False

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False
                            Exit Select
                        Else
                            'Modifico tutto tutto
                            BT_C.Enabled = True
                            BT_OK.Enabled = False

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

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False
                            Exit Select
                        End If
                End Select
            ' Longitude format, length 9: sign, three degree digits, point, four decimals, for
            ' example "+012.3456". The hundreds digit is 0 or 1, "1" limits the tens to 0-8, and
            ' "18" forces every later digit to 0, so the largest value is "+180.0000".
            Case "LON1", "LON2"
                'LON: CHINA CANADA 116°08****- 11*08****- xx**** con segni
                'formato 116°08****
                'quindi da 0 a 4
                'SE 5 CHR ATTIVARE IL PUNTO e controllare il secondo carattere e il terzo

                Dim nChr As Integer
                ' As for latitude, the length gives the position of the next character, counting
                ' the sign as position 1.
                nChr = TXT_Coordinata.Text.Length
                'disattivo tutti i bottomoni sulle posizioni che cambieramo, mantengo i segni loro

                Select Case nChr

                    ' Empty text: only a sign can be entered first, and C and OK stay disabled.
                    Case 0
                        BT_C.Enabled = False
                        BT_OK.Enabled = False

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

                        BT_Piu.Enabled = True       ' mi segnano che latitudine E'
                        BT_Meno.Enabled = True      ' mi segnano che latitudine sud

                        BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        Exit Select

                    ' Hundreds digit of degrees: only 0 or 1.
                    Case 1
                        BT_C.Enabled = True
                        BT_OK.Enabled = False

                        BT_0.Enabled = True
                        BT_1.Enabled = True
                        BT_2.Enabled = False
                        BT_3.Enabled = False
                        BT_4.Enabled = False
                        BT_5.Enabled = False
                        BT_6.Enabled = False
                        BT_7.Enabled = False
                        BT_8.Enabled = False
                        BT_9.Enabled = False

                        BT_Piu.Enabled = False      ' ho già messo i segni
                        BT_Meno.Enabled = False     ' ho già messo i segni

                        BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        Exit Select

                    ' When the hundreds digit is 1, the tens digit may be 0-8 (100-189 so far).
                    ' When it is 0, any tens digit is allowed (000-099).
                    Case 2
                        If Mid(TXT_Coordinata.Text, 2, 1) = "1" Then
                            'Modifico solo il primo chr mongolia

                            BT_C.Enabled = True
                            BT_OK.Enabled = False

                            BT_0.Enabled = True
                            BT_1.Enabled = True
                            BT_2.Enabled = True
                            BT_3.Enabled = True
                            BT_4.Enabled = True
                            BT_5.Enabled = True
                            BT_6.Enabled = True
                            BT_7.Enabled = True
                            BT_8.Enabled = True
                            BT_9.Enabled = False

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        Else
                            'modifico il secondo chr svezia
                            BT_C.Enabled = True
                            BT_OK.Enabled = False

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

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        End If
                        Exit Select
                    ' "+18" allows only 0, so the degrees become 180. Any other two-digit start,
                    ' such as "+17" or "+09", accepts any units digit.
                    Case 3
                        If Mid(TXT_Coordinata.Text, 2, 1) = "1" And Mid(TXT_Coordinata.Text, 3, 1) = "8" Then
                            'Modifico solo il secondo chr per la City * modifico [11]**0 1x****-
                            BT_C.Enabled = True
                            BT_OK.Enabled = False

                            BT_0.Enabled = True
                            BT_1.Enabled = False
                            BT_2.Enabled = False
                            BT_3.Enabled = False
                            BT_4.Enabled = False
                            BT_5.Enabled = False
                            BT_6.Enabled = False
                            BT_7.Enabled = False
                            BT_8.Enabled = False
                            BT_9.Enabled = False

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        Else
                            BT_C.Enabled = True
                            BT_OK.Enabled = False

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

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        End If
                    ' Three degree digits are present, so only the point may follow. For example,
                    ' "+123" becomes "+123.".
                    Case 4
                        BT_C.Enabled = True
                        BT_OK.Enabled = False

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

                        BT_Piu.Enabled = False
                        BT_Meno.Enabled = False

                        BT_Punto.Enabled = True
                    ' Placed before Case Is >= 5 so that a complete longitude (1 + 3 + 1 + 4 = 9)
                    ' matches here and leaves only C and OK enabled.
                    Case 9
                        BT_C.Enabled = True
                        BT_OK.Enabled = True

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

                        BT_Piu.Enabled = False
                        BT_Meno.Enabled = False

                        BT_Punto.Enabled = False    ' le coordinate sono complete
                        Exit Select
                    ' Handles lengths 5-8, the four decimals. The "18" check on positions 2 and 3
                    ' only holds for "+180." at this point, which forces "+180.0000". Other
                    ' degrees accept any decimal digit.
                    Case Is >= 5

                        If Mid(TXT_Coordinata.Text, 2, 1) = "1" And Mid(TXT_Coordinata.Text, 3, 1) = "8" Then
                            BT_C.Enabled = True
                            BT_OK.Enabled = False

                            BT_0.Enabled = True
                            BT_1.Enabled = False
                            BT_2.Enabled = False
                            BT_3.Enabled = False
                            BT_4.Enabled = False
                            BT_5.Enabled = False
                            BT_6.Enabled = False
                            BT_7.Enabled = False
                            BT_8.Enabled = False
                            BT_9.Enabled = False

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                        Else
                            BT_C.Enabled = True
                            BT_OK.Enabled = False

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

                            BT_Piu.Enabled = False
                            BT_Meno.Enabled = False

                            BT_Punto.Enabled = False    ' non lo voglio mettere non ho ancora CHR
                    End If
                        Exit Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the last character and then recomputes the keypad. For example, deleting from
    ''' "+45.1" gives "+45." and re-enabling from there gives "+45", at which point only the point
    ''' key is active again.
    ''' </summary>
    Private Sub BT_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_C.Click
        'cancella, se coordinata = 40**2.941, togli due e va a 40**2.9, togli un carattere e va a 40**2.
        Dim i As Integer
        Dim testo As String

        testo = ""
        ' Copies characters 1 to Length-1, dropping the last one. With one character the loop runs
        ' once and the text becomes empty. With empty text the loop does not run at all.
        For i = 1 To TXT_Coordinata.Text.Length - 1
            testo = testo & Mid(TXT_Coordinata.Text, i, 1)
        Next i

        TXT_Coordinata.Text = testo

        ' Recomputation is needed because shortening the text can re-enable keys. For example,
        ' going back to length 0 re-enables the sign keys.
        Call Controlla_PrimoCHR()
    End Sub

    ''' <summary>
    ''' Each digit handler appends its character at the end of the text and then re-applies the
    ''' rules. None of them checks Enabled, so callers from the keyboard must check it first, as
    ''' Tasto_Premuto does.
    ''' </summary>
    Private Sub BT_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_0.Click
        TXT_Coordinata.AppendText("0")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_1.Click
        TXT_Coordinata.AppendText("1")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_2.Click
        TXT_Coordinata.AppendText("2")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_3.Click
        TXT_Coordinata.AppendText("3")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_4.Click
        TXT_Coordinata.AppendText("4")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_5.Click
        TXT_Coordinata.AppendText("5")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_6.Click
        TXT_Coordinata.AppendText("6")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_7.Click
        TXT_Coordinata.AppendText("7")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_8.Click
        TXT_Coordinata.AppendText("8")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_9.Click
        TXT_Coordinata.AppendText("9")
        Call Controlla_PrimoCHR()
    End Sub

    ''' <summary>
    ''' The sign keys are enabled only while the text is empty, so the sign always ends up at
    ''' position 1, which is the position every rule check depends on.
    ''' </summary>
    Private Sub BT_Meno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Meno.Click
        TXT_Coordinata.AppendText("-")
        Call Controlla_PrimoCHR()
    End Sub

    Private Sub BT_Piu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Piu.Click
        TXT_Coordinata.AppendText("+")
        Call Controlla_PrimoCHR()
    End Sub

    ''' <summary>
    ''' The point is enabled only at length 3 for latitude or length 4 for longitude, which fixes
    ''' where it sits in the text.
    ''' </summary>
    Private Sub BT_Punto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Punto.Click
        TXT_Coordinata.AppendText(".")
        Call Controlla_PrimoCHR()
    End Sub

    ''' <summary>
    ''' Close raises Closing, which writes back coordinata. Since coordinata has not changed since
    ''' load, cancelling keeps the previous global value.
    ''' </summary>
    Private Sub BT_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Annulla.Click
        Call Close()
    End Sub

    ''' <summary>
    ''' Accepts the text only at the exact full length for the current kind. The keypad rules have
    ''' already checked the characters, so length is the only thing tested here.
    ''' </summary>
    Private Sub BT_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_OK.Click
        Dim errore As Boolean
        errore = False

        'SE E' LAT CONTROLLO PER % UMANE (8**19%)- E 8**9700% MONGOLIA **08****- 08****+ 
        'SE E' LON CONTROLLO PER % UMANE (116°3524.****)- E 10**980%. 1[*8]***°0*****+



        Select Case tipo
            Case "LAT1", "LAT2"
                ' Latitude must be exactly 8 characters, for example "+45.1234". A shorter text
                ' shows the message and keeps the dialog open with the text untouched.
                If TXT_Coordinata.Text.Length <> 8 Then
                    MsgBox("La lunghezza della coordinata di latitudine è troppo corta per essere confermata.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Errore")
                    errore = True
                End If
            Case "LON1", "LON2"
                ' Longitude must be exactly 9 characters, for example "+012.3456".
                If TXT_Coordinata.Text.Length <> 9 Then
                    MsgBox("La lunghezza della coordinata di longitudine è troppo corta per essere confermata.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Errore")
                    errore = True
                End If
        End Select

        ' For a tipo that matches neither Case, errore stays False and the text is accepted at any
        ' length.
        If errore = False Then
            ' The only place coordinata changes. Closing then publishes it to Variabili.
            coordinata = TXT_Coordinata.Text
            Call Close()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs on every close path: OK, Annulla and the window's own close. Writing back from the
    ''' saved value rather than from the text box means a half-typed coordinate is never published.
    ''' </summary>
    Private Sub Frm_Geofence_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Variabili.Geofence_Coordinata = coordinata
        'storico perchè se premi Annulla -> (sopravvive) coordinata = TXT_Coordinata.text (è già stata cancellata!)
    End Sub

#Region "TASTIERA"
    ''' <summary>
    ''' Maps a typed character to the matching keypad handler, but only when that button is enabled.
    ''' The keyboard therefore follows exactly the same format rules as clicking. Keys that are not
    ''' listed are ignored here.
    ''' </summary>
    Private Sub Tasto_Premuto(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        '48 :0
        '49 :1
        '50 :2
        '51 :3
        '52 :4
        '53 :5
        '54 :6
        '55 :7
        '56 :8
        '57 :9
        '46 :.
        '45 :-
        '43 :+
        '8	 :chr 8

        Select Case e.KeyChar
            Case Chr(48)
                ' Without this Enabled check, typing could bypass the format rules, for example a
                ' 9 as the latitude tens digit, because the click handlers do not check Enabled
                ' themselves.
                If BT_0.Enabled = True Then
                    Call BT_0_Click(sender, e)
                End If
            Case Chr(49)
                If BT_1.Enabled = True Then
                    Call BT_1_Click(sender, e)
                End If
            Case Chr(50)
                If BT_2.Enabled = True Then
                    Call BT_2_Click(sender, e)
                End If
            Case Chr(51)
                If BT_3.Enabled = True Then
                    Call BT_3_Click(sender, e)
                End If
            Case Chr(52)
                If BT_4.Enabled = True Then
                    Call BT_4_Click(sender, e)
                End If
            Case Chr(53)
                If BT_5.Enabled = True Then
                    Call BT_5_Click(sender, e)
                End If
            Case Chr(54)
                If BT_6.Enabled = True Then
                    Call BT_6_Click(sender, e)
                End If
            Case Chr(55)
                If BT_7.Enabled = True Then
                    Call BT_7_Click(sender, e)
                End If
            Case Chr(56)
                If BT_8.Enabled = True Then
                    Call BT_8_Click(sender, e)
                End If
            Case Chr(57)
                If BT_9.Enabled = True Then
                    Call BT_9_Click(sender, e)
                End If
            Case Chr(46)
                If BT_Punto.Enabled = True Then
                    Call BT_Punto_Click(sender, e)
                End If
            Case Chr(45)
                If BT_Meno.Enabled = True Then
                    Call BT_Meno_Click(sender, e)
                End If
            Case Chr(43)
                If BT_Piu.Enabled = True Then
                    Call BT_Piu_Click(sender, e)
                End If
            Case Else
                ' Character code 8 is the Backspace key. It runs the same deletion as C, and only
                ' while C is enabled, so nothing happens on empty text.
                If Asc(e.KeyChar) = 8 Then
                    If BT_C.Enabled = True Then
                        Call BT_C_Click(sender, e)
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Sends typing in the text box to the keypad logic.
    ''' </summary>
    Private Sub TXT_Coordinata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_Coordinata.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    ''' <summary>
    ''' Each keypad button forwards its KeyPress to the same routine, so typing works whichever
    ''' button has focus.
    ''' </summary>
    Private Sub BT_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_0.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_1.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_2.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_3.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_4.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_5.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_6.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_7.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_8.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_9.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_Meno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_Meno.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_Piu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_Piu.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_Punto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_Punto.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_C_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_C.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    Private Sub BT_OK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_OK.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub

    ''' <summary>
    ''' OK and Annulla forward keys as well, so focus on them does not stop digit entry from the
    ''' keyboard.
    ''' </summary>
    Private Sub BT_Annulla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BT_Annulla.KeyPress
        Call Tasto_Premuto(sender, e)
    End Sub
#End Region

End Class
