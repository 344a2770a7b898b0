<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Opcje
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TLP_Ustawienia = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_Serwer_Komputer = New System.Windows.Forms.Label()
        Me.TB_Serwer_Komputer = New System.Windows.Forms.TextBox()
        Me.Label_Serwer_Instancja = New System.Windows.Forms.Label()
        Me.TB_Serwer_Instancja = New System.Windows.Forms.TextBox()
        Me.Label_Serwer_Integrated_Security = New System.Windows.Forms.Label()
        Me.CB_Serwer_Integrated_Security = New System.Windows.Forms.CheckBox()
        Me.Label_Serwer_User = New System.Windows.Forms.Label()
        Me.TB_Serwer_User = New System.Windows.Forms.TextBox()
        Me.Label_Serwer_Haslo = New System.Windows.Forms.Label()
        Me.TB_Serwer_Haslo = New System.Windows.Forms.TextBox()
        Me.Label_Serwer_Baza = New System.Windows.Forms.Label()
        Me.TB_Serwer_Baza = New System.Windows.Forms.TextBox()
        Me.Label_Serwer_Konfiguracja = New System.Windows.Forms.Label()
        Me.TB_Serwer_Konfiguracja = New System.Windows.Forms.TextBox()
        Me.Label_Nakladka_Operator = New System.Windows.Forms.Label()
        Me.TB_Nakladka_Operator = New System.Windows.Forms.TextBox()
        Me.Label_Nakladka_Haslo = New System.Windows.Forms.Label()
        Me.TB_Nakladka_Haslo = New System.Windows.Forms.TextBox()
        Me.DGV_Parametry = New System.Windows.Forms.DataGridView()
        Me.DGV_Parametry_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Parametry_Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Anuluj = New System.Windows.Forms.Button()
        Me.TLP_Ustawienia.SuspendLayout()
        CType(Me.DGV_Parametry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TLP_Ustawienia
        '
        Me.TLP_Ustawienia.ColumnCount = 2
        Me.TLP_Ustawienia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TLP_Ustawienia.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Serwer_Komputer, 0, 0)
        Me.TLP_Ustawienia.Controls.Add(Me.TB_Serwer_Komputer, 1, 0)
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Serwer_Instancja, 0, 1)
        Me.TLP_Ustawienia.Controls.Add(Me.TB_Serwer_Instancja, 1, 1)
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Serwer_Integrated_Security, 0, 2)
        Me.TLP_Ustawienia.Controls.Add(Me.CB_Serwer_Integrated_Security, 1, 2)
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Serwer_User, 0, 3)
        Me.TLP_Ustawienia.Controls.Add(Me.TB_Serwer_User, 1, 3)
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Serwer_Haslo, 0, 4)
        Me.TLP_Ustawienia.Controls.Add(Me.TB_Serwer_Haslo, 1, 4)
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Serwer_Baza, 0, 5)
        Me.TLP_Ustawienia.Controls.Add(Me.TB_Serwer_Baza, 1, 5)
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Serwer_Konfiguracja, 0, 6)
        Me.TLP_Ustawienia.Controls.Add(Me.TB_Serwer_Konfiguracja, 1, 6)
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Nakladka_Operator, 0, 7)
        Me.TLP_Ustawienia.Controls.Add(Me.TB_Nakladka_Operator, 1, 7)
        Me.TLP_Ustawienia.Controls.Add(Me.Label_Nakladka_Haslo, 0, 8)
        Me.TLP_Ustawienia.Controls.Add(Me.TB_Nakladka_Haslo, 1, 8)
        Me.TLP_Ustawienia.Location = New System.Drawing.Point(12, 12)
        Me.TLP_Ustawienia.Name = "TLP_Ustawienia"
        Me.TLP_Ustawienia.RowCount = 9
        Me.TLP_Ustawienia.Size = New System.Drawing.Size(460, 250)
        Me.Label_Serwer_Komputer.AutoSize = True
        Me.Label_Serwer_Komputer.Name = "Label_Serwer_Komputer"
        Me.Label_Serwer_Komputer.Text = "Komputer (serwer SQL)"
        Me.TB_Serwer_Komputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Serwer_Komputer.Name = "TB_Serwer_Komputer"
        Me.Label_Serwer_Instancja.AutoSize = True
        Me.Label_Serwer_Instancja.Name = "Label_Serwer_Instancja"
        Me.Label_Serwer_Instancja.Text = "Instancja serwera SQL"
        Me.TB_Serwer_Instancja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Serwer_Instancja.Name = "TB_Serwer_Instancja"
        Me.Label_Serwer_Integrated_Security.AutoSize = True
        Me.Label_Serwer_Integrated_Security.Name = "Label_Serwer_Integrated_Security"
        Me.Label_Serwer_Integrated_Security.Text = "Logowanie zintegrowane"
        Me.CB_Serwer_Integrated_Security.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CB_Serwer_Integrated_Security.Name = "CB_Serwer_Integrated_Security"
        Me.Label_Serwer_User.AutoSize = True
        Me.Label_Serwer_User.Name = "Label_Serwer_User"
        Me.Label_Serwer_User.Text = "Użytkownik SQL"
        Me.TB_Serwer_User.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Serwer_User.Name = "TB_Serwer_User"
        Me.Label_Serwer_Haslo.AutoSize = True
        Me.Label_Serwer_Haslo.Name = "Label_Serwer_Haslo"
        Me.Label_Serwer_Haslo.Text = "Hasło użytkownika SQL"
        Me.TB_Serwer_Haslo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Serwer_Haslo.Name = "TB_Serwer_Haslo"
        Me.TB_Serwer_Haslo.UseSystemPasswordChar = True
        Me.Label_Serwer_Baza.AutoSize = True
        Me.Label_Serwer_Baza.Name = "Label_Serwer_Baza"
        Me.Label_Serwer_Baza.Text = "Baza danych"
        Me.TB_Serwer_Baza.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Serwer_Baza.Name = "TB_Serwer_Baza"
        Me.Label_Serwer_Konfiguracja.AutoSize = True
        Me.Label_Serwer_Konfiguracja.Name = "Label_Serwer_Konfiguracja"
        Me.Label_Serwer_Konfiguracja.Text = "Baza konfiguracji"
        Me.TB_Serwer_Konfiguracja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Serwer_Konfiguracja.Name = "TB_Serwer_Konfiguracja"
        Me.Label_Nakladka_Operator.AutoSize = True
        Me.Label_Nakladka_Operator.Name = "Label_Nakladka_Operator"
        Me.Label_Nakladka_Operator.Text = "Operator"
        Me.TB_Nakladka_Operator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Nakladka_Operator.Name = "TB_Nakladka_Operator"
        Me.Label_Nakladka_Haslo.AutoSize = True
        Me.Label_Nakladka_Haslo.Name = "Label_Nakladka_Haslo"
        Me.Label_Nakladka_Haslo.Text = "Hasło operatora"
        Me.TB_Nakladka_Haslo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Nakladka_Haslo.Name = "TB_Nakladka_Haslo"
        Me.TB_Nakladka_Haslo.UseSystemPasswordChar = True
        '
        'DGV_Parametry
        '
        Me.DGV_Parametry.AllowUserToAddRows = False
        Me.DGV_Parametry.AllowUserToDeleteRows = False
        Me.DGV_Parametry.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Parametry.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_Parametry.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Parametry_Nazwa, Me.DGV_Parametry_Wartosc})
        Me.DGV_Parametry.Location = New System.Drawing.Point(12, 268)
        Me.DGV_Parametry.Name = "DGV_Parametry"
        Me.DGV_Parametry.RowHeadersVisible = False
        Me.DGV_Parametry.Size = New System.Drawing.Size(460, 120)
        '
        'DGV_Parametry_Nazwa
        '
        Me.DGV_Parametry_Nazwa.HeaderText = "Parametr"
        Me.DGV_Parametry_Nazwa.Name = "DGV_Parametry_Nazwa"
        Me.DGV_Parametry_Nazwa.ReadOnly = True
        '
        'DGV_Parametry_Wartosc
        '
        Me.DGV_Parametry_Wartosc.HeaderText = "Wartość"
        Me.DGV_Parametry_Wartosc.Name = "DGV_Parametry_Wartosc"
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.Location = New System.Drawing.Point(266, 394)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(100, 27)
        Me.Button_OK.Text = "OK"
        '
        'Button_Anuluj
        '
        Me.Button_Anuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Anuluj.Location = New System.Drawing.Point(372, 394)
        Me.Button_Anuluj.Name = "Button_Anuluj"
        Me.Button_Anuluj.Size = New System.Drawing.Size(100, 27)
        Me.Button_Anuluj.Text = "Anuluj"
        '
        'Form_Opcje
        '
        Me.AcceptButton = Me.Button_OK
        Me.CancelButton = Me.Button_Anuluj
        Me.ClientSize = New System.Drawing.Size(484, 433)
        Me.Controls.Add(Me.TLP_Ustawienia)
        Me.Controls.Add(Me.DGV_Parametry)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Anuluj)
        Me.Name = "Form_Opcje"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opcje"
        Me.TLP_Ustawienia.ResumeLayout(False)
        Me.TLP_Ustawienia.PerformLayout()
        CType(Me.DGV_Parametry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TLP_Ustawienia As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Label_Serwer_Komputer As System.Windows.Forms.Label
    Public WithEvents TB_Serwer_Komputer As System.Windows.Forms.TextBox
    Public WithEvents Label_Serwer_Instancja As System.Windows.Forms.Label
    Public WithEvents TB_Serwer_Instancja As System.Windows.Forms.TextBox
    Public WithEvents Label_Serwer_Integrated_Security As System.Windows.Forms.Label
    Public WithEvents CB_Serwer_Integrated_Security As System.Windows.Forms.CheckBox
    Public WithEvents Label_Serwer_User As System.Windows.Forms.Label
    Public WithEvents TB_Serwer_User As System.Windows.Forms.TextBox
    Public WithEvents Label_Serwer_Haslo As System.Windows.Forms.Label
    Public WithEvents TB_Serwer_Haslo As System.Windows.Forms.TextBox
    Public WithEvents Label_Serwer_Baza As System.Windows.Forms.Label
    Public WithEvents TB_Serwer_Baza As System.Windows.Forms.TextBox
    Public WithEvents Label_Serwer_Konfiguracja As System.Windows.Forms.Label
    Public WithEvents TB_Serwer_Konfiguracja As System.Windows.Forms.TextBox
    Public WithEvents Label_Nakladka_Operator As System.Windows.Forms.Label
    Public WithEvents TB_Nakladka_Operator As System.Windows.Forms.TextBox
    Public WithEvents Label_Nakladka_Haslo As System.Windows.Forms.Label
    Public WithEvents TB_Nakladka_Haslo As System.Windows.Forms.TextBox
    Public WithEvents DGV_Parametry As System.Windows.Forms.DataGridView
    Public WithEvents DGV_Parametry_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents DGV_Parametry_Wartosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Button_OK As System.Windows.Forms.Button
    Public WithEvents Button_Anuluj As System.Windows.Forms.Button
End Class
