' Handles the geofence area controls of the menu form. Choosing an area in the combo box reads
' that area's record from the settings INI file and shows it in the IN/OUT radio buttons and the
' name and coordinate text boxes. When no record is stored, it shows defaults instead. Two extra
' buttons call the polyline conversion and a coordinate write with fixed sample values.
Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

    Private Sub CMB_GeofenceID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMB_GeofenceID.SelectedIndexChanged
        ' Mostra le informazioni dell'Area selezionata

        Dim VETT_Coordinata_LETTA(10) As String


        ' The INI key is 1-based (index 0 reads Geofence_Coordinate1). The record is
        ' slash-separated: direction flag, name, LAT1, LONG1, LAT2, LONG2. The declared array size
        ' is replaced by Split's result.
        VETT_Coordinata_LETTA = Split(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_Coordinate" & CMB_GeofenceID.SelectedIndex + 1), "/")

        ' An empty first field means no area is stored yet, so the Else branch loads defaults.
        If VETT_Coordinata_LETTA(0).Length > 0 Then
            ' Only "O" selects OUT; any other non-empty flag selects IN.
            If VETT_Coordinata_LETTA(0) = "O" Then
                RD_GeofenceOUT.Checked = True
            Else
                RD_GeofenceIN.Checked = True
            End If

            TXT_GeofenceNomeArea.Text = VETT_Coordinata_LETTA(1)

            ' Stored coordinates have no decimal point, so one is inserted after the sign and
            ' degrees: "+450000" becomes "+45.0000", and a longitude "+0080000" becomes
            ' "+008.0000".
            TXT_GeofenceLAT1.Text = Mid(VETT_Coordinata_LETTA(2), 1, 3) + "." + Mid(VETT_Coordinata_LETTA(2), 4)
            TXT_GeofenceLONG1.Text = Mid(VETT_Coordinata_LETTA(3), 1, 4) + "." + Mid(VETT_Coordinata_LETTA(3), 5)
            TXT_GeofenceLAT2.Text = Mid(VETT_Coordinata_LETTA(4), 1, 3) + "." + Mid(VETT_Coordinata_LETTA(4), 4)
            TXT_GeofenceLONG2.Text = Mid(VETT_Coordinata_LETTA(5), 1, 4) + "." + Mid(VETT_Coordinata_LETTA(5), 5)

        Else

            RD_GeofenceOUT.Checked = True
            TXT_GeofenceNomeArea.Text = "Area " & (CMB_GeofenceID.SelectedIndex + 1)
            TXT_GeofenceLAT1.Text = "+45.0000"  ' per poter attiva il bottone del Reset della Geofence bisogna che siano valorizzati i textbox LAT LONG 1 e 2
            TXT_GeofenceLONG1.Text = "+008.0000"
            TXT_GeofenceLAT2.Text = "+45.1000"
            TXT_GeofenceLONG2.Text = "+008.1000"

        End If

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Converti_Polyline(PERCORSO_FILE_DOWNLOAD, PERCORSO_FILE_POLYLINE)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Writes one fixed sample fix: latitude, longitude, date, time and hemisphere letters.
        Scrivi_File_Coordinata("3805.6250", "01322.1215", "27/06/09", "16.33.58", "N", "E")

    End Sub

End Class
