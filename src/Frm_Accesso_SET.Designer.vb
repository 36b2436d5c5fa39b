<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Accesso_SET
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents BT_Aggiorna As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BT_Salva As System.Windows.Forms.Button
    Friend WithEvents BT_Pulisci As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CMB_User As System.Windows.Forms.ComboBox
    Friend WithEvents Column_Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column_User As System.Windows.Forms.ColumnHeader
    Friend WithEvents List_Accesso As System.Windows.Forms.ListView
    Friend WithEvents TXT_User As System.Windows.Forms.TextBox
    Friend WithEvents TXT_Password As System.Windows.Forms.TextBox
    Friend WithEvents BT_Annulla As System.Windows.Forms.Button
    Friend WithEvents MenuMouse As System.Windows.Forms.ContextMenu
    Friend WithEvents Elimina As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BT_Aggiorna = New System.Windows.Forms.Button
        Me.List_Accesso = New System.Windows.Forms.ListView
        Me.Column_Tipo = New System.Windows.Forms.ColumnHeader
        Me.Column_User = New System.Windows.Forms.ColumnHeader
        Me.MenuMouse = New System.Windows.Forms.ContextMenu
        Me.Elimina = New System.Windows.Forms.MenuItem
        Me.TXT_User = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TXT_Password = New System.Windows.Forms.TextBox
        Me.BT_Salva = New System.Windows.Forms.Button
        Me.BT_Pulisci = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.CMB_User = New System.Windows.Forms.ComboBox
        Me.BT_Annulla = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'BT_Aggiorna
        '
        Me.BT_Aggiorna.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Aggiorna.Location = New System.Drawing.Point(8, 168)
        Me.BT_Aggiorna.Name = "BT_Aggiorna"
        Me.BT_Aggiorna.Size = New System.Drawing.Size(80, 24)
        Me.BT_Aggiorna.TabIndex = 46
        Me.BT_Aggiorna.Text = "Aggiorna"
        '
        'List_Accesso
        '
        Me.List_Accesso.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column_Tipo, Me.Column_User})
        Me.List_Accesso.ContextMenu = Me.MenuMouse
        Me.List_Accesso.FullRowSelect = True
        Me.List_Accesso.GridLines = True
        Me.List_Accesso.Location = New System.Drawing.Point(8, 8)
        Me.List_Accesso.Name = "List_Accesso"
        Me.List_Accesso.Size = New System.Drawing.Size(248, 152)
        Me.List_Accesso.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.List_Accesso.TabIndex = 39
        Me.List_Accesso.View = System.Windows.Forms.View.Details
        '
        'Column_Tipo
        '
        Me.Column_Tipo.Text = "Livello di Accesso"
        Me.Column_Tipo.Width = 120
        '
        'Column_User
        '
        Me.Column_User.Text = "User"
        Me.Column_User.Width = 100
        '
        'MenuMouse
        '
        Me.MenuMouse.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Elimina})
        '
        'Elimina
        '
        Me.Elimina.Index = 0
        Me.Elimina.Text = "&Elimina"
        '
        'TXT_User
        '
        Me.TXT_User.BackColor = System.Drawing.Color.Azure
        Me.TXT_User.Location = New System.Drawing.Point(264, 64)
        Me.TXT_User.MaxLength = 25
        Me.TXT_User.Name = "TXT_User"
        Me.TXT_User.Size = New System.Drawing.Size(104, 20)
        Me.TXT_User.TabIndex = 40
        Me.TXT_User.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label6.Location = New System.Drawing.Point(264, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "User"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label7.Location = New System.Drawing.Point(264, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Password"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TXT_Password
        '
        Me.TXT_Password.BackColor = System.Drawing.Color.Azure
        Me.TXT_Password.Location = New System.Drawing.Point(264, 104)
        Me.TXT_Password.Name = "TXT_Password"
        Me.TXT_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.TXT_Password.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Password.TabIndex = 41
        Me.TXT_Password.Text = ""
        '
        'BT_Salva
        '
        Me.BT_Salva.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Salva.Location = New System.Drawing.Point(88, 168)
        Me.BT_Salva.Name = "BT_Salva"
        Me.BT_Salva.Size = New System.Drawing.Size(80, 24)
        Me.BT_Salva.TabIndex = 43
        Me.BT_Salva.Text = "Salva"
        '
        'BT_Pulisci
        '
        Me.BT_Pulisci.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Pulisci.Location = New System.Drawing.Point(176, 168)
        Me.BT_Pulisci.Name = "BT_Pulisci"
        Me.BT_Pulisci.Size = New System.Drawing.Size(80, 24)
        Me.BT_Pulisci.TabIndex = 45
        Me.BT_Pulisci.Text = "Pulisci"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.Location = New System.Drawing.Point(264, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Livello di Accesso"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CMB_User
        '
        Me.CMB_User.BackColor = System.Drawing.Color.Azure
        Me.CMB_User.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_User.Items.AddRange(New Object() {"Amministratore", "Ospite"})
        Me.CMB_User.Location = New System.Drawing.Point(264, 24)
        Me.CMB_User.Name = "CMB_User"
        Me.CMB_User.Size = New System.Drawing.Size(104, 21)
        Me.CMB_User.TabIndex = 49
        '
        'BT_Annulla
        '
        Me.BT_Annulla.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Annulla.Location = New System.Drawing.Point(288, 168)
        Me.BT_Annulla.Name = "BT_Annulla"
        Me.BT_Annulla.Size = New System.Drawing.Size(80, 24)
        Me.BT_Annulla.TabIndex = 50
        Me.BT_Annulla.Text = "Annulla"
        '
        'Frm_Accesso_SET
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(376, 206)
        Me.Controls.Add(Me.BT_Annulla)
        Me.Controls.Add(Me.CMB_User)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BT_Aggiorna)
        Me.Controls.Add(Me.List_Accesso)
        Me.Controls.Add(Me.TXT_User)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TXT_Password)
        Me.Controls.Add(Me.BT_Salva)
        Me.Controls.Add(Me.BT_Pulisci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Frm_Accesso_SET"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Accesso_SET"
        Me.ResumeLayout(False)

    End Sub

End Class
