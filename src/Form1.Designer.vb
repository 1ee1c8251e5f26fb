<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_Trennen = New System.Windows.Forms.Button()
        Me.btn_Verbinden = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cb_COMPort = New System.Windows.Forms.ComboBox()
        Me.cb_Adresse = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btn_Kanal12 = New System.Windows.Forms.Button()
        Me.btn_Kanal11 = New System.Windows.Forms.Button()
        Me.btn_Kanal10 = New System.Windows.Forms.Button()
        Me.btn_Kanal9 = New System.Windows.Forms.Button()
        Me.btn_Kanal8 = New System.Windows.Forms.Button()
        Me.btn_Kanal7 = New System.Windows.Forms.Button()
        Me.btn_Kanal6 = New System.Windows.Forms.Button()
        Me.btn_Kanal5 = New System.Windows.Forms.Button()
        Me.btn_Kanal4 = New System.Windows.Forms.Button()
        Me.btn_Kanal3 = New System.Windows.Forms.Button()
        Me.btn_Kanal2 = New System.Windows.Forms.Button()
        Me.btn_Kanal1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tb_neuerWert = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbl_Aktueller_Wert = New System.Windows.Forms.Label()
        Me.btn_Wert_ueberschreiben = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_gewaehlter_Kanal = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_Bezeichnung = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_Einstellbereich = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_Standard = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_Schrittgroesse = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tb_Messwert_Kanal11 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tb_Messwert_Kanal8 = New System.Windows.Forms.TextBox()
        Me.tb_Messwert_Kanal10 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tb_Messwert_Kanal7 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tb_Messwert_Kanal6 = New System.Windows.Forms.TextBox()
        Me.tb_Messwert_Kanal3 = New System.Windows.Forms.TextBox()
        Me.tb_Messwert_Kanal2 = New System.Windows.Forms.TextBox()
        Me.tb_Messwert_Kanal1 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btn_Log_speichern = New System.Windows.Forms.Button()
        Me.btn_Log_loeschen = New System.Windows.Forms.Button()
        Me.tb_Log = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btn_Werkseinstellung = New System.Windows.Forms.Button()
        Me.btn_Uhrzeit = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cb_Adresse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn_Trennen)
        Me.GroupBox1.Controls.Add(Me.btn_Verbinden)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cb_COMPort)
        Me.GroupBox1.Controls.Add(Me.cb_Adresse)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(289, 62)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Verbindung"
        '
        'btn_Trennen
        '
        Me.btn_Trennen.Location = New System.Drawing.Point(203, 35)
        Me.btn_Trennen.Name = "btn_Trennen"
        Me.btn_Trennen.Size = New System.Drawing.Size(75, 23)
        Me.btn_Trennen.TabIndex = 4
        Me.btn_Trennen.TabStop = False
        Me.btn_Trennen.Text = "Trennen"
        Me.btn_Trennen.UseVisualStyleBackColor = True
        '
        'btn_Verbinden
        '
        Me.btn_Verbinden.Location = New System.Drawing.Point(203, 11)
        Me.btn_Verbinden.Name = "btn_Verbinden"
        Me.btn_Verbinden.Size = New System.Drawing.Size(75, 23)
        Me.btn_Verbinden.TabIndex = 3
        Me.btn_Verbinden.TabStop = False
        Me.btn_Verbinden.Text = "Verbinden"
        Me.btn_Verbinden.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(73, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "COM-Port"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Adresse"
        '
        'cb_COMPort
        '
        Me.cb_COMPort.FormattingEnabled = True
        Me.cb_COMPort.Location = New System.Drawing.Point(76, 35)
        Me.cb_COMPort.Name = "cb_COMPort"
        Me.cb_COMPort.Size = New System.Drawing.Size(121, 21)
        Me.cb_COMPort.TabIndex = 1
        Me.cb_COMPort.TabStop = False
        '
        'cb_Adresse
        '
        Me.cb_Adresse.Location = New System.Drawing.Point(16, 35)
        Me.cb_Adresse.Maximum = New Decimal(New Integer() {34, 0, 0, 0})
        Me.cb_Adresse.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.cb_Adresse.Name = "cb_Adresse"
        Me.cb_Adresse.Size = New System.Drawing.Size(38, 20)
        Me.cb_Adresse.TabIndex = 0
        Me.cb_Adresse.TabStop = False
        Me.cb_Adresse.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btn_Kanal12)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal11)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal10)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal9)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal8)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal7)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal6)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal5)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal4)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal3)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal2)
        Me.GroupBox2.Controls.Add(Me.btn_Kanal1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(105, 370)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Kanalauswahl"
        '
        'btn_Kanal12
        '
        Me.btn_Kanal12.Location = New System.Drawing.Point(6, 338)
        Me.btn_Kanal12.Name = "btn_Kanal12"
        Me.btn_Kanal12.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal12.TabIndex = 0
        Me.btn_Kanal12.TabStop = False
        Me.btn_Kanal12.Text = "Kanal 12 [SZL]"
        Me.btn_Kanal12.UseVisualStyleBackColor = True
        '
        'btn_Kanal11
        '
        Me.btn_Kanal11.Location = New System.Drawing.Point(6, 309)
        Me.btn_Kanal11.Name = "btn_Kanal11"
        Me.btn_Kanal11.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal11.TabIndex = 0
        Me.btn_Kanal11.TabStop = False
        Me.btn_Kanal11.Text = "Kanal 11 [AER]"
        Me.btn_Kanal11.UseVisualStyleBackColor = True
        '
        'btn_Kanal10
        '
        Me.btn_Kanal10.Location = New System.Drawing.Point(6, 280)
        Me.btn_Kanal10.Name = "btn_Kanal10"
        Me.btn_Kanal10.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal10.TabIndex = 0
        Me.btn_Kanal10.TabStop = False
        Me.btn_Kanal10.Text = "Kanal 10 [ANZ]"
        Me.btn_Kanal10.UseVisualStyleBackColor = True
        '
        'btn_Kanal9
        '
        Me.btn_Kanal9.Location = New System.Drawing.Point(6, 251)
        Me.btn_Kanal9.Name = "btn_Kanal9"
        Me.btn_Kanal9.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal9.TabIndex = 0
        Me.btn_Kanal9.TabStop = False
        Me.btn_Kanal9.Text = "Kanal 9 [SFL]"
        Me.btn_Kanal9.UseVisualStyleBackColor = True
        '
        'btn_Kanal8
        '
        Me.btn_Kanal8.Location = New System.Drawing.Point(6, 222)
        Me.btn_Kanal8.Name = "btn_Kanal8"
        Me.btn_Kanal8.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal8.TabIndex = 0
        Me.btn_Kanal8.TabStop = False
        Me.btn_Kanal8.Text = "Kanal 8 [EWL]"
        Me.btn_Kanal8.UseVisualStyleBackColor = True
        '
        'btn_Kanal7
        '
        Me.btn_Kanal7.Enabled = False
        Me.btn_Kanal7.Location = New System.Drawing.Point(6, 193)
        Me.btn_Kanal7.Name = "btn_Kanal7"
        Me.btn_Kanal7.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal7.TabIndex = 0
        Me.btn_Kanal7.TabStop = False
        Me.btn_Kanal7.Text = "Kanal 7 [-]"
        Me.btn_Kanal7.UseVisualStyleBackColor = True
        '
        'btn_Kanal6
        '
        Me.btn_Kanal6.Enabled = False
        Me.btn_Kanal6.Location = New System.Drawing.Point(6, 164)
        Me.btn_Kanal6.Name = "btn_Kanal6"
        Me.btn_Kanal6.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal6.TabIndex = 0
        Me.btn_Kanal6.TabStop = False
        Me.btn_Kanal6.Text = "Kanal 6 [-]"
        Me.btn_Kanal6.UseVisualStyleBackColor = True
        '
        'btn_Kanal5
        '
        Me.btn_Kanal5.Enabled = False
        Me.btn_Kanal5.Location = New System.Drawing.Point(6, 135)
        Me.btn_Kanal5.Name = "btn_Kanal5"
        Me.btn_Kanal5.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal5.TabIndex = 0
        Me.btn_Kanal5.TabStop = False
        Me.btn_Kanal5.Text = "Kanal 5 [-]"
        Me.btn_Kanal5.UseVisualStyleBackColor = True
        '
        'btn_Kanal4
        '
        Me.btn_Kanal4.Location = New System.Drawing.Point(6, 106)
        Me.btn_Kanal4.Name = "btn_Kanal4"
        Me.btn_Kanal4.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal4.TabIndex = 0
        Me.btn_Kanal4.TabStop = False
        Me.btn_Kanal4.Text = "Kanal 4 [MPT]"
        Me.btn_Kanal4.UseVisualStyleBackColor = True
        '
        'btn_Kanal3
        '
        Me.btn_Kanal3.Location = New System.Drawing.Point(6, 77)
        Me.btn_Kanal3.Name = "btn_Kanal3"
        Me.btn_Kanal3.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal3.TabIndex = 0
        Me.btn_Kanal3.TabStop = False
        Me.btn_Kanal3.Text = "Kanal 3 [Re]"
        Me.btn_Kanal3.UseVisualStyleBackColor = True
        '
        'btn_Kanal2
        '
        Me.btn_Kanal2.Location = New System.Drawing.Point(6, 48)
        Me.btn_Kanal2.Name = "btn_Kanal2"
        Me.btn_Kanal2.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal2.TabIndex = 0
        Me.btn_Kanal2.TabStop = False
        Me.btn_Kanal2.Text = "Kanal 2 [Ce]"
        Me.btn_Kanal2.UseVisualStyleBackColor = True
        '
        'btn_Kanal1
        '
        Me.btn_Kanal1.Location = New System.Drawing.Point(6, 19)
        Me.btn_Kanal1.Name = "btn_Kanal1"
        Me.btn_Kanal1.Size = New System.Drawing.Size(93, 23)
        Me.btn_Kanal1.TabIndex = 0
        Me.btn_Kanal1.TabStop = False
        Me.btn_Kanal1.Text = "Kanal 1 [Zan]"
        Me.btn_Kanal1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Controls.Add(Me.tb_neuerWert)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.lbl_Aktueller_Wert)
        Me.GroupBox3.Controls.Add(Me.btn_Wert_ueberschreiben)
        Me.GroupBox3.Location = New System.Drawing.Point(123, 273)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(178, 100)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Parametrierung"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.schloss
        Me.PictureBox1.Location = New System.Drawing.Point(130, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 45)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'tb_neuerWert
        '
        Me.tb_neuerWert.Location = New System.Drawing.Point(80, 39)
        Me.tb_neuerWert.Name = "tb_neuerWert"
        Me.tb_neuerWert.Size = New System.Drawing.Size(43, 20)
        Me.tb_neuerWert.TabIndex = 4
        Me.tb_neuerWert.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Neuer Wert: "
        '
        'lbl_Aktueller_Wert
        '
        Me.lbl_Aktueller_Wert.AutoSize = True
        Me.lbl_Aktueller_Wert.Location = New System.Drawing.Point(6, 22)
        Me.lbl_Aktueller_Wert.Name = "lbl_Aktueller_Wert"
        Me.lbl_Aktueller_Wert.Size = New System.Drawing.Size(80, 13)
        Me.lbl_Aktueller_Wert.TabIndex = 2
        Me.lbl_Aktueller_Wert.Text = "Aktueller Wert: "
        '
        'btn_Wert_ueberschreiben
        '
        Me.btn_Wert_ueberschreiben.Location = New System.Drawing.Point(9, 71)
        Me.btn_Wert_ueberschreiben.Name = "btn_Wert_ueberschreiben"
        Me.btn_Wert_ueberschreiben.Size = New System.Drawing.Size(156, 23)
        Me.btn_Wert_ueberschreiben.TabIndex = 1
        Me.btn_Wert_ueberschreiben.TabStop = False
        Me.btn_Wert_ueberschreiben.Text = "Aktuellen Wert überschreiben"
        Me.btn_Wert_ueberschreiben.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox4.Location = New System.Drawing.Point(123, 80)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(178, 187)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Kanalbeschreibung"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_gewaehlter_Kanal)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_Bezeichnung)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label7)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_Einstellbereich)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label9)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_Standard)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label11)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_Schrittgroesse)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(172, 168)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Gewählter Kanal"
        '
        'lbl_gewaehlter_Kanal
        '
        Me.lbl_gewaehlter_Kanal.AutoSize = True
        Me.lbl_gewaehlter_Kanal.Location = New System.Drawing.Point(3, 13)
        Me.lbl_gewaehlter_Kanal.Name = "lbl_gewaehlter_Kanal"
        Me.lbl_gewaehlter_Kanal.Size = New System.Drawing.Size(44, 13)
        Me.lbl_gewaehlter_Kanal.TabIndex = 1
        Me.lbl_gewaehlter_Kanal.Text = "Kanal X"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Bezeichnung"
        '
        'lbl_Bezeichnung
        '
        Me.lbl_Bezeichnung.AutoSize = True
        Me.lbl_Bezeichnung.Location = New System.Drawing.Point(3, 39)
        Me.lbl_Bezeichnung.Name = "lbl_Bezeichnung"
        Me.lbl_Bezeichnung.Size = New System.Drawing.Size(163, 52)
        Me.lbl_Bezeichnung.TabIndex = 3
        Me.lbl_Bezeichnung.Text = "Ansprechwert der Isolationsmessung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(passives Verfahren, S" & _
            "chwellwert" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Uan [V])"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Einstellbereich"
        '
        'lbl_Einstellbereich
        '
        Me.lbl_Einstellbereich.AutoSize = True
        Me.lbl_Einstellbereich.Location = New System.Drawing.Point(3, 104)
        Me.lbl_Einstellbereich.Name = "lbl_Einstellbereich"
        Me.lbl_Einstellbereich.Size = New System.Drawing.Size(75, 13)
        Me.lbl_Einstellbereich.TabIndex = 5
        Me.lbl_Einstellbereich.Text = "Einstellbereich"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 117)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Standard"
        '
        'lbl_Standard
        '
        Me.lbl_Standard.AutoSize = True
        Me.lbl_Standard.Location = New System.Drawing.Point(3, 130)
        Me.lbl_Standard.Name = "lbl_Standard"
        Me.lbl_Standard.Size = New System.Drawing.Size(50, 13)
        Me.lbl_Standard.TabIndex = 7
        Me.lbl_Standard.Text = "Standard"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 143)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Schrittgröße"
        '
        'lbl_Schrittgroesse
        '
        Me.lbl_Schrittgroesse.AutoSize = True
        Me.lbl_Schrittgroesse.Location = New System.Drawing.Point(172, 0)
        Me.lbl_Schrittgroesse.Name = "lbl_Schrittgroesse"
        Me.lbl_Schrittgroesse.Size = New System.Drawing.Size(64, 13)
        Me.lbl_Schrittgroesse.TabIndex = 9
        Me.lbl_Schrittgroesse.Text = "Schrittgröße"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.tb_Messwert_Kanal11)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.tb_Messwert_Kanal8)
        Me.GroupBox5.Controls.Add(Me.tb_Messwert_Kanal10)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.tb_Messwert_Kanal7)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.tb_Messwert_Kanal6)
        Me.GroupBox5.Controls.Add(Me.tb_Messwert_Kanal3)
        Me.GroupBox5.Controls.Add(Me.tb_Messwert_Kanal2)
        Me.GroupBox5.Controls.Add(Me.tb_Messwert_Kanal1)
        Me.GroupBox5.Location = New System.Drawing.Point(307, 80)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(255, 187)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Messwerte "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(130, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Temperatur L"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Temperatur N"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(130, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "U N-PE"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Gerätefehler"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(130, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Ce to Set "
        '
        'tb_Messwert_Kanal11
        '
        Me.tb_Messwert_Kanal11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Messwert_Kanal11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Messwert_Kanal11.Location = New System.Drawing.Point(133, 145)
        Me.tb_Messwert_Kanal11.Name = "tb_Messwert_Kanal11"
        Me.tb_Messwert_Kanal11.ReadOnly = True
        Me.tb_Messwert_Kanal11.Size = New System.Drawing.Size(100, 22)
        Me.tb_Messwert_Kanal11.TabIndex = 0
        Me.tb_Messwert_Kanal11.TabStop = False
        Me.tb_Messwert_Kanal11.Text = "-"
        Me.tb_Messwert_Kanal11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(131, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Ce-Anlage "
        '
        'tb_Messwert_Kanal8
        '
        Me.tb_Messwert_Kanal8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Messwert_Kanal8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Messwert_Kanal8.Location = New System.Drawing.Point(133, 30)
        Me.tb_Messwert_Kanal8.Name = "tb_Messwert_Kanal8"
        Me.tb_Messwert_Kanal8.ReadOnly = True
        Me.tb_Messwert_Kanal8.Size = New System.Drawing.Size(100, 22)
        Me.tb_Messwert_Kanal8.TabIndex = 0
        Me.tb_Messwert_Kanal8.TabStop = False
        Me.tb_Messwert_Kanal8.Text = "-"
        Me.tb_Messwert_Kanal8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_Messwert_Kanal10
        '
        Me.tb_Messwert_Kanal10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Messwert_Kanal10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Messwert_Kanal10.Location = New System.Drawing.Point(25, 145)
        Me.tb_Messwert_Kanal10.Name = "tb_Messwert_Kanal10"
        Me.tb_Messwert_Kanal10.ReadOnly = True
        Me.tb_Messwert_Kanal10.Size = New System.Drawing.Size(100, 22)
        Me.tb_Messwert_Kanal10.TabIndex = 0
        Me.tb_Messwert_Kanal10.TabStop = False
        Me.tb_Messwert_Kanal10.Text = "-"
        Me.tb_Messwert_Kanal10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Re"
        '
        'tb_Messwert_Kanal7
        '
        Me.tb_Messwert_Kanal7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Messwert_Kanal7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Messwert_Kanal7.Location = New System.Drawing.Point(25, 106)
        Me.tb_Messwert_Kanal7.Name = "tb_Messwert_Kanal7"
        Me.tb_Messwert_Kanal7.ReadOnly = True
        Me.tb_Messwert_Kanal7.Size = New System.Drawing.Size(100, 22)
        Me.tb_Messwert_Kanal7.TabIndex = 0
        Me.tb_Messwert_Kanal7.TabStop = False
        Me.tb_Messwert_Kanal7.Text = "-"
        Me.tb_Messwert_Kanal7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Ze"
        '
        'tb_Messwert_Kanal6
        '
        Me.tb_Messwert_Kanal6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Messwert_Kanal6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Messwert_Kanal6.Location = New System.Drawing.Point(133, 106)
        Me.tb_Messwert_Kanal6.Name = "tb_Messwert_Kanal6"
        Me.tb_Messwert_Kanal6.ReadOnly = True
        Me.tb_Messwert_Kanal6.Size = New System.Drawing.Size(100, 22)
        Me.tb_Messwert_Kanal6.TabIndex = 0
        Me.tb_Messwert_Kanal6.TabStop = False
        Me.tb_Messwert_Kanal6.Text = "-"
        Me.tb_Messwert_Kanal6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_Messwert_Kanal3
        '
        Me.tb_Messwert_Kanal3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Messwert_Kanal3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Messwert_Kanal3.Location = New System.Drawing.Point(25, 68)
        Me.tb_Messwert_Kanal3.Name = "tb_Messwert_Kanal3"
        Me.tb_Messwert_Kanal3.ReadOnly = True
        Me.tb_Messwert_Kanal3.Size = New System.Drawing.Size(100, 22)
        Me.tb_Messwert_Kanal3.TabIndex = 0
        Me.tb_Messwert_Kanal3.TabStop = False
        Me.tb_Messwert_Kanal3.Text = "-"
        Me.tb_Messwert_Kanal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_Messwert_Kanal2
        '
        Me.tb_Messwert_Kanal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Messwert_Kanal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Messwert_Kanal2.Location = New System.Drawing.Point(133, 68)
        Me.tb_Messwert_Kanal2.Name = "tb_Messwert_Kanal2"
        Me.tb_Messwert_Kanal2.ReadOnly = True
        Me.tb_Messwert_Kanal2.Size = New System.Drawing.Size(100, 22)
        Me.tb_Messwert_Kanal2.TabIndex = 0
        Me.tb_Messwert_Kanal2.TabStop = False
        Me.tb_Messwert_Kanal2.Text = "-"
        Me.tb_Messwert_Kanal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_Messwert_Kanal1
        '
        Me.tb_Messwert_Kanal1.BackColor = System.Drawing.SystemColors.Control
        Me.tb_Messwert_Kanal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Messwert_Kanal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Messwert_Kanal1.Location = New System.Drawing.Point(25, 30)
        Me.tb_Messwert_Kanal1.Name = "tb_Messwert_Kanal1"
        Me.tb_Messwert_Kanal1.ReadOnly = True
        Me.tb_Messwert_Kanal1.Size = New System.Drawing.Size(100, 22)
        Me.tb_Messwert_Kanal1.TabIndex = 0
        Me.tb_Messwert_Kanal1.TabStop = False
        Me.tb_Messwert_Kanal1.Text = "-"
        Me.tb_Messwert_Kanal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btn_Log_speichern)
        Me.GroupBox6.Controls.Add(Me.btn_Log_loeschen)
        Me.GroupBox6.Controls.Add(Me.tb_Log)
        Me.GroupBox6.Location = New System.Drawing.Point(307, 273)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(255, 177)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Buskommunikation"
        '
        'btn_Log_speichern
        '
        Me.btn_Log_speichern.Location = New System.Drawing.Point(122, 145)
        Me.btn_Log_speichern.Name = "btn_Log_speichern"
        Me.btn_Log_speichern.Size = New System.Drawing.Size(105, 23)
        Me.btn_Log_speichern.TabIndex = 1
        Me.btn_Log_speichern.TabStop = False
        Me.btn_Log_speichern.Text = "Log speichern"
        Me.btn_Log_speichern.UseVisualStyleBackColor = True
        '
        'btn_Log_loeschen
        '
        Me.btn_Log_loeschen.Location = New System.Drawing.Point(10, 145)
        Me.btn_Log_loeschen.Name = "btn_Log_loeschen"
        Me.btn_Log_loeschen.Size = New System.Drawing.Size(105, 23)
        Me.btn_Log_loeschen.TabIndex = 1
        Me.btn_Log_loeschen.TabStop = False
        Me.btn_Log_loeschen.Text = "Log löschen"
        Me.btn_Log_loeschen.UseVisualStyleBackColor = True
        '
        'tb_Log
        '
        Me.tb_Log.BackColor = System.Drawing.Color.White
        Me.tb_Log.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_Log.Location = New System.Drawing.Point(11, 18)
        Me.tb_Log.Multiline = True
        Me.tb_Log.Name = "tb_Log"
        Me.tb_Log.ReadOnly = True
        Me.tb_Log.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_Log.Size = New System.Drawing.Size(232, 125)
        Me.tb_Log.TabIndex = 0
        Me.tb_Log.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btn_Werkseinstellung)
        Me.GroupBox7.Controls.Add(Me.btn_Uhrzeit)
        Me.GroupBox7.Location = New System.Drawing.Point(123, 379)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(178, 71)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Sonstige Funktionen"
        '
        'btn_Werkseinstellung
        '
        Me.btn_Werkseinstellung.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_Werkseinstellung.Location = New System.Drawing.Point(3, 39)
        Me.btn_Werkseinstellung.Name = "btn_Werkseinstellung"
        Me.btn_Werkseinstellung.Size = New System.Drawing.Size(172, 23)
        Me.btn_Werkseinstellung.TabIndex = 2
        Me.btn_Werkseinstellung.TabStop = False
        Me.btn_Werkseinstellung.Text = "Werkseinstellungen laden"
        Me.btn_Werkseinstellung.UseVisualStyleBackColor = True
        '
        'btn_Uhrzeit
        '
        Me.btn_Uhrzeit.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_Uhrzeit.Location = New System.Drawing.Point(3, 16)
        Me.btn_Uhrzeit.Name = "btn_Uhrzeit"
        Me.btn_Uhrzeit.Size = New System.Drawing.Size(172, 23)
        Me.btn_Uhrzeit.TabIndex = 1
        Me.btn_Uhrzeit.TabStop = False
        Me.btn_Uhrzeit.Text = "PC-Zeit an Gerät senden"
        Me.btn_Uhrzeit.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.Tag = "Parametriersperre aktiv!"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 465)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(574, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(559, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "Status: "
        '
        'ToolTip2
        '
        Me.ToolTip2.Tag = "Parametriersperre aktiv!"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(311, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(242, 70)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 487)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(590, 525)
        Me.MinimumSize = New System.Drawing.Size(590, 525)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iso1685FR-Set V2.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.cb_Adresse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Trennen As System.Windows.Forms.Button
    Friend WithEvents btn_Verbinden As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cb_COMPort As System.Windows.Forms.ComboBox
    Friend WithEvents cb_Adresse As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Kanal11 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal10 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal9 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal8 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal7 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal6 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal5 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal4 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal3 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal2 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal1 As System.Windows.Forms.Button
    Friend WithEvents btn_Kanal12 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Wert_ueberschreiben As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Log_speichern As System.Windows.Forms.Button
    Friend WithEvents btn_Log_loeschen As System.Windows.Forms.Button
    Friend WithEvents tb_Log As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_gewaehlter_Kanal As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Bezeichnung As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_Einstellbereich As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbl_Standard As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbl_Schrittgroesse As System.Windows.Forms.Label
    Friend WithEvents lbl_Aktueller_Wert As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Uhrzeit As System.Windows.Forms.Button
    Friend WithEvents tb_Messwert_Kanal1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tb_Messwert_Kanal2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tb_Messwert_Kanal11 As System.Windows.Forms.TextBox
    Friend WithEvents tb_Messwert_Kanal8 As System.Windows.Forms.TextBox
    Friend WithEvents tb_Messwert_Kanal10 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tb_Messwert_Kanal7 As System.Windows.Forms.TextBox
    Friend WithEvents tb_Messwert_Kanal6 As System.Windows.Forms.TextBox
    Friend WithEvents tb_Messwert_Kanal3 As System.Windows.Forms.TextBox
    Friend WithEvents tb_neuerWert As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btn_Werkseinstellung As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip

End Class
