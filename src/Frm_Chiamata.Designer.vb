Partial Class Frm_Chiamata
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents List_Numeri As System.Windows.Forms.ListView
    Friend WithEvents Column_Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column_Numero As System.Windows.Forms.ColumnHeader
    Friend WithEvents BT_OK As System.Windows.Forms.Button
    Friend WithEvents BT_Annulla As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.List_Numeri = New System.Windows.Forms.ListView()
        Me.Column_Nome = New System.Windows.Forms.ColumnHeader()
        Me.Column_Numero = New System.Windows.Forms.ColumnHeader()
        Me.BT_OK = New System.Windows.Forms.Button()
        Me.BT_Annulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'List_Numeri
        '
        Me.List_Numeri.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column_Nome, Me.Column_Numero})
        Me.List_Numeri.FullRowSelect = True
        Me.List_Numeri.GridLines = True
        Me.List_Numeri.HideSelection = False
        Me.List_Numeri.Location = New System.Drawing.Point(8, 8)
        Me.List_Numeri.MultiSelect = False
        Me.List_Numeri.Name = "List_Numeri"
        Me.List_Numeri.Size = New System.Drawing.Size(248, 152)
        Me.List_Numeri.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.List_Numeri.TabIndex = 0
        Me.List_Numeri.View = System.Windows.Forms.View.Details
        '
        'Column_Nome
        '
        Me.Column_Nome.Text = "Nominativo"
        Me.Column_Nome.Width = 120
        '
        'Column_Numero
        '
        Me.Column_Numero.Text = "Numero"
        Me.Column_Numero.Width = 120
        '
        'BT_OK
        '
        Me.BT_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_OK.Location = New System.Drawing.Point(88, 168)
        Me.BT_OK.Name = "BT_OK"
        Me.BT_OK.Size = New System.Drawing.Size(80, 24)
        Me.BT_OK.TabIndex = 1
        Me.BT_OK.Text = "OK"
        '
        'BT_Annulla
        '
        Me.BT_Annulla.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Annulla.Location = New System.Drawing.Point(176, 168)
        Me.BT_Annulla.Name = "BT_Annulla"
        Me.BT_Annulla.Size = New System.Drawing.Size(80, 24)
        Me.BT_Annulla.TabIndex = 2
        Me.BT_Annulla.Text = "Annulla"
        '
        'Frm_Chiamata
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(264, 200)
        Me.Controls.Add(Me.BT_Annulla)
        Me.Controls.Add(Me.BT_OK)
        Me.Controls.Add(Me.List_Numeri)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Frm_Chiamata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Numero da chiamare"
        Me.ResumeLayout(False)

    End Sub

End Class
