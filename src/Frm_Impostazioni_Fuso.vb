''' <summary>
''' Lets the user pick a GMT offset and two on/off flags, reading them from Variabili and writing
''' them back. On load, the combo is filled with 25 offsets in ascending order, and the stored
''' values preselect the controls. Changing the selection shows a matching map image, and the
''' Utilizza checkbox enables or disables the other two inputs. OK copies the controls back into
''' Variabili and passes them to Scrivi_Config. Annulla closes without saving.
''' </summary>
Public Class Frm_Impostazioni_Fuso

    Private Sub Frm_Impostazioni_Fuso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The order of these items is the stored value, so an item's offset is its index minus 12:
        ' index 0 is GMT-12, 12 is GMT+0 and 13 is GMT+1. They must be added before SelectedIndex
        ' is set below.
        Cmb_Fuso.Items.Add("(GMT - 12) Linea Cambiamento data Internazionale (occidentale)")
        Cmb_Fuso.Items.Add("(GMT - 11) Isole Midway, Samoa")
        Cmb_Fuso.Items.Add("(GMT - 10) Hawaii")
        Cmb_Fuso.Items.Add("(GMT - 9) Alaska")
        Cmb_Fuso.Items.Add("(GMT - 8) Pacifico (USA, Canada), Tijuana")
        Cmb_Fuso.Items.Add("(GMT - 7) Chihuahua, La Paz, Arizona, Fuso Occidentale (USA, Canada)")
        Cmb_Fuso.Items.Add("(GMT - 6) America centrale, Fuso Centrale (USA, Canada), Città del Messico")
        Cmb_Fuso.Items.Add("(GMT - 5) Indiana Est., Fuso Orientale (USA, Canada), Bogotà, Lima")
        Cmb_Fuso.Items.Add("(GMT - 4) Santiago, Caracas")
        Cmb_Fuso.Items.Add("(GMT - 3) Groenlandia, Brasilia")
        Cmb_Fuso.Items.Add("(GMT - 2) Medioatlantico")
        Cmb_Fuso.Items.Add("(GMT - 1) Azzorre, Isole di Capo Verde")
        Cmb_Fuso.Items.Add("(GMT + 0) Dublino, Londra, Casablanca")
        Cmb_Fuso.Items.Add("(GMT + 1) Bruxelles, Copenaghen, Madrid, Parigi, Berlino, Roma, Praga")
        Cmb_Fuso.Items.Add("(GMT + 2) Helsinki, Kiev, Sofia, Gerusalemme, Cairo, Bucarest, Atene")
        Cmb_Fuso.Items.Add("(GMT + 3) Mosca, San Pietroburgo, Volgograd, Kuwait, Ryad, Baghdad")
        Cmb_Fuso.Items.Add("(GMT + 4) Abu Dhabi, Muscat")
        Cmb_Fuso.Items.Add("(GMT + 5) India, Pakistan")
        Cmb_Fuso.Items.Add("(GMT + 6) Sr Jayawardenepura, Astanag, Rangoon, Dhaka")
        Cmb_Fuso.Items.Add("(GMT + 7) Krasnoyarsk")
        Cmb_Fuso.Items.Add("(GMT + 8) Taipei, Perth, Pechino Honk Hong, Singapore")
        Cmb_Fuso.Items.Add("(GMT + 9) Seoul, Osaka, Sapporto, Tokyo")
        Cmb_Fuso.Items.Add("(GMT + 10) Brisbane, Canberra, Melbourne, Sydney")
        Cmb_Fuso.Items.Add("(GMT + 11) Magadan, Isola Salomone, Nuova Caledonia")
        Cmb_Fuso.Items.Add("(GMT + 12) Figi, Kamcatka, Isola Marshall")

        ' Val turns the stored value into a number, so a stored 13 selects GMT+1. Setting the
        ' index also raises SelectedIndexChanged, which loads the map.
        Cmb_Fuso.SelectedIndex = Val(Variabili.Fuso_Orario)

        ' Only a value of exactly 1 counts as on; any other value leaves the box unchecked.
        If Val(Variabili.Fuso_Solare) = 1 Then
            Chk_Solare.Checked = True
        Else
            Chk_Solare.Checked = False
        End If
        ' The dependent controls start enabled only when Utilizza is on, the same rule
        ' Chk_Utilizza_CheckedChanged applies later.
        If Val(Variabili.Fuso_Utilizza) = 1 Then
            Chk_Utilizza.Checked = True
            Chk_Solare.Enabled = True
            Cmb_Fuso.Enabled = True
        Else
            Chk_Utilizza.Checked = False
            Chk_Solare.Enabled = False
            Cmb_Fuso.Enabled = False
        End If

    End Sub

    Private Sub BT_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Annulla.Click
        Me.Close()
    End Sub

    Private Sub Frm_Impostazioni_Fuso_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing is never cancelled here, so both buttons close the form.
        e.Cancel = False
    End Sub

    Private Sub BT_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_OK.Click

        ' Flags are stored as 1 or 0 so that the Load handler's Val(...) = 1 test reads them back
        ' correctly.
        If Chk_Solare.Checked = True Then
            Variabili.Fuso_Solare = 1
        Else
            Variabili.Fuso_Solare = 0
        End If

        If Chk_Utilizza.Checked = True Then
            Variabili.Fuso_Utilizza = 1
        Else
            Variabili.Fuso_Utilizza = 0
        End If

        ' The index is stored, not the GMT offset itself.
        Variabili.Fuso_Orario = Cmb_Fuso.SelectedIndex

        ' Variabili is updated first, so reopening the form shows the new values.
        Scrivi_Config(Variabili.Fuso_Orario, Variabili.Fuso_Solare, Variabili.Fuso_Utilizza)
        Me.Close()

    End Sub

    Private Sub Chk_Utilizza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Utilizza.CheckedChanged

        ' Unchecking only disables the controls; their current values are kept and still saved by
        ' OK.
        If Chk_Utilizza.Checked = True Then
            Chk_Solare.Enabled = True
            Cmb_Fuso.Enabled = True
        Else
            Chk_Solare.Enabled = False
            Cmb_Fuso.Enabled = False
        End If

    End Sub

    Private Sub Cmb_Fuso_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_Fuso.SelectedIndexChanged

        ' Any failure loading the indexed map, such as a missing file, falls through to a generic
        ' image.
        On Error GoTo direrror

        ' The file name embeds the index, for example FusoOrario13.png for GMT+1.
        PictureBox.Image = Image.FromFile(Application.StartupPath & "/Immagini/Mappe/FusoOrario" & Cmb_Fuso.SelectedIndex & ".png")
        Exit Sub

direrror:

        PictureBox.Image = Image.FromFile(Application.StartupPath & "/Immagini/FusoOrario02.png")

    End Sub
End Class
