<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Konfiguracja
    Inherits JK_Biblioteka_1.Form_Pusta

    'Form överrider dispose för att rensa upp komponentlistan.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Krävs av Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBS: Följande procedur krävs av Windows Form Designer
    'Den kan ändras med Windows Form Designer.  
    'Ändra den inte med kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Konfiguracja))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_Test_COM = New System.Windows.Forms.Button()
        Me.Button_Wyslij_SMS_test = New System.Windows.Forms.Button()
        Me.Button_Dodaj_Pytanie = New System.Windows.Forms.Button()
        Me.Button_Zapisz_Pytanie = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox_Bit_Stop_COM = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_Parzystosc_COM = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Bit_Danych_COM = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Szybkosc_COM = New System.Windows.Forms.ComboBox()
        Me.TextBox_Port_COM = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox_CRM = New System.Windows.Forms.CheckBox()
        Me.Panel_CRM = New System.Windows.Forms.Panel()
        Me.ComboBox_CRM_Numeracja = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Wyslij_SMS_Testowy = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Nr_Wiadomosc_Testowa = New System.Windows.Forms.TextBox()
        Me.TextBox_Wiadomosc_Testowa = New System.Windows.Forms.TextBox()
        Me.DGV_Odpowiedz = New System.Windows.Forms.DataGridView()
        Me.SMS_O_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Odpowiedz_A = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Odpowiedz_PYTANIE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Odpowiedz_ODPOWIEDZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckBox_Pytanie_Aktywne = New System.Windows.Forms.CheckBox()
        Me.TextBox_Odpowiedz = New System.Windows.Forms.TextBox()
        Me.TextBox_Pytanie = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.RadioButton_XL = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Optima = New System.Windows.Forms.RadioButton()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_CRM.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel_Wyslij_SMS_Testowy.SuspendLayout()
        CType(Me.DGV_Odpowiedz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_Test_COM
        '
        Me.Button_Test_COM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Test_COM.BackgroundImage = CType(resources.GetObject("Button_Test_COM.BackgroundImage"), System.Drawing.Image)
        Me.Button_Test_COM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Test_COM.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Test_COM.Image = CType(resources.GetObject("Button_Test_COM.Image"), System.Drawing.Image)
        Me.Button_Test_COM.Location = New System.Drawing.Point(187, 6)
        Me.Button_Test_COM.Name = "Button_Test_COM"
        Me.Button_Test_COM.Size = New System.Drawing.Size(37, 37)
        Me.Button_Test_COM.TabIndex = 78
        Me.Button_Test_COM.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Test_COM, "Testuj ustawienia portu COM")
        Me.Button_Test_COM.UseVisualStyleBackColor = True
        '
        'Button_Wyslij_SMS_test
        '
        Me.Button_Wyslij_SMS_test.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wyslij_SMS_test.BackgroundImage = CType(resources.GetObject("Button_Wyslij_SMS_test.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wyslij_SMS_test.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wyslij_SMS_test.Image = My.Resources.Resources.SMSL_32x32
        Me.Button_Wyslij_SMS_test.Location = New System.Drawing.Point(504, 6)
        Me.Button_Wyslij_SMS_test.Name = "Button_Wyslij_SMS_test"
        Me.Button_Wyslij_SMS_test.Size = New System.Drawing.Size(37, 37)
        Me.Button_Wyslij_SMS_test.TabIndex = 14
        Me.Button_Wyslij_SMS_test.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button_Wyslij_SMS_test, "Wyślij SMS-a testowego")
        Me.Button_Wyslij_SMS_test.UseVisualStyleBackColor = True
        '
        'Button_Dodaj_Pytanie
        '
        Me.Button_Dodaj_Pytanie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Dodaj_Pytanie.BackgroundImage = CType(resources.GetObject("Button_Dodaj_Pytanie.BackgroundImage"), System.Drawing.Image)
        Me.Button_Dodaj_Pytanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Dodaj_Pytanie.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Dodaj_Pytanie.Image = My.Resources.Resources.PLUS16x16
        Me.Button_Dodaj_Pytanie.Location = New System.Drawing.Point(509, 185)
        Me.Button_Dodaj_Pytanie.Name = "Button_Dodaj_Pytanie"
        Me.Button_Dodaj_Pytanie.Size = New System.Drawing.Size(32, 32)
        Me.Button_Dodaj_Pytanie.TabIndex = 79
        Me.Button_Dodaj_Pytanie.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Dodaj_Pytanie, "Dodaj nowe pytanie i odpowiedź")
        Me.Button_Dodaj_Pytanie.UseVisualStyleBackColor = True
        '
        'Button_Zapisz_Pytanie
        '
        Me.Button_Zapisz_Pytanie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz_Pytanie.BackgroundImage = CType(resources.GetObject("Button_Zapisz_Pytanie.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz_Pytanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz_Pytanie.Enabled = False
        Me.Button_Zapisz_Pytanie.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Zapisz_Pytanie.Image = My.Resources.Resources.ZAPISZ_OK_16x16
        Me.Button_Zapisz_Pytanie.Location = New System.Drawing.Point(509, 217)
        Me.Button_Zapisz_Pytanie.Name = "Button_Zapisz_Pytanie"
        Me.Button_Zapisz_Pytanie.Size = New System.Drawing.Size(32, 32)
        Me.Button_Zapisz_Pytanie.TabIndex = 78
        Me.Button_Zapisz_Pytanie.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Zapisz_Pytanie, "Zapisz zmiany")
        Me.Button_Zapisz_Pytanie.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.26778!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(239, 111)
        Me.TableLayoutPanel1.TabIndex = 83
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_Test_COM)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.ComboBox_Bit_Stop_COM)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.ComboBox_Parzystosc_COM)
        Me.Panel1.Controls.Add(Me.ComboBox_Bit_Danych_COM)
        Me.Panel1.Controls.Add(Me.ComboBox_Szybkosc_COM)
        Me.Panel1.Controls.Add(Me.TextBox_Port_COM)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 105)
        Me.Panel1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(100, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "bit stopu"
        '
        'ComboBox_Bit_Stop_COM
        '
        Me.ComboBox_Bit_Stop_COM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Bit_Stop_COM.FormattingEnabled = True
        Me.ComboBox_Bit_Stop_COM.Items.AddRange(New Object() {"1", "1,5", "2"})
        Me.ComboBox_Bit_Stop_COM.Location = New System.Drawing.Point(103, 43)
        Me.ComboBox_Bit_Stop_COM.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.ComboBox_Bit_Stop_COM.Name = "ComboBox_Bit_Stop_COM"
        Me.ComboBox_Bit_Stop_COM.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox_Bit_Stop_COM.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(100, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "parzystość"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "bit danych"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "szybkość"
        '
        'ComboBox_Parzystosc_COM
        '
        Me.ComboBox_Parzystosc_COM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Parzystosc_COM.FormattingEnabled = True
        Me.ComboBox_Parzystosc_COM.Items.AddRange(New Object() {"Parzyste", "Nieparzyste", "Brak", "Znacznik", "Spacja"})
        Me.ComboBox_Parzystosc_COM.Location = New System.Drawing.Point(103, 78)
        Me.ComboBox_Parzystosc_COM.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.ComboBox_Parzystosc_COM.Name = "ComboBox_Parzystosc_COM"
        Me.ComboBox_Parzystosc_COM.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox_Parzystosc_COM.TabIndex = 14
        '
        'ComboBox_Bit_Danych_COM
        '
        Me.ComboBox_Bit_Danych_COM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Bit_Danych_COM.FormattingEnabled = True
        Me.ComboBox_Bit_Danych_COM.Items.AddRange(New Object() {"7", "8"})
        Me.ComboBox_Bit_Danych_COM.Location = New System.Drawing.Point(17, 78)
        Me.ComboBox_Bit_Danych_COM.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.ComboBox_Bit_Danych_COM.Name = "ComboBox_Bit_Danych_COM"
        Me.ComboBox_Bit_Danych_COM.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox_Bit_Danych_COM.TabIndex = 13
        '
        'ComboBox_Szybkosc_COM
        '
        Me.ComboBox_Szybkosc_COM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Szybkosc_COM.FormattingEnabled = True
        Me.ComboBox_Szybkosc_COM.Items.AddRange(New Object() {"2400", "9600"})
        Me.ComboBox_Szybkosc_COM.Location = New System.Drawing.Point(17, 43)
        Me.ComboBox_Szybkosc_COM.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.ComboBox_Szybkosc_COM.Name = "ComboBox_Szybkosc_COM"
        Me.ComboBox_Szybkosc_COM.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox_Szybkosc_COM.TabIndex = 12
        '
        'TextBox_Port_COM
        '
        Me.TextBox_Port_COM.Location = New System.Drawing.Point(87, 7)
        Me.TextBox_Port_COM.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TextBox_Port_COM.Name = "TextBox_Port_COM"
        Me.TextBox_Port_COM.Size = New System.Drawing.Size(70, 20)
        Me.TextBox_Port_COM.TabIndex = 8
        Me.TextBox_Port_COM.Text = "COM1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "port COM"
        '
        'CheckBox_CRM
        '
        Me.CheckBox_CRM.AutoSize = True
        Me.CheckBox_CRM.Location = New System.Drawing.Point(9, 41)
        Me.CheckBox_CRM.Name = "CheckBox_CRM"
        Me.CheckBox_CRM.Size = New System.Drawing.Size(169, 17)
        Me.CheckBox_CRM.TabIndex = 0
        Me.CheckBox_CRM.Text = "Współpracuj z modułem CRM"
        Me.CheckBox_CRM.UseVisualStyleBackColor = True
        '
        'Panel_CRM
        '
        Me.Panel_CRM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_CRM.Controls.Add(Me.ComboBox_CRM_Numeracja)
        Me.Panel_CRM.Controls.Add(Me.Label3)
        Me.Panel_CRM.Enabled = False
        Me.Panel_CRM.Location = New System.Drawing.Point(9, 67)
        Me.Panel_CRM.Margin = New System.Windows.Forms.Padding(6)
        Me.Panel_CRM.Name = "Panel_CRM"
        Me.Panel_CRM.Size = New System.Drawing.Size(287, 31)
        Me.Panel_CRM.TabIndex = 1
        '
        'ComboBox_CRM_Numeracja
        '
        Me.ComboBox_CRM_Numeracja.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_CRM_Numeracja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CRM_Numeracja.FormattingEnabled = True
        Me.ComboBox_CRM_Numeracja.Location = New System.Drawing.Point(133, 3)
        Me.ComboBox_CRM_Numeracja.Name = "ComboBox_CRM_Numeracja"
        Me.ComboBox_CRM_Numeracja.Size = New System.Drawing.Size(147, 21)
        Me.ComboBox_CRM_Numeracja.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Schemat numeracji CRM"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel_Wyslij_SMS_Testowy, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(12, 129)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.26778!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(553, 88)
        Me.TableLayoutPanel3.TabIndex = 86
        '
        'Panel_Wyslij_SMS_Testowy
        '
        Me.Panel_Wyslij_SMS_Testowy.Controls.Add(Me.Button_Wyslij_SMS_test)
        Me.Panel_Wyslij_SMS_Testowy.Controls.Add(Me.Label4)
        Me.Panel_Wyslij_SMS_Testowy.Controls.Add(Me.Label2)
        Me.Panel_Wyslij_SMS_Testowy.Controls.Add(Me.TextBox_Nr_Wiadomosc_Testowa)
        Me.Panel_Wyslij_SMS_Testowy.Controls.Add(Me.TextBox_Wiadomosc_Testowa)
        Me.Panel_Wyslij_SMS_Testowy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Wyslij_SMS_Testowy.Enabled = False
        Me.Panel_Wyslij_SMS_Testowy.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Wyslij_SMS_Testowy.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Wyslij_SMS_Testowy.Name = "Panel_Wyslij_SMS_Testowy"
        Me.Panel_Wyslij_SMS_Testowy.Size = New System.Drawing.Size(547, 82)
        Me.Panel_Wyslij_SMS_Testowy.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(189, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "wiadomość testowa (max 160 znaków)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "nr tel."
        '
        'TextBox_Nr_Wiadomosc_Testowa
        '
        Me.TextBox_Nr_Wiadomosc_Testowa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Nr_Wiadomosc_Testowa.Location = New System.Drawing.Point(47, 6)
        Me.TextBox_Nr_Wiadomosc_Testowa.Name = "TextBox_Nr_Wiadomosc_Testowa"
        Me.TextBox_Nr_Wiadomosc_Testowa.Size = New System.Drawing.Size(451, 20)
        Me.TextBox_Nr_Wiadomosc_Testowa.TabIndex = 16
        Me.TextBox_Nr_Wiadomosc_Testowa.Text = "+48"
        '
        'TextBox_Wiadomosc_Testowa
        '
        Me.TextBox_Wiadomosc_Testowa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Wiadomosc_Testowa.Location = New System.Drawing.Point(6, 48)
        Me.TextBox_Wiadomosc_Testowa.MaxLength = 160
        Me.TextBox_Wiadomosc_Testowa.Multiline = True
        Me.TextBox_Wiadomosc_Testowa.Name = "TextBox_Wiadomosc_Testowa"
        Me.TextBox_Wiadomosc_Testowa.Size = New System.Drawing.Size(535, 28)
        Me.TextBox_Wiadomosc_Testowa.TabIndex = 15
        Me.TextBox_Wiadomosc_Testowa.Text = "Test wysyłania sms-a z aplikacji JK_Powiadomienia_SMS"
        '
        'DGV_Odpowiedz
        '
        Me.DGV_Odpowiedz.AccessibleName = ""
        Me.DGV_Odpowiedz.AllowUserToAddRows = False
        Me.DGV_Odpowiedz.AllowUserToDeleteRows = False
        Me.DGV_Odpowiedz.AllowUserToResizeRows = False
        Me.DGV_Odpowiedz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Odpowiedz.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV_Odpowiedz.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Odpowiedz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Odpowiedz.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Odpowiedz.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Odpowiedz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Odpowiedz.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SMS_O_ID, Me.DGV_Odpowiedz_A, Me.DGV_Odpowiedz_PYTANIE, Me.DGV_Odpowiedz_ODPOWIEDZ})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Odpowiedz.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Odpowiedz.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Odpowiedz.EnableHeadersVisualStyles = False
        Me.DGV_Odpowiedz.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Odpowiedz.Location = New System.Drawing.Point(6, 6)
        Me.DGV_Odpowiedz.Margin = New System.Windows.Forms.Padding(6)
        Me.DGV_Odpowiedz.MultiSelect = False
        Me.DGV_Odpowiedz.Name = "DGV_Odpowiedz"
        Me.DGV_Odpowiedz.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Odpowiedz.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Odpowiedz.RowHeadersVisible = False
        Me.DGV_Odpowiedz.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Odpowiedz.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Odpowiedz.RowTemplate.Height = 18
        Me.DGV_Odpowiedz.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Odpowiedz.Size = New System.Drawing.Size(535, 167)
        Me.DGV_Odpowiedz.TabIndex = 79
        Me.DGV_Odpowiedz.VirtualMode = True
        '
        'SMS_O_ID
        '
        Me.SMS_O_ID.DataPropertyName = "SMS_O_ID"
        Me.SMS_O_ID.HeaderText = "ID"
        Me.SMS_O_ID.Name = "SMS_O_ID"
        Me.SMS_O_ID.ReadOnly = True
        Me.SMS_O_ID.Visible = False
        Me.SMS_O_ID.Width = 25
        '
        'DGV_Odpowiedz_A
        '
        Me.DGV_Odpowiedz_A.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Odpowiedz_A.DataPropertyName = "SMS_O_Aktywne"
        Me.DGV_Odpowiedz_A.HeaderText = "Aktywne"
        Me.DGV_Odpowiedz_A.Name = "DGV_Odpowiedz_A"
        Me.DGV_Odpowiedz_A.ReadOnly = True
        Me.DGV_Odpowiedz_A.Width = 60
        '
        'DGV_Odpowiedz_PYTANIE
        '
        Me.DGV_Odpowiedz_PYTANIE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Odpowiedz_PYTANIE.DataPropertyName = "SMS_O_Pytanie"
        Me.DGV_Odpowiedz_PYTANIE.HeaderText = "Pytanie"
        Me.DGV_Odpowiedz_PYTANIE.Name = "DGV_Odpowiedz_PYTANIE"
        Me.DGV_Odpowiedz_PYTANIE.ReadOnly = True
        Me.DGV_Odpowiedz_PYTANIE.Width = 73
        '
        'DGV_Odpowiedz_ODPOWIEDZ
        '
        Me.DGV_Odpowiedz_ODPOWIEDZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Odpowiedz_ODPOWIEDZ.DataPropertyName = "SMS_O_Odpowiedz"
        Me.DGV_Odpowiedz_ODPOWIEDZ.HeaderText = "Odpowiedź"
        Me.DGV_Odpowiedz_ODPOWIEDZ.Name = "DGV_Odpowiedz_ODPOWIEDZ"
        Me.DGV_Odpowiedz_ODPOWIEDZ.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 217)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "odp."
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "pytanie"
        '
        'CheckBox_Pytanie_Aktywne
        '
        Me.CheckBox_Pytanie_Aktywne.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Pytanie_Aktywne.AutoSize = True
        Me.CheckBox_Pytanie_Aktywne.Location = New System.Drawing.Point(359, 184)
        Me.CheckBox_Pytanie_Aktywne.Name = "CheckBox_Pytanie_Aktywne"
        Me.CheckBox_Pytanie_Aktywne.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox_Pytanie_Aktywne.TabIndex = 10
        Me.CheckBox_Pytanie_Aktywne.Text = "Czy pozycja jest aktywna"
        Me.CheckBox_Pytanie_Aktywne.UseVisualStyleBackColor = True
        '
        'TextBox_Odpowiedz
        '
        Me.TextBox_Odpowiedz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Odpowiedz.Location = New System.Drawing.Point(50, 204)
        Me.TextBox_Odpowiedz.Multiline = True
        Me.TextBox_Odpowiedz.Name = "TextBox_Odpowiedz"
        Me.TextBox_Odpowiedz.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Odpowiedz.Size = New System.Drawing.Size(453, 45)
        Me.TextBox_Odpowiedz.TabIndex = 9
        '
        'TextBox_Pytanie
        '
        Me.TextBox_Pytanie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Pytanie.Location = New System.Drawing.Point(50, 182)
        Me.TextBox_Pytanie.MaxLength = 50
        Me.TextBox_Pytanie.Name = "TextBox_Pytanie"
        Me.TextBox_Pytanie.Size = New System.Drawing.Size(303, 20)
        Me.TextBox_Pytanie.TabIndex = 8
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 223)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(553, 262)
        Me.TableLayoutPanel2.TabIndex = 87
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button_Dodaj_Pytanie)
        Me.Panel4.Controls.Add(Me.DGV_Odpowiedz)
        Me.Panel4.Controls.Add(Me.CheckBox_Pytanie_Aktywne)
        Me.Panel4.Controls.Add(Me.Button_Zapisz_Pytanie)
        Me.Panel4.Controls.Add(Me.TextBox_Pytanie)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.TextBox_Odpowiedz)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(547, 256)
        Me.Panel4.TabIndex = 0
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(257, 12)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(308, 109)
        Me.TableLayoutPanel5.TabIndex = 89
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.RadioButton_XL)
        Me.Panel6.Controls.Add(Me.Panel_CRM)
        Me.Panel6.Controls.Add(Me.CheckBox_CRM)
        Me.Panel6.Controls.Add(Me.RadioButton_Optima)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(302, 103)
        Me.Panel6.TabIndex = 0
        '
        'RadioButton_XL
        '
        Me.RadioButton_XL.AutoSize = True
        Me.RadioButton_XL.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_XL.Enabled = False
        Me.RadioButton_XL.Location = New System.Drawing.Point(154, 7)
        Me.RadioButton_XL.Name = "RadioButton_XL"
        Me.RadioButton_XL.Size = New System.Drawing.Size(125, 17)
        Me.RadioButton_XL.TabIndex = 91
        Me.RadioButton_XL.Text = "Współpraca z XL-em"
        Me.RadioButton_XL.UseVisualStyleBackColor = False
        '
        'RadioButton_Optima
        '
        Me.RadioButton_Optima.AutoSize = True
        Me.RadioButton_Optima.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_Optima.Checked = True
        Me.RadioButton_Optima.Location = New System.Drawing.Point(9, 7)
        Me.RadioButton_Optima.Name = "RadioButton_Optima"
        Me.RadioButton_Optima.Size = New System.Drawing.Size(128, 17)
        Me.RadioButton_Optima.TabIndex = 90
        Me.RadioButton_Optima.TabStop = True
        Me.RadioButton_Optima.Text = "Współpraca z Optimą"
        Me.RadioButton_Optima.UseVisualStyleBackColor = False
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackgroundImage = CType(resources.GetObject("Button_Zapisz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Zapisz.Image = CType(resources.GetObject("Button_Zapisz.Image"), System.Drawing.Image)
        Me.Button_Zapisz.Location = New System.Drawing.Point(574, 13)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zapisz.TabIndex = 81
        Me.Button_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'Form_Konfiguracja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 497)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(631, 531)
        Me.Name = "Form_Konfiguracja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Konfiguracja"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_CRM.ResumeLayout(False)
        Me.Panel_CRM.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel_Wyslij_SMS_Testowy.ResumeLayout(False)
        Me.Panel_Wyslij_SMS_Testowy.PerformLayout()
        CType(Me.DGV_Odpowiedz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Button_Test_COM As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Bit_Stop_COM As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Parzystosc_COM As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Bit_Danych_COM As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Szybkosc_COM As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Port_COM As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel_CRM As System.Windows.Forms.Panel
    Friend WithEvents CheckBox_CRM As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_CRM_Numeracja As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_Wyslij_SMS_Testowy As System.Windows.Forms.Panel
    Friend WithEvents Button_Wyslij_SMS_test As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Nr_Wiadomosc_Testowa As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Wiadomosc_Testowa As System.Windows.Forms.TextBox
    Public WithEvents Button_Dodaj_Pytanie As System.Windows.Forms.Button
    Public WithEvents DGV_Odpowiedz As System.Windows.Forms.DataGridView
    Friend WithEvents SMS_O_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Odpowiedz_A As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Odpowiedz_PYTANIE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Odpowiedz_ODPOWIEDZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Button_Zapisz_Pytanie As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Odpowiedz As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Pytanie As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Pytanie_Aktywne As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Public WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents RadioButton_XL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Optima As System.Windows.Forms.RadioButton
End Class
