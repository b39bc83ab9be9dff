Partial Class DPD_WebForm
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DPD_WebForm))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TextBox_Paketverfolgung = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.panBrowser = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Such_Button3 = New System.Windows.Forms.Button()
        Me.Lieferscheinnumer_Label = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.Lieferscheinnummer_Textbox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Paketscheinnummer_Label = New System.Windows.Forms.Label()
        Me.Such_Button2 = New System.Windows.Forms.Button()
        Me.Rechnungsnummer_Label = New System.Windows.Forms.Label()
        Me.Paketscheinnummer_TextBox = New System.Windows.Forms.TextBox()
        Me.Rechnungsnummer_Textbox = New System.Windows.Forms.TextBox()
        Me.Such_Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Paket_Info_Label = New System.Windows.Forms.Label()
        Me.Empfängeradresse_Label = New System.Windows.Forms.Label()
        Me.Mandant_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Paketscheinnumern_Label = New System.Windows.Forms.Label()
        Me.Paketscheinnummern_ComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Ort_TextBox = New System.Windows.Forms.TextBox()
        Me.vonDatum_TextBox = New System.Windows.Forms.TextBox()
        Me.bisDatum_TextBox = New System.Windows.Forms.TextBox()
        Me.Listennummer_TextBox = New System.Windows.Forms.TextBox()
        Me.vonDatum_Label = New System.Windows.Forms.Label()
        Me.bisDatum_Label = New System.Windows.Forms.Label()
        Me.Listennummer_Label = New System.Windows.Forms.Label()
        Me.Beispiel_Label1 = New System.Windows.Forms.Label()
        Me.Seek_TextBox = New System.Windows.Forms.TextBox()
        Me.Seek_ComboBox = New System.Windows.Forms.ComboBox()
        Me.Land_TextBox = New System.Windows.Forms.TextBox()
        Me.Land_Label = New System.Windows.Forms.Label()
        Me.Plz_Textbox = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Combo_Mandant = New System.Windows.Forms.ComboBox()
        Me.Label_Mandant = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AnfangswerteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatengridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpaltenbreitenSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateiFürSpaltenbreitenLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgrammBeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Zoom_Label = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Mandant_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(14, 77)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(991, 401)
        Me.DataGridView1.TabIndex = 52
        '
        'TextBox_Paketverfolgung
        '
        Me.TextBox_Paketverfolgung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Paketverfolgung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Paketverfolgung.Location = New System.Drawing.Point(23, 39)
        Me.TextBox_Paketverfolgung.MaxLength = 255
        Me.TextBox_Paketverfolgung.Name = "TextBox_Paketverfolgung"
        Me.TextBox_Paketverfolgung.Size = New System.Drawing.Size(752, 22)
        Me.TextBox_Paketverfolgung.TabIndex = 699
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Firebrick
        Me.Button2.Location = New System.Drawing.Point(781, 39)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.TabIndex = 657
        Me.Button2.Text = "Seite aufrufen"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.panBrowser)
        Me.Panel1.Location = New System.Drawing.Point(110, 158)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(159, 36)
        Me.Panel1.TabIndex = 658
        Me.Panel1.Visible = False
        '
        'panBrowser
        '
        Me.panBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panBrowser.Location = New System.Drawing.Point(7, 3)
        Me.panBrowser.Name = "panBrowser"
        Me.panBrowser.Size = New System.Drawing.Size(142, 28)
        Me.panBrowser.TabIndex = 658
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox3.Controls.Add(Me.Such_Button3)
        Me.GroupBox3.Controls.Add(Me.Lieferscheinnumer_Label)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.List2)
        Me.GroupBox3.Controls.Add(Me.Lieferscheinnummer_Textbox)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Paketscheinnummer_Label)
        Me.GroupBox3.Controls.Add(Me.Such_Button2)
        Me.GroupBox3.Controls.Add(Me.Rechnungsnummer_Label)
        Me.GroupBox3.Controls.Add(Me.Paketscheinnummer_TextBox)
        Me.GroupBox3.Controls.Add(Me.Rechnungsnummer_Textbox)
        Me.GroupBox3.Controls.Add(Me.Such_Button1)
        Me.GroupBox3.Location = New System.Drawing.Point(731, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(279, 200)
        Me.GroupBox3.TabIndex = 651
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Suche in allen Mandanten"
        '
        'Such_Button3
        '
        Me.Such_Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Such_Button3.BackColor = System.Drawing.Color.White
        Me.Such_Button3.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Such_Button3.ForeColor = System.Drawing.Color.Firebrick
        Me.Such_Button3.Location = New System.Drawing.Point(242, 65)
        Me.Such_Button3.Name = "Such_Button3"
        Me.Such_Button3.Size = New System.Drawing.Size(31, 20)
        Me.Such_Button3.TabIndex = 703
        Me.Such_Button3.Text = "..."
        Me.Such_Button3.UseVisualStyleBackColor = False
        '
        'Lieferscheinnumer_Label
        '
        Me.Lieferscheinnumer_Label.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lieferscheinnumer_Label.Location = New System.Drawing.Point(7, 16)
        Me.Lieferscheinnumer_Label.Name = "Lieferscheinnumer_Label"
        Me.Lieferscheinnumer_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lieferscheinnumer_Label.Size = New System.Drawing.Size(126, 20)
        Me.Lieferscheinnumer_Label.TabIndex = 693
        Me.Lieferscheinnumer_Label.Text = "Lieferscheinnummer:"
        Me.Lieferscheinnumer_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 22)
        Me.Label2.TabIndex = 702
        Me.Label2.Text = "PFinder "
        Me.Label2.Visible = False
        '
        'List2
        '
        Me.List2.FormattingEnabled = True
        Me.List2.Location = New System.Drawing.Point(230, 135)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(39, 17)
        Me.List2.TabIndex = 680
        Me.List2.Visible = False
        '
        'Lieferscheinnummer_Textbox
        '
        Me.Lieferscheinnummer_Textbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lieferscheinnummer_Textbox.Location = New System.Drawing.Point(139, 19)
        Me.Lieferscheinnummer_Textbox.MaxLength = 0
        Me.Lieferscheinnummer_Textbox.Name = "Lieferscheinnummer_Textbox"
        Me.Lieferscheinnummer_Textbox.Size = New System.Drawing.Size(100, 20)
        Me.Lieferscheinnummer_Textbox.TabIndex = 695
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 22)
        Me.Label1.TabIndex = 701
        Me.Label1.Text = "PFinder (Testversion)"
        '
        'Paketscheinnummer_Label
        '
        Me.Paketscheinnummer_Label.AutoSize = True
        Me.Paketscheinnummer_Label.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Paketscheinnummer_Label.Location = New System.Drawing.Point(13, 68)
        Me.Paketscheinnummer_Label.Name = "Paketscheinnummer_Label"
        Me.Paketscheinnummer_Label.Size = New System.Drawing.Size(120, 15)
        Me.Paketscheinnummer_Label.TabIndex = 697
        Me.Paketscheinnummer_Label.Text = "Paketscheinnummer:"
        '
        'Such_Button2
        '
        Me.Such_Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Such_Button2.BackColor = System.Drawing.Color.White
        Me.Such_Button2.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Such_Button2.ForeColor = System.Drawing.Color.Firebrick
        Me.Such_Button2.Location = New System.Drawing.Point(242, 42)
        Me.Such_Button2.Name = "Such_Button2"
        Me.Such_Button2.Size = New System.Drawing.Size(31, 20)
        Me.Such_Button2.TabIndex = 702
        Me.Such_Button2.Text = "..."
        Me.Such_Button2.UseVisualStyleBackColor = False
        '
        'Rechnungsnummer_Label
        '
        Me.Rechnungsnummer_Label.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rechnungsnummer_Label.Location = New System.Drawing.Point(9, 39)
        Me.Rechnungsnummer_Label.Name = "Rechnungsnummer_Label"
        Me.Rechnungsnummer_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Rechnungsnummer_Label.Size = New System.Drawing.Size(124, 20)
        Me.Rechnungsnummer_Label.TabIndex = 696
        Me.Rechnungsnummer_Label.Text = "Rechnungsnummer:"
        Me.Rechnungsnummer_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Paketscheinnummer_TextBox
        '
        Me.Paketscheinnummer_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Paketscheinnummer_TextBox.Location = New System.Drawing.Point(139, 65)
        Me.Paketscheinnummer_TextBox.MaxLength = 0
        Me.Paketscheinnummer_TextBox.Name = "Paketscheinnummer_TextBox"
        Me.Paketscheinnummer_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.Paketscheinnummer_TextBox.TabIndex = 697
        '
        'Rechnungsnummer_Textbox
        '
        Me.Rechnungsnummer_Textbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rechnungsnummer_Textbox.Location = New System.Drawing.Point(139, 42)
        Me.Rechnungsnummer_Textbox.MaxLength = 0
        Me.Rechnungsnummer_Textbox.Name = "Rechnungsnummer_Textbox"
        Me.Rechnungsnummer_Textbox.Size = New System.Drawing.Size(100, 20)
        Me.Rechnungsnummer_Textbox.TabIndex = 696
        '
        'Such_Button1
        '
        Me.Such_Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Such_Button1.BackColor = System.Drawing.Color.White
        Me.Such_Button1.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Such_Button1.ForeColor = System.Drawing.Color.Firebrick
        Me.Such_Button1.Location = New System.Drawing.Point(242, 19)
        Me.Such_Button1.Name = "Such_Button1"
        Me.Such_Button1.Size = New System.Drawing.Size(31, 20)
        Me.Such_Button1.TabIndex = 701
        Me.Such_Button1.Text = "..."
        Me.Such_Button1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.Paket_Info_Label)
        Me.GroupBox1.Controls.Add(Me.Empfängeradresse_Label)
        Me.GroupBox1.Controls.Add(Me.Mandant_PictureBox)
        Me.GroupBox1.Controls.Add(Me.Paketscheinnumern_Label)
        Me.GroupBox1.Controls.Add(Me.Paketscheinnummern_ComboBox)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 200)
        Me.GroupBox1.TabIndex = 600
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ausgewählter Auftrag (Empfänger/Paket-Info/Listennummer)"
        '
        'Paket_Info_Label
        '
        Me.Paket_Info_Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Paket_Info_Label.BackColor = System.Drawing.Color.White
        Me.Paket_Info_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paket_Info_Label.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Paket_Info_Label.Location = New System.Drawing.Point(6, 123)
        Me.Paket_Info_Label.Name = "Paket_Info_Label"
        Me.Paket_Info_Label.Size = New System.Drawing.Size(338, 40)
        Me.Paket_Info_Label.TabIndex = 654
        '
        'Empfängeradresse_Label
        '
        Me.Empfängeradresse_Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Empfängeradresse_Label.BackColor = System.Drawing.Color.White
        Me.Empfängeradresse_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Empfängeradresse_Label.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Empfängeradresse_Label.Location = New System.Drawing.Point(6, 17)
        Me.Empfängeradresse_Label.Name = "Empfängeradresse_Label"
        Me.Empfängeradresse_Label.Size = New System.Drawing.Size(270, 100)
        Me.Empfängeradresse_Label.TabIndex = 510
        '
        'Mandant_PictureBox
        '
        Me.Mandant_PictureBox.BackColor = System.Drawing.Color.Transparent
        Me.Mandant_PictureBox.Location = New System.Drawing.Point(280, 17)
        Me.Mandant_PictureBox.Name = "Mandant_PictureBox"
        Me.Mandant_PictureBox.Size = New System.Drawing.Size(71, 68)
        Me.Mandant_PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Mandant_PictureBox.TabIndex = 507
        Me.Mandant_PictureBox.TabStop = False
        '
        'Paketscheinnumern_Label
        '
        Me.Paketscheinnumern_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Paketscheinnumern_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Paketscheinnumern_Label.Location = New System.Drawing.Point(9, 169)
        Me.Paketscheinnumern_Label.Name = "Paketscheinnumern_Label"
        Me.Paketscheinnumern_Label.Size = New System.Drawing.Size(151, 20)
        Me.Paketscheinnumern_Label.TabIndex = 660
        Me.Paketscheinnumern_Label.Text = "Paketscheinnummern:"
        Me.Paketscheinnumern_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Paketscheinnummern_ComboBox
        '
        Me.Paketscheinnummern_ComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Paketscheinnummern_ComboBox.BackColor = System.Drawing.Color.White
        Me.Paketscheinnummern_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Paketscheinnummern_ComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Paketscheinnummern_ComboBox.FormattingEnabled = True
        Me.Paketscheinnummern_ComboBox.Location = New System.Drawing.Point(165, 167)
        Me.Paketscheinnummern_ComboBox.Name = "Paketscheinnummern_ComboBox"
        Me.Paketscheinnummern_ComboBox.Size = New System.Drawing.Size(182, 24)
        Me.Paketscheinnummern_ComboBox.TabIndex = 659
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Controls.Add(Me.Ort_TextBox)
        Me.GroupBox2.Controls.Add(Me.vonDatum_TextBox)
        Me.GroupBox2.Controls.Add(Me.bisDatum_TextBox)
        Me.GroupBox2.Controls.Add(Me.Listennummer_TextBox)
        Me.GroupBox2.Controls.Add(Me.vonDatum_Label)
        Me.GroupBox2.Controls.Add(Me.bisDatum_Label)
        Me.GroupBox2.Controls.Add(Me.Listennummer_Label)
        Me.GroupBox2.Controls.Add(Me.Beispiel_Label1)
        Me.GroupBox2.Controls.Add(Me.Seek_TextBox)
        Me.GroupBox2.Controls.Add(Me.Seek_ComboBox)
        Me.GroupBox2.Controls.Add(Me.Land_TextBox)
        Me.GroupBox2.Controls.Add(Me.Land_Label)
        Me.GroupBox2.Controls.Add(Me.Plz_Textbox)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(367, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(358, 200)
        Me.GroupBox2.TabIndex = 650
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Suche im ausgewählten Mandanten"
        '
        'Ort_TextBox
        '
        Me.Ort_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ort_TextBox.Location = New System.Drawing.Point(233, 92)
        Me.Ort_TextBox.MaxLength = 0
        Me.Ort_TextBox.Name = "Ort_TextBox"
        Me.Ort_TextBox.Size = New System.Drawing.Size(114, 20)
        Me.Ort_TextBox.TabIndex = 691
        '
        'vonDatum_TextBox
        '
        Me.vonDatum_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vonDatum_TextBox.Location = New System.Drawing.Point(110, 31)
        Me.vonDatum_TextBox.MaxLength = 10
        Me.vonDatum_TextBox.Name = "vonDatum_TextBox"
        Me.vonDatum_TextBox.Size = New System.Drawing.Size(83, 20)
        Me.vonDatum_TextBox.TabIndex = 687
        '
        'bisDatum_TextBox
        '
        Me.bisDatum_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bisDatum_TextBox.Location = New System.Drawing.Point(110, 57)
        Me.bisDatum_TextBox.MaxLength = 10
        Me.bisDatum_TextBox.Name = "bisDatum_TextBox"
        Me.bisDatum_TextBox.Size = New System.Drawing.Size(85, 20)
        Me.bisDatum_TextBox.TabIndex = 688
        '
        'Listennummer_TextBox
        '
        Me.Listennummer_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Listennummer_TextBox.Location = New System.Drawing.Point(110, 116)
        Me.Listennummer_TextBox.MaxLength = 0
        Me.Listennummer_TextBox.Name = "Listennummer_TextBox"
        Me.Listennummer_TextBox.Size = New System.Drawing.Size(94, 20)
        Me.Listennummer_TextBox.TabIndex = 692
        '
        'vonDatum_Label
        '
        Me.vonDatum_Label.AutoSize = True
        Me.vonDatum_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vonDatum_Label.Location = New System.Drawing.Point(46, 34)
        Me.vonDatum_Label.Name = "vonDatum_Label"
        Me.vonDatum_Label.Size = New System.Drawing.Size(62, 13)
        Me.vonDatum_Label.TabIndex = 681
        Me.vonDatum_Label.Text = "von Datum:"
        '
        'bisDatum_Label
        '
        Me.bisDatum_Label.AutoSize = True
        Me.bisDatum_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bisDatum_Label.Location = New System.Drawing.Point(48, 60)
        Me.bisDatum_Label.Name = "bisDatum_Label"
        Me.bisDatum_Label.Size = New System.Drawing.Size(57, 13)
        Me.bisDatum_Label.TabIndex = 682
        Me.bisDatum_Label.Text = "bis Datum:"
        '
        'Listennummer_Label
        '
        Me.Listennummer_Label.AutoSize = True
        Me.Listennummer_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Listennummer_Label.Location = New System.Drawing.Point(31, 116)
        Me.Listennummer_Label.Name = "Listennummer_Label"
        Me.Listennummer_Label.Size = New System.Drawing.Size(75, 13)
        Me.Listennummer_Label.TabIndex = 683
        Me.Listennummer_Label.Text = "Listennummer:"
        '
        'Beispiel_Label1
        '
        Me.Beispiel_Label1.AutoSize = True
        Me.Beispiel_Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Beispiel_Label1.Location = New System.Drawing.Point(243, 135)
        Me.Beispiel_Label1.Name = "Beispiel_Label1"
        Me.Beispiel_Label1.Size = New System.Drawing.Size(99, 16)
        Me.Beispiel_Label1.TabIndex = 694
        Me.Beispiel_Label1.Text = "(auch %ABC%)"
        '
        'Seek_TextBox
        '
        Me.Seek_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Seek_TextBox.Location = New System.Drawing.Point(210, 157)
        Me.Seek_TextBox.MaxLength = 0
        Me.Seek_TextBox.Name = "Seek_TextBox"
        Me.Seek_TextBox.Size = New System.Drawing.Size(132, 20)
        Me.Seek_TextBox.TabIndex = 694
        '
        'Seek_ComboBox
        '
        Me.Seek_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Seek_ComboBox.FormattingEnabled = True
        Me.Seek_ComboBox.Location = New System.Drawing.Point(7, 156)
        Me.Seek_ComboBox.Name = "Seek_ComboBox"
        Me.Seek_ComboBox.Size = New System.Drawing.Size(197, 21)
        Me.Seek_ComboBox.TabIndex = 693
        '
        'Land_TextBox
        '
        Me.Land_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Land_TextBox.Location = New System.Drawing.Point(110, 92)
        Me.Land_TextBox.MaxLength = 0
        Me.Land_TextBox.Name = "Land_TextBox"
        Me.Land_TextBox.Size = New System.Drawing.Size(41, 20)
        Me.Land_TextBox.TabIndex = 689
        '
        'Land_Label
        '
        Me.Land_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Land_Label.Location = New System.Drawing.Point(4, 91)
        Me.Land_Label.Name = "Land_Label"
        Me.Land_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Land_Label.Size = New System.Drawing.Size(104, 20)
        Me.Land_Label.TabIndex = 691
        Me.Land_Label.Text = "Land/Plz./Ort:"
        Me.Land_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Plz_Textbox
        '
        Me.Plz_Textbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plz_Textbox.Location = New System.Drawing.Point(157, 92)
        Me.Plz_Textbox.MaxLength = 0
        Me.Plz_Textbox.Name = "Plz_Textbox"
        Me.Plz_Textbox.Size = New System.Drawing.Size(70, 20)
        Me.Plz_Textbox.TabIndex = 690
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Firebrick
        Me.Button1.Location = New System.Drawing.Point(781, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(155, 25)
        Me.Button1.TabIndex = 700
        Me.Button1.Text = "Alle Aufträge des Mandanten"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Combo_Mandant
        '
        Me.Combo_Mandant.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Combo_Mandant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Mandant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_Mandant.FormattingEnabled = True
        Me.Combo_Mandant.Location = New System.Drawing.Point(98, 9)
        Me.Combo_Mandant.Name = "Combo_Mandant"
        Me.Combo_Mandant.Size = New System.Drawing.Size(677, 24)
        Me.Combo_Mandant.TabIndex = 698
        '
        'Label_Mandant
        '
        Me.Label_Mandant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Mandant.Location = New System.Drawing.Point(22, 9)
        Me.Label_Mandant.Name = "Label_Mandant"
        Me.Label_Mandant.Size = New System.Drawing.Size(70, 20)
        Me.Label_Mandant.TabIndex = 679
        Me.Label_Mandant.Text = "Mandant:"
        Me.Label_Mandant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnfangswerteToolStripMenuItem, Me.DatengridToolStripMenuItem, Me.ProgrammBeendenToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1023, 24)
        Me.MenuStrip1.TabIndex = 659
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AnfangswerteToolStripMenuItem
        '
        Me.AnfangswerteToolStripMenuItem.Name = "AnfangswerteToolStripMenuItem"
        Me.AnfangswerteToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.AnfangswerteToolStripMenuItem.Text = "Anfangswerte"
        '
        'DatengridToolStripMenuItem
        '
        Me.DatengridToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpaltenbreitenSpeichernToolStripMenuItem, Me.DateiFürSpaltenbreitenLöschenToolStripMenuItem})
        Me.DatengridToolStripMenuItem.Name = "DatengridToolStripMenuItem"
        Me.DatengridToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.DatengridToolStripMenuItem.Text = "Datengrid"
        '
        'SpaltenbreitenSpeichernToolStripMenuItem
        '
        Me.SpaltenbreitenSpeichernToolStripMenuItem.Name = "SpaltenbreitenSpeichernToolStripMenuItem"
        Me.SpaltenbreitenSpeichernToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.SpaltenbreitenSpeichernToolStripMenuItem.Text = "Spaltenbreiten speichern"
        '
        'DateiFürSpaltenbreitenLöschenToolStripMenuItem
        '
        Me.DateiFürSpaltenbreitenLöschenToolStripMenuItem.Name = "DateiFürSpaltenbreitenLöschenToolStripMenuItem"
        Me.DateiFürSpaltenbreitenLöschenToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.DateiFürSpaltenbreitenLöschenToolStripMenuItem.Text = "Datei für Spaltenbreiten löschen"
        '
        'ProgrammBeendenToolStripMenuItem
        '
        Me.ProgrammBeendenToolStripMenuItem.Name = "ProgrammBeendenToolStripMenuItem"
        Me.ProgrammBeendenToolStripMenuItem.Size = New System.Drawing.Size(125, 20)
        Me.ProgrammBeendenToolStripMenuItem.Text = "Programm beenden"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60000
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Zoom_Label)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.DataGridView1)
        Me.Panel2.Controls.Add(Me.TextBox_Paketverfolgung)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Combo_Mandant)
        Me.Panel2.Controls.Add(Me.Label_Mandant)
        Me.Panel2.Location = New System.Drawing.Point(2, 253)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1018, 492)
        Me.Panel2.TabIndex = 701
        '
        'Zoom_Label
        '
        Me.Zoom_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Zoom_Label.AutoSize = True
        Me.Zoom_Label.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zoom_Label.Location = New System.Drawing.Point(947, 47)
        Me.Zoom_Label.Name = "Zoom_Label"
        Me.Zoom_Label.Size = New System.Drawing.Size(41, 15)
        Me.Zoom_Label.TabIndex = 701
        Me.Zoom_Label.Text = "Zoom:"
        Me.Zoom_Label.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Location = New System.Drawing.Point(2, 33)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1018, 214)
        Me.Panel3.TabIndex = 703
        '
        'DPD_WebForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1023, 751)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DPD_WebForm"
        Me.Text = "Paketverfolgung"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Mandant_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
