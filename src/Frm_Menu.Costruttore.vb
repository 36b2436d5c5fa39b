Option Strict Off
Option Explicit On
Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form
#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. When the finalizer calls
        ' this with disposing False, they may already have been collected, so they are left alone.
        If disposing Then
            ' This check covers the case where components was never assigned.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form's window handle and its own resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

#End Region


End Class
