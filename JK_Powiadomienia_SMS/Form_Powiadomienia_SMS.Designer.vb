<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Powiadomienia_SMS
    Inherits JK_Biblioteka_1.Form_Pusta

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Powiadomienia_SMS))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGV_Pytania = New System.Windows.Forms.DataGridView()
        Me.DGV_Pytania_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pytania_TELEFON = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pytania_RT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Pytania_Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pytania_PYTANIE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pytania_R = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Pytania_W = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Pytania_ODPOWIEDZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pytania_Kontrahent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pytania_KNTID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Wiadomosc_SMS = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSB_Wiadomosc_SMS = New System.Windows.Forms.ToolStripButton()
        Me.TSL_Wiadomosc_SMS = New System.Windows.Forms.ToolStripLabel()
        Me.Button_Oznacz_Wyslane = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox_Rozpoznano_Pytanie = New System.Windows.Forms.CheckBox()
        Me.Button_Wyslij_Odp = New System.Windows.Forms.Button()
        Me.CheckBox_Wyslano_ODP = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label_Pytanie = New System.Windows.Forms.Label()
        Me.Label_Data_SMSa = New System.Windows.Forms.Label()
        Me.Label_nr_Telefonu = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TSB_O = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_K = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_W = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_C = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.TSL_Status1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSL_Status2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label_Kontrahent = New System.Windows.Forms.Label()
        Me.TextBox_Wyslana_ODP = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV_Pytania, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Wiadomosc_SMS.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Wiadomosc_SMS, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(588, 411)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DGV_Pytania)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(582, 174)
        Me.Panel2.TabIndex = 2
        '
        'DGV_Pytania
        '
        Me.DGV_Pytania.AccessibleName = ""
        Me.DGV_Pytania.AllowUserToAddRows = False
        Me.DGV_Pytania.AllowUserToDeleteRows = False
        Me.DGV_Pytania.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_Pytania.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV_Pytania.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Pytania.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Pytania.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Pytania.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pytania.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Pytania.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Pytania.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Pytania_ID, Me.DGV_Pytania_TELEFON, Me.DGV_Pytania_RT, Me.DGV_Pytania_Data, Me.DGV_Pytania_PYTANIE, Me.DGV_Pytania_R, Me.DGV_Pytania_W, Me.DGV_Pytania_ODPOWIEDZ, Me.DGV_Pytania_Kontrahent, Me.DGV_Pytania_KNTID})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pytania.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Pytania.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Pytania.EnableHeadersVisualStyles = False
        Me.DGV_Pytania.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Pytania.Location = New System.Drawing.Point(6, 6)
        Me.DGV_Pytania.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.DGV_Pytania.MultiSelect = False
        Me.DGV_Pytania.Name = "DGV_Pytania"
        Me.DGV_Pytania.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Pytania.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Pytania.RowHeadersVisible = False
        Me.DGV_Pytania.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Pytania.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Pytania.RowTemplate.Height = 18
        Me.DGV_Pytania.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Pytania.Size = New System.Drawing.Size(570, 161)
        Me.DGV_Pytania.TabIndex = 80
        Me.DGV_Pytania.VirtualMode = True
        '
        'DGV_Pytania_ID
        '
        Me.DGV_Pytania_ID.DataPropertyName = "SMS_Z_ID"
        Me.DGV_Pytania_ID.HeaderText = "ID"
        Me.DGV_Pytania_ID.Name = "DGV_Pytania_ID"
        Me.DGV_Pytania_ID.ReadOnly = True
        Me.DGV_Pytania_ID.Visible = False
        Me.DGV_Pytania_ID.Width = 25
        '
        'DGV_Pytania_TELEFON
        '
        Me.DGV_Pytania_TELEFON.DataPropertyName = "SMS_Z_Telefon"
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pytania_TELEFON.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Pytania_TELEFON.HeaderText = "Nr telefonu"
        Me.DGV_Pytania_TELEFON.Name = "DGV_Pytania_TELEFON"
        Me.DGV_Pytania_TELEFON.ReadOnly = True
        Me.DGV_Pytania_TELEFON.Width = 94
        '
        'DGV_Pytania_RT
        '
        Me.DGV_Pytania_RT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Pytania_RT.DataPropertyName = "SMS_Z_Tel_Rozp"
        Me.DGV_Pytania_RT.HeaderText = "RT"
        Me.DGV_Pytania_RT.Name = "DGV_Pytania_RT"
        Me.DGV_Pytania_RT.ReadOnly = True
        Me.DGV_Pytania_RT.ToolTipText = "Rozpoznany telefon"
        Me.DGV_Pytania_RT.Width = 29
        '
        'DGV_Pytania_Data
        '
        Me.DGV_Pytania_Data.DataPropertyName = "SMS_Z_Data"
        DataGridViewCellStyle6.NullValue = Nothing
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pytania_Data.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Pytania_Data.HeaderText = "Data i godzina"
        Me.DGV_Pytania_Data.Name = "DGV_Pytania_Data"
        Me.DGV_Pytania_Data.ReadOnly = True
        Me.DGV_Pytania_Data.Width = 113
        '
        'DGV_Pytania_PYTANIE
        '
        Me.DGV_Pytania_PYTANIE.DataPropertyName = "SMS_Z_Pytanie"
        Me.DGV_Pytania_PYTANIE.HeaderText = "Pytanie"
        Me.DGV_Pytania_PYTANIE.Name = "DGV_Pytania_PYTANIE"
        Me.DGV_Pytania_PYTANIE.ReadOnly = True
        Me.DGV_Pytania_PYTANIE.Width = 73
        '
        'DGV_Pytania_R
        '
        Me.DGV_Pytania_R.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Pytania_R.DataPropertyName = "SMS_Z_Rozpoznane"
        Me.DGV_Pytania_R.HeaderText = "R"
        Me.DGV_Pytania_R.Name = "DGV_Pytania_R"
        Me.DGV_Pytania_R.ReadOnly = True
        Me.DGV_Pytania_R.ToolTipText = "Rozpoznano pytanie"
        Me.DGV_Pytania_R.Width = 21
        '
        'DGV_Pytania_W
        '
        Me.DGV_Pytania_W.DataPropertyName = "SMS_Z_Wyslane"
        Me.DGV_Pytania_W.HeaderText = "W"
        Me.DGV_Pytania_W.Name = "DGV_Pytania_W"
        Me.DGV_Pytania_W.ReadOnly = True
        Me.DGV_Pytania_W.ToolTipText = "Wysłano odpowiedź"
        Me.DGV_Pytania_W.Width = 24
        '
        'DGV_Pytania_ODPOWIEDZ
        '
        Me.DGV_Pytania_ODPOWIEDZ.DataPropertyName = "SMS_Z_Odpowiedz"
        Me.DGV_Pytania_ODPOWIEDZ.HeaderText = "Odpowiedź"
        Me.DGV_Pytania_ODPOWIEDZ.Name = "DGV_Pytania_ODPOWIEDZ"
        Me.DGV_Pytania_ODPOWIEDZ.ReadOnly = True
        Me.DGV_Pytania_ODPOWIEDZ.Width = 93
        '
        'DGV_Pytania_Kontrahent
        '
        Me.DGV_Pytania_Kontrahent.DataPropertyName = "Kontrahent"
        Me.DGV_Pytania_Kontrahent.HeaderText = "Kontrahent"
        Me.DGV_Pytania_Kontrahent.Name = "DGV_Pytania_Kontrahent"
        Me.DGV_Pytania_Kontrahent.ReadOnly = True
        Me.DGV_Pytania_Kontrahent.Visible = False
        Me.DGV_Pytania_Kontrahent.Width = 93
        '
        'DGV_Pytania_KNTID
        '
        Me.DGV_Pytania_KNTID.DataPropertyName = "SMS_Z_KntID"
        Me.DGV_Pytania_KNTID.HeaderText = "KNTID"
        Me.DGV_Pytania_KNTID.Name = "DGV_Pytania_KNTID"
        Me.DGV_Pytania_KNTID.ReadOnly = True
        Me.DGV_Pytania_KNTID.Visible = False
        Me.DGV_Pytania_KNTID.Width = 69
        '
        'Panel_Wiadomosc_SMS
        '
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.TextBox_Wyslana_ODP)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label_Kontrahent)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.ToolStrip1)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Button_Oznacz_Wyslane)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label5)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.CheckBox_Rozpoznano_Pytanie)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Button_Wyslij_Odp)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.CheckBox_Wyslano_ODP)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label44)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label_Pytanie)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label_Data_SMSa)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label_nr_Telefonu)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label3)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label2)
        Me.Panel_Wiadomosc_SMS.Controls.Add(Me.Label1)
        Me.Panel_Wiadomosc_SMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Wiadomosc_SMS.Location = New System.Drawing.Point(3, 180)
        Me.Panel_Wiadomosc_SMS.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Wiadomosc_SMS.MaximumSize = New System.Drawing.Size(0, 200)
        Me.Panel_Wiadomosc_SMS.MinimumSize = New System.Drawing.Size(0, 25)
        Me.Panel_Wiadomosc_SMS.Name = "Panel_Wiadomosc_SMS"
        Me.Panel_Wiadomosc_SMS.Size = New System.Drawing.Size(582, 200)
        Me.Panel_Wiadomosc_SMS.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Wiadomosc_SMS, Me.TSL_Wiadomosc_SMS})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(582, 25)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSB_Wiadomosc_SMS
        '
        Me.TSB_Wiadomosc_SMS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Wiadomosc_SMS.Image = CType(resources.GetObject("TSB_Wiadomosc_SMS.Image"), System.Drawing.Image)
        Me.TSB_Wiadomosc_SMS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Wiadomosc_SMS.Name = "TSB_Wiadomosc_SMS"
        Me.TSB_Wiadomosc_SMS.Size = New System.Drawing.Size(23, 22)
        Me.TSB_Wiadomosc_SMS.Text = "ToolStripButton1"
        '
        'TSL_Wiadomosc_SMS
        '
        Me.TSL_Wiadomosc_SMS.Name = "TSL_Wiadomosc_SMS"
        Me.TSL_Wiadomosc_SMS.Size = New System.Drawing.Size(145, 22)
        Me.TSL_Wiadomosc_SMS.Text = "Ukryj szczegóły wiadopmości"
        '
        'Button_Oznacz_Wyslane
        '
        Me.Button_Oznacz_Wyslane.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Oznacz_Wyslane.BackgroundImage = CType(resources.GetObject("Button_Oznacz_Wyslane.BackgroundImage"), System.Drawing.Image)
        Me.Button_Oznacz_Wyslane.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Oznacz_Wyslane.Enabled = False
        Me.Button_Oznacz_Wyslane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Oznacz_Wyslane.Location = New System.Drawing.Point(210, 132)
        Me.Button_Oznacz_Wyslane.Name = "Button_Oznacz_Wyslane"
        Me.Button_Oznacz_Wyslane.Size = New System.Drawing.Size(153, 23)
        Me.Button_Oznacz_Wyslane.TabIndex = 13
        Me.Button_Oznacz_Wyslane.Text = "Oznacz jako wysłane"
        Me.Button_Oznacz_Wyslane.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(367, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Wysłana odpowiedź"
        '
        'CheckBox_Rozpoznano_Pytanie
        '
        Me.CheckBox_Rozpoznano_Pytanie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Rozpoznano_Pytanie.Enabled = False
        Me.CheckBox_Rozpoznano_Pytanie.Location = New System.Drawing.Point(220, 94)
        Me.CheckBox_Rozpoznano_Pytanie.Name = "CheckBox_Rozpoznano_Pytanie"
        Me.CheckBox_Rozpoznano_Pytanie.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox_Rozpoznano_Pytanie.TabIndex = 10
        Me.CheckBox_Rozpoznano_Pytanie.Text = "Rozpoznano pytanie"
        Me.CheckBox_Rozpoznano_Pytanie.UseVisualStyleBackColor = True
        '
        'Button_Wyslij_Odp
        '
        Me.Button_Wyslij_Odp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Wyslij_Odp.BackgroundImage = CType(resources.GetObject("Button_Wyslij_Odp.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wyslij_Odp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wyslij_Odp.Enabled = False
        Me.Button_Wyslij_Odp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Wyslij_Odp.Location = New System.Drawing.Point(210, 157)
        Me.Button_Wyslij_Odp.Name = "Button_Wyslij_Odp"
        Me.Button_Wyslij_Odp.Size = New System.Drawing.Size(153, 37)
        Me.Button_Wyslij_Odp.TabIndex = 9
        Me.Button_Wyslij_Odp.Text = "Wyślij odpowiedź"
        Me.Button_Wyslij_Odp.UseVisualStyleBackColor = True
        '
        'CheckBox_Wyslano_ODP
        '
        Me.CheckBox_Wyslano_ODP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Wyslano_ODP.Enabled = False
        Me.CheckBox_Wyslano_ODP.Location = New System.Drawing.Point(220, 112)
        Me.CheckBox_Wyslano_ODP.Name = "CheckBox_Wyslano_ODP"
        Me.CheckBox_Wyslano_ODP.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox_Wyslano_ODP.TabIndex = 8
        Me.CheckBox_Wyslano_ODP.Text = "Wysłano odpowiedź"
        Me.CheckBox_Wyslano_ODP.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(265, 42)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(59, 13)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "Kontrahent"
        '
        'Label_Pytanie
        '
        Me.Label_Pytanie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Pytanie.BackColor = System.Drawing.Color.White
        Me.Label_Pytanie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Pytanie.Location = New System.Drawing.Point(5, 107)
        Me.Label_Pytanie.Name = "Label_Pytanie"
        Me.Label_Pytanie.Size = New System.Drawing.Size(199, 87)
        Me.Label_Pytanie.TabIndex = 5
        Me.Label_Pytanie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Data_SMSa
        '
        Me.Label_Data_SMSa.BackColor = System.Drawing.Color.White
        Me.Label_Data_SMSa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Data_SMSa.Location = New System.Drawing.Point(112, 63)
        Me.Label_Data_SMSa.Name = "Label_Data_SMSa"
        Me.Label_Data_SMSa.Size = New System.Drawing.Size(130, 23)
        Me.Label_Data_SMSa.TabIndex = 4
        Me.Label_Data_SMSa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_nr_Telefonu
        '
        Me.Label_nr_Telefonu.BackColor = System.Drawing.Color.White
        Me.Label_nr_Telefonu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_nr_Telefonu.Location = New System.Drawing.Point(112, 37)
        Me.Label_nr_Telefonu.Name = "Label_nr_Telefonu"
        Me.Label_nr_Telefonu.Size = New System.Drawing.Size(130, 23)
        Me.Label_nr_Telefonu.TabIndex = 3
        Me.Label_nr_Telefonu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Odebrane pytanie"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Data odbioru SMS-a"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Numer telefonu"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 383)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(582, 25)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_O, Me.ToolStripSeparator2, Me.TSB_K, Me.ToolStripSeparator3, Me.TSB_W, Me.ToolStripSeparator4, Me.TSB_C})
        Me.ToolStrip2.Location = New System.Drawing.Point(432, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip2.Size = New System.Drawing.Size(150, 25)
        Me.ToolStrip2.TabIndex = 6
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TSB_O
        '
        Me.TSB_O.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_O.Image = CType(resources.GetObject("TSB_O.Image"), System.Drawing.Image)
        Me.TSB_O.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_O.Name = "TSB_O"
        Me.TSB_O.Size = New System.Drawing.Size(23, 22)
        Me.TSB_O.ToolTipText = "Sprawdź teraz"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TSB_K
        '
        Me.TSB_K.Checked = True
        Me.TSB_K.CheckOnClick = True
        Me.TSB_K.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSB_K.Image = CType(resources.GetObject("TSB_K.Image"), System.Drawing.Image)
        Me.TSB_K.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_K.Name = "TSB_K"
        Me.TSB_K.Size = New System.Drawing.Size(33, 22)
        Me.TSB_K.Text = "K"
        Me.TSB_K.ToolTipText = "Włącz / wyłącz kasowanie SMS-ów z telefonu"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TSB_W
        '
        Me.TSB_W.Checked = True
        Me.TSB_W.CheckOnClick = True
        Me.TSB_W.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSB_W.Image = My.Resources.Resources.WYSLIJ_SMS_16x16
        Me.TSB_W.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_W.Name = "TSB_W"
        Me.TSB_W.Size = New System.Drawing.Size(37, 22)
        Me.TSB_W.Text = "W"
        Me.TSB_W.ToolTipText = "Włącz / wyłącz wysyłanie SMS-ów"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'TSB_C
        '
        Me.TSB_C.Checked = True
        Me.TSB_C.CheckOnClick = True
        Me.TSB_C.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSB_C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TSB_C.Image = CType(resources.GetObject("TSB_C.Image"), System.Drawing.Image)
        Me.TSB_C.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_C.Name = "TSB_C"
        Me.TSB_C.Size = New System.Drawing.Size(34, 22)
        Me.TSB_C.Text = "C"
        Me.TSB_C.ToolTipText = "Włącz / wyłącz sprawdzanie SMS-ów"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL_Status1, Me.ToolStripSeparator1, Me.TSL_Status2})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(432, 25)
        Me.ToolStrip3.TabIndex = 7
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'TSL_Status1
        '
        Me.TSL_Status1.Name = "TSL_Status1"
        Me.TSL_Status1.Size = New System.Drawing.Size(27, 22)
        Me.TSL_Status1.Text = "Port"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TSL_Status2
        '
        Me.TSL_Status2.Name = "TSL_Status2"
        Me.TSL_Status2.Size = New System.Drawing.Size(38, 22)
        Me.TSL_Status2.Text = "Status"
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Label_Kontrahent
        '
        Me.Label_Kontrahent.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label_Kontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Kontrahent.Location = New System.Drawing.Point(330, 37)
        Me.Label_Kontrahent.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Kontrahent.Name = "Label_Kontrahent"
        Me.Label_Kontrahent.Size = New System.Drawing.Size(246, 49)
        Me.Label_Kontrahent.TabIndex = 15
        Me.Label_Kontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_Wyslana_ODP
        '
        Me.TextBox_Wyslana_ODP.Location = New System.Drawing.Point(369, 107)
        Me.TextBox_Wyslana_ODP.Multiline = True
        Me.TextBox_Wyslana_ODP.Name = "TextBox_Wyslana_ODP"
        Me.TextBox_Wyslana_ODP.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Wyslana_ODP.Size = New System.Drawing.Size(207, 87)
        Me.TextBox_Wyslana_ODP.TabIndex = 16
        '
        'Form_Powiadomienia_SMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 435)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(620, 469)
        Me.Name = "Form_Powiadomienia_SMS"
        Me.Text = "Powiadomienia SMS"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGV_Pytania, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Wiadomosc_SMS.ResumeLayout(False)
        Me.Panel_Wiadomosc_SMS.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents DGV_Pytania As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DGV_Pytanie_W As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Pytania_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pytania_TELEFON As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pytania_RT As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Pytania_Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pytania_PYTANIE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pytania_R As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Pytania_W As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Pytania_ODPOWIEDZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pytania_Kontrahent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pytania_KNTID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel_Wiadomosc_SMS As System.Windows.Forms.Panel
    Friend WithEvents Button_Oznacz_Wyslane As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Rozpoznano_Pytanie As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Wyslij_Odp As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Wyslano_ODP As System.Windows.Forms.CheckBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label_Pytanie As System.Windows.Forms.Label
    Friend WithEvents Label_Data_SMSa As System.Windows.Forms.Label
    Friend WithEvents Label_nr_Telefonu As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_Wiadomosc_SMS As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSL_Wiadomosc_SMS As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_O As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_K As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_W As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_C As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSL_Status1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSL_Status2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox_Wyslana_ODP As System.Windows.Forms.TextBox
    Friend WithEvents Label_Kontrahent As System.Windows.Forms.Label
End Class
