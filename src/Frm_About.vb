''' <summary>
''' Shows the about box: on load it fills the version, name, producer, language and support labels
''' from the global SOFTWARE_* values and fixed text, and the exit button closes the form.
''' </summary>
Public Class Frm_About

#Region " Constructor "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Form load & close "

    Private Sub Bt_Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Esci.Click
        Me.Close()
    End Sub


    Private Sub Frm_About_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancel is forced to False, so closing is never blocked, whether it starts from the exit
        ' button or the window frame.
        e.Cancel = False
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.futuranet.it")
    End Sub

    Private Sub Frm_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An empty support value falls back to the fixed producer text; the global producer value
        ' is overwritten on every load.
        If SOFTWARE_ASSISTENZA = "" Then
            SOFTWARE_ASSISTENZA = "Quabetra Elettronica"
        End If
        SOFTWARE_PRODUTTORE = "Quabetra Elettronica"

        Me.Lbl_versione.Text = SOFTWARE_VERSIONE
        Me.Lbl_Nome.Text = "ElreZo Map"
        Me.Lbl_Produttore.Text = SOFTWARE_PRODUTTORE
        Me.Lbl_Lingua.Text = "Italiano"
        Me.LBL_Assistenza.Text = SOFTWARE_ASSISTENZA

    End Sub

#End Region

End Class
