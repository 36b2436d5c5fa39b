Partial Class Frm_Impostazioni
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

    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents Tab_COM As System.Windows.Forms.TabPage
    Friend WithEvents CMB_COM As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CMB_Velocità As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_Parità As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_Dati As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_Stop As System.Windows.Forms.ComboBox
    Friend WithEvents CHK_AperturaCOM As System.Windows.Forms.CheckBox
    Friend WithEvents BT_Annulla As System.Windows.Forms.Button
    Friend WithEvents Tab_Rubrica As System.Windows.Forms.TabPage
    Friend WithEvents Column_Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column_Numero As System.Windows.Forms.ColumnHeader
    Friend WithEvents BT_Pulisci As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TXT_Nome As System.Windows.Forms.TextBox
    Friend WithEvents TXT_Numero As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BT_c As System.Windows.Forms.Button
    Friend WithEvents BT_0 As System.Windows.Forms.Button
    Friend WithEvents BT_p As System.Windows.Forms.Button
    Friend WithEvents BT_9 As System.Windows.Forms.Button
    Friend WithEvents BT_8 As System.Windows.Forms.Button
    Friend WithEvents BT_7 As System.Windows.Forms.Button
    Friend WithEvents BT_6 As System.Windows.Forms.Button
    Friend WithEvents BT_5 As System.Windows.Forms.Button
    Friend WithEvents BT_4 As System.Windows.Forms.Button
    Friend WithEvents BT_3 As System.Windows.Forms.Button
    Friend WithEvents BT_2 As System.Windows.Forms.Button
    Friend WithEvents BT_1 As System.Windows.Forms.Button
    Friend WithEvents List_Numeri As System.Windows.Forms.ListView
    Friend WithEvents BT_Salva As System.Windows.Forms.Button
    Friend WithEvents BT_OK As System.Windows.Forms.Button
    Friend WithEvents MenuMouse As System.Windows.Forms.ContextMenu
    Friend WithEvents Modifica As System.Windows.Forms.MenuItem
    Friend WithEvents Elimina As System.Windows.Forms.MenuItem
    Friend WithEvents Inserisci As System.Windows.Forms.MenuItem
    Friend WithEvents BT_Aggiorna As System.Windows.Forms.Button
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  Non modificarla
    'nella finestra dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Frm_Impostazioni))
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.Tab_COM = New System.Windows.Forms.TabPage()
        Me.CHK_AperturaCOM = New System.Windows.Forms.CheckBox()
        Me.CMB_Stop = New System.Windows.Forms.ComboBox()
        Me.CMB_Dati = New System.Windows.Forms.ComboBox()
        Me.CMB_Parità = New System.Windows.Forms.ComboBox()
        Me.CMB_Velocità = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CMB_COM = New System.Windows.Forms.ComboBox()
        Me.Tab_Rubrica = New System.Windows.Forms.TabPage()
        Me.BT_Aggiorna = New System.Windows.Forms.Button()
        Me.List_Numeri = New System.Windows.Forms.ListView()
        Me.Column_Nome = New System.Windows.Forms.ColumnHeader()
        Me.Column_Numero = New System.Windows.Forms.ColumnHeader()
        Me.BT_5 = New System.Windows.Forms.Button()
        Me.BT_4 = New System.Windows.Forms.Button()
        Me.BT_3 = New System.Windows.Forms.Button()
        Me.BT_2 = New System.Windows.Forms.Button()
        Me.BT_1 = New System.Windows.Forms.Button()
        Me.BT_6 = New System.Windows.Forms.Button()
        Me.BT_7 = New System.Windows.Forms.Button()
        Me.BT_8 = New System.Windows.Forms.Button()
        Me.BT_9 = New System.Windows.Forms.Button()
        Me.BT_p = New System.Windows.Forms.Button()
        Me.BT_0 = New System.Windows.Forms.Button()
        Me.BT_c = New System.Windows.Forms.Button()
        Me.TXT_Nome = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TXT_Numero = New System.Windows.Forms.TextBox()
        Me.BT_Salva = New System.Windows.Forms.Button()
        Me.BT_Pulisci = New System.Windows.Forms.Button()
        Me.BT_Annulla = New System.Windows.Forms.Button()
        Me.BT_OK = New System.Windows.Forms.Button()
        Me.MenuMouse = New System.Windows.Forms.ContextMenu()
        Me.Modifica = New System.Windows.Forms.MenuItem()
        Me.Elimina = New System.Windows.Forms.MenuItem()
        Me.Inserisci = New System.Windows.Forms.MenuItem()
        Me.TabControl.SuspendLayout()
        Me.Tab_COM.SuspendLayout()
        Me.Tab_Rubrica.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.Tab_COM)
        Me.TabControl.Controls.Add(Me.Tab_Rubrica)
        Me.TabControl.Location = New System.Drawing.Point(8, 8)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(368, 224)
        Me.TabControl.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl.TabIndex = 0
        '
        'Tab_COM
        '
        Me.Tab_COM.Controls.Add(Me.CHK_AperturaCOM)
        Me.Tab_COM.Controls.Add(Me.CMB_Stop)
        Me.Tab_COM.Controls.Add(Me.CMB_Dati)
        Me.Tab_COM.Controls.Add(Me.CMB_Parità)
        Me.Tab_COM.Controls.Add(Me.CMB_Velocità)
        Me.Tab_COM.Controls.Add(Me.Label5)
        Me.Tab_COM.Controls.Add(Me.Label4)
        Me.Tab_COM.Controls.Add(Me.Label3)
        Me.Tab_COM.Controls.Add(Me.Label2)
        Me.Tab_COM.Controls.Add(Me.Label1)
        Me.Tab_COM.Controls.Add(Me.CMB_COM)
        Me.Tab_COM.Location = New System.Drawing.Point(4, 22)
        Me.Tab_COM.Name = "Tab_COM"
        Me.Tab_COM.Size = New System.Drawing.Size(360, 198)
        Me.Tab_COM.TabIndex = 0
        Me.Tab_COM.Text = "Porta Seriale"
        '
        'CHK_AperturaCOM
        '
        Me.CHK_AperturaCOM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHK_AperturaCOM.Location = New System.Drawing.Point(16, 176)
        Me.CHK_AperturaCOM.Name = "CHK_AperturaCOM"
        Me.CHK_AperturaCOM.Size = New System.Drawing.Size(328, 16)
        Me.CHK_AperturaCOM.TabIndex = 10
        Me.CHK_AperturaCOM.Text = "Apertura automatica COM all'avvio"
        '
        'CMB_Stop
        '
        Me.CMB_Stop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Stop.Items.AddRange(New Object() {"1", "1,5", "2"})
        Me.CMB_Stop.Location = New System.Drawing.Point(120, 144)
        Me.CMB_Stop.Name = "CMB_Stop"
        Me.CMB_Stop.Size = New System.Drawing.Size(80, 21)
        Me.CMB_Stop.TabIndex = 9
        '
        'CMB_Dati
        '
        Me.CMB_Dati.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Dati.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.CMB_Dati.Location = New System.Drawing.Point(120, 112)
        Me.CMB_Dati.Name = "CMB_Dati"
        Me.CMB_Dati.Size = New System.Drawing.Size(80, 21)
        Me.CMB_Dati.TabIndex = 8
        '
        'CMB_Parità
        '
        Me.CMB_Parità.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Parità.Items.AddRange(New Object() {"Pari", "Dispari", "Nessuno", "Indicatore", "Spazio"})
        Me.CMB_Parità.Location = New System.Drawing.Point(120, 80)
        Me.CMB_Parità.Name = "CMB_Parità"
        Me.CMB_Parità.Size = New System.Drawing.Size(80, 21)
        Me.CMB_Parità.TabIndex = 7
        '
        'CMB_Velocità
        '
        Me.CMB_Velocità.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Velocità.Items.AddRange(New Object() {"110", "300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.CMB_Velocità.Location = New System.Drawing.Point(120, 48)
        Me.CMB_Velocità.Name = "CMB_Velocità"
        Me.CMB_Velocità.Size = New System.Drawing.Size(80, 21)
        Me.CMB_Velocità.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Bit di stop:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Bit di dati:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Parità:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Bit per secondo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Porta seriale:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CMB_COM
        '
        Me.CMB_COM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_COM.Location = New System.Drawing.Point(120, 16)
        Me.CMB_COM.Name = "CMB_COM"
        Me.CMB_COM.Size = New System.Drawing.Size(80, 21)
        Me.CMB_COM.TabIndex = 0
        '
        'Tab_Rubrica
        '
        Me.Tab_Rubrica.Controls.Add(Me.BT_Aggiorna)
        Me.Tab_Rubrica.Controls.Add(Me.List_Numeri)
        Me.Tab_Rubrica.Controls.Add(Me.BT_5)
        Me.Tab_Rubrica.Controls.Add(Me.BT_4)
        Me.Tab_Rubrica.Controls.Add(Me.BT_3)
        Me.Tab_Rubrica.Controls.Add(Me.BT_2)
        Me.Tab_Rubrica.Controls.Add(Me.BT_1)
        Me.Tab_Rubrica.Controls.Add(Me.BT_6)
        Me.Tab_Rubrica.Controls.Add(Me.BT_7)
        Me.Tab_Rubrica.Controls.Add(Me.BT_8)
        Me.Tab_Rubrica.Controls.Add(Me.BT_9)
        Me.Tab_Rubrica.Controls.Add(Me.BT_p)
        Me.Tab_Rubrica.Controls.Add(Me.BT_0)
        Me.Tab_Rubrica.Controls.Add(Me.BT_c)
        Me.Tab_Rubrica.Controls.Add(Me.TXT_Nome)
        Me.Tab_Rubrica.Controls.Add(Me.Label6)
        Me.Tab_Rubrica.Controls.Add(Me.Label7)
        Me.Tab_Rubrica.Controls.Add(Me.TXT_Numero)
        Me.Tab_Rubrica.Controls.Add(Me.BT_Salva)
        Me.Tab_Rubrica.Controls.Add(Me.BT_Pulisci)
        Me.Tab_Rubrica.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Rubrica.Name = "Tab_Rubrica"
        Me.Tab_Rubrica.Size = New System.Drawing.Size(360, 198)
        Me.Tab_Rubrica.TabIndex = 1
        Me.Tab_Rubrica.Text = "Rubrica"
        '
        'BT_Aggiorna
        '
        Me.BT_Aggiorna.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Aggiorna.Location = New System.Drawing.Point(8, 168)
        Me.BT_Aggiorna.Name = "BT_Aggiorna"
        Me.BT_Aggiorna.Size = New System.Drawing.Size(80, 24)
        Me.BT_Aggiorna.TabIndex = 38
        Me.BT_Aggiorna.Text = "Aggiorna"
        '
        'List_Numeri
        '
        Me.List_Numeri.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column_Nome, Me.Column_Numero})
        Me.List_Numeri.FullRowSelect = True
        Me.List_Numeri.GridLines = True
        Me.List_Numeri.Location = New System.Drawing.Point(8, 8)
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
        Me.Column_Numero.Width = 100
        '
        'BT_5
        '
        Me.BT_5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_5.Location = New System.Drawing.Point(296, 120)
        Me.BT_5.Name = "BT_5"
        Me.BT_5.Size = New System.Drawing.Size(24, 24)
        Me.BT_5.TabIndex = 27
        Me.BT_5.Text = "5"
        '
        'BT_4
        '
        Me.BT_4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_4.Location = New System.Drawing.Point(272, 120)
        Me.BT_4.Name = "BT_4"
        Me.BT_4.Size = New System.Drawing.Size(24, 24)
        Me.BT_4.TabIndex = 25
        Me.BT_4.Text = "4"
        '
        'BT_3
        '
        Me.BT_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_3.Location = New System.Drawing.Point(320, 96)
        Me.BT_3.Name = "BT_3"
        Me.BT_3.Size = New System.Drawing.Size(24, 24)
        Me.BT_3.TabIndex = 23
        Me.BT_3.Text = "3"
        '
        'BT_2
        '
        Me.BT_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_2.Location = New System.Drawing.Point(296, 96)
        Me.BT_2.Name = "BT_2"
        Me.BT_2.Size = New System.Drawing.Size(24, 24)
        Me.BT_2.TabIndex = 22
        Me.BT_2.Text = "2"
        '
        'BT_1
        '
        Me.BT_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_1.Location = New System.Drawing.Point(272, 96)
        Me.BT_1.Name = "BT_1"
        Me.BT_1.Size = New System.Drawing.Size(24, 24)
        Me.BT_1.TabIndex = 21
        Me.BT_1.Text = "1"
        '
        'BT_6
        '
        Me.BT_6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_6.Location = New System.Drawing.Point(320, 120)
        Me.BT_6.Name = "BT_6"
        Me.BT_6.Size = New System.Drawing.Size(24, 24)
        Me.BT_6.TabIndex = 24
        Me.BT_6.Text = "6"
        '
        'BT_7
        '
        Me.BT_7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_7.Location = New System.Drawing.Point(272, 144)
        Me.BT_7.Name = "BT_7"
        Me.BT_7.Size = New System.Drawing.Size(24, 24)
        Me.BT_7.TabIndex = 26
        Me.BT_7.Text = "7"
        '
        'BT_8
        '
        Me.BT_8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_8.Location = New System.Drawing.Point(296, 144)
        Me.BT_8.Name = "BT_8"
        Me.BT_8.Size = New System.Drawing.Size(24, 24)
        Me.BT_8.TabIndex = 28
        Me.BT_8.Text = "8"
        '
        'BT_9
        '
        Me.BT_9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_9.Location = New System.Drawing.Point(320, 144)
        Me.BT_9.Name = "BT_9"
        Me.BT_9.Size = New System.Drawing.Size(24, 24)
        Me.BT_9.TabIndex = 29
        Me.BT_9.Text = "9"
        '
        'BT_p
        '
        Me.BT_p.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_p.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_p.Location = New System.Drawing.Point(272, 168)
        Me.BT_p.Name = "BT_p"
        Me.BT_p.Size = New System.Drawing.Size(24, 24)
        Me.BT_p.TabIndex = 30
        Me.BT_p.Text = "+"
        '
        'BT_0
        '
        Me.BT_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_0.Location = New System.Drawing.Point(296, 168)
        Me.BT_0.Name = "BT_0"
        Me.BT_0.Size = New System.Drawing.Size(24, 24)
        Me.BT_0.TabIndex = 31
        Me.BT_0.Text = "0"
        '
        'BT_c
        '
        Me.BT_c.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_c.Location = New System.Drawing.Point(320, 168)
        Me.BT_c.Name = "BT_c"
        Me.BT_c.Size = New System.Drawing.Size(24, 24)
        Me.BT_c.TabIndex = 32
        Me.BT_c.Text = "C"
        '
        'TXT_Nome
        '
        Me.TXT_Nome.BackColor = System.Drawing.Color.Azure
        Me.TXT_Nome.Location = New System.Drawing.Point(264, 24)
        Me.TXT_Nome.MaxLength = 25
        Me.TXT_Nome.Name = "TXT_Nome"
        Me.TXT_Nome.Size = New System.Drawing.Size(88, 20)
        Me.TXT_Nome.TabIndex = 20
        Me.TXT_Nome.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label6.Location = New System.Drawing.Point(264, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Nominativo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label7.Location = New System.Drawing.Point(264, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Numero"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TXT_Numero
        '
        Me.TXT_Numero.BackColor = System.Drawing.Color.Azure
        Me.TXT_Numero.Location = New System.Drawing.Point(264, 64)
        Me.TXT_Numero.Name = "TXT_Numero"
        Me.TXT_Numero.ReadOnly = True
        Me.TXT_Numero.Size = New System.Drawing.Size(88, 20)
        Me.TXT_Numero.TabIndex = 33
        Me.TXT_Numero.Text = ""
        '
        'BT_Salva
        '
        Me.BT_Salva.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Salva.Location = New System.Drawing.Point(92, 168)
        Me.BT_Salva.Name = "BT_Salva"
        Me.BT_Salva.Size = New System.Drawing.Size(80, 24)
        Me.BT_Salva.TabIndex = 35
        Me.BT_Salva.Text = "Salva"
        '
        'BT_Pulisci
        '
        Me.BT_Pulisci.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Pulisci.Location = New System.Drawing.Point(176, 168)
        Me.BT_Pulisci.Name = "BT_Pulisci"
        Me.BT_Pulisci.Size = New System.Drawing.Size(80, 24)
        Me.BT_Pulisci.TabIndex = 37
        Me.BT_Pulisci.Text = "Pulisci"
        '
        'BT_Annulla
        '
        Me.BT_Annulla.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Annulla.Location = New System.Drawing.Point(296, 240)
        Me.BT_Annulla.Name = "BT_Annulla"
        Me.BT_Annulla.Size = New System.Drawing.Size(80, 24)
        Me.BT_Annulla.TabIndex = 1
        Me.BT_Annulla.Text = "Annulla"
        '
        'BT_OK
        '
        Me.BT_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_OK.Location = New System.Drawing.Point(208, 240)
        Me.BT_OK.Name = "BT_OK"
        Me.BT_OK.Size = New System.Drawing.Size(80, 24)
        Me.BT_OK.TabIndex = 2
        Me.BT_OK.Text = "OK"
        '
        'MenuMouse
        '
        Me.MenuMouse.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Modifica, Me.Elimina, Me.Inserisci})
        '
        'Modifica
        '
        Me.Modifica.Index = 0
        Me.Modifica.Text = "Modifica"
        '
        'Elimina
        '
        Me.Elimina.Index = 1
        Me.Elimina.Text = "Elimina"
        '
        'Inserisci
        '
        Me.Inserisci.Index = 2
        Me.Inserisci.Text = "Inserisci"
        '
        'Frm_Impostazioni
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 272)
        Me.Controls.Add(Me.BT_OK)
        Me.Controls.Add(Me.BT_Annulla)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_Impostazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni"
        Me.TabControl.ResumeLayout(False)
        Me.Tab_COM.ResumeLayout(False)
        Me.Tab_Rubrica.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
