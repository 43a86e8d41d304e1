Partial Class SelbeTra
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelbeTra))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.НастройкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCOMPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEn = New System.Windows.Forms.ToolStripMenuItem()
        Me.СправкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СправкаToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОПрограммеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnSaveKonfig1 = New System.Windows.Forms.Button()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.rbGallonsUK = New System.Windows.Forms.RadioButton()
        Me.rbGallonsUSA = New System.Windows.Forms.RadioButton()
        Me.rbGallons = New System.Windows.Forms.RadioButton()
        Me.rbLiters = New System.Windows.Forms.RadioButton()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.cbNumberEngineNMEA2000 = New System.Windows.Forms.ComboBox()
        Me.lbNumberEngineNMEA2000 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbIntervalOmni = New System.Windows.Forms.ComboBox()
        Me.cbSpeedOmni = New System.Windows.Forms.ComboBox()
        Me.cbReshimOmni = New System.Windows.Forms.ComboBox()
        Me.rbCAN_NMEA2000 = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbIgnorSMT = New System.Windows.Forms.CheckBox()
        Me.rbCAN_J1939 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbPodtyachka = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbTerminator = New System.Windows.Forms.CheckBox()
        Me.cbIgnorDUT = New System.Windows.Forms.CheckBox()
        Me.cbModbus = New System.Windows.Forms.CheckBox()
        Me.cbAdrrDUT = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbAdrrSKRT = New System.Windows.Forms.ComboBox()
        Me.rbKline = New System.Windows.Forms.RadioButton()
        Me.rbRS485 = New System.Windows.Forms.RadioButton()
        Me.rbRS232 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbIndikaciyaImpOut = New System.Windows.Forms.CheckBox()
        Me.cbSaveObem = New System.Windows.Forms.CheckBox()
        Me.cbOutNegativ = New System.Windows.Forms.CheckBox()
        Me.rbImpOUT = New System.Windows.Forms.RadioButton()
        Me.rbKLineOUT = New System.Windows.Forms.RadioButton()
        Me.cbUpitPodtyachkaKLine = New System.Windows.Forms.CheckBox()
        Me.cbSummObr = New System.Windows.Forms.CheckBox()
        Me.cbSummPod = New System.Windows.Forms.CheckBox()
        Me.cbInvObr = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbInvPod = New System.Windows.Forms.CheckBox()
        Me.cbNormImp = New System.Windows.Forms.ComboBox()
        Me.cbGidroUdar = New System.Windows.Forms.ComboBox()
        Me.cbTermoComp = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbKoeffTemperRash = New System.Windows.Forms.ComboBox()
        Me.cbTemperPrived = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnSaveKonfig2 = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cbKoeffDifNom = New System.Windows.Forms.ComboBox()
        Me.cbKoeffDifPeregr = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbKoeffDifXX = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cbKoeffObrNom = New System.Windows.Forms.ComboBox()
        Me.cbKoeffObrPeregr = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cbKoeffObrXX = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cbKoeffPodNom = New System.Windows.Forms.ComboBox()
        Me.cbKoeffPodPeregr = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cbKoeffPodXX = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbDifPeregryz = New System.Windows.Forms.ComboBox()
        Me.cbDifNakr = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbDifXX = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cbObrXX = New System.Windows.Forms.ComboBox()
        Me.cbObrPeregryz = New System.Windows.Forms.ComboBox()
        Me.cbObrNakr = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbPodXX = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbPodNakr = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbPodPeregryz = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.rbUserCounters2 = New System.Windows.Forms.RadioButton()
        Me.rbProdCounters = New System.Windows.Forms.RadioButton()
        Me.rbUserCounters = New System.Windows.Forms.RadioButton()
        Me.btnResetCounters = New System.Windows.Forms.Button()
        Me.lbVmeshInterfase = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.lbVmeshTime = New System.Windows.Forms.Label()
        Me.lbWorkTime = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.lbDifOtrTime = New System.Windows.Forms.Label()
        Me.lbDifNakrTime = New System.Windows.Forms.Label()
        Me.lbDifPeregrTime = New System.Windows.Forms.Label()
        Me.lbDifNomTime = New System.Windows.Forms.Label()
        Me.lbDifXXTime = New System.Windows.Forms.Label()
        Me.lbDifSummTime = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.lbDifOtr = New System.Windows.Forms.Label()
        Me.lbDifNakr = New System.Windows.Forms.Label()
        Me.lbDifPeregr = New System.Windows.Forms.Label()
        Me.lbDifNom = New System.Windows.Forms.Label()
        Me.lbDifXX = New System.Windows.Forms.Label()
        Me.lbDifSumm = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.lbObrNakrTime = New System.Windows.Forms.Label()
        Me.lbObrPeregrTime = New System.Windows.Forms.Label()
        Me.lbObrNomTime = New System.Windows.Forms.Label()
        Me.lbObrXXTime = New System.Windows.Forms.Label()
        Me.lbObrSummTime = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.lbObrNakr = New System.Windows.Forms.Label()
        Me.lbObrPeregr = New System.Windows.Forms.Label()
        Me.lbObrNom = New System.Windows.Forms.Label()
        Me.lbObrXX = New System.Windows.Forms.Label()
        Me.lbObrSumm = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.lbPodNakrTime = New System.Windows.Forms.Label()
        Me.lbPodPeregrTime = New System.Windows.Forms.Label()
        Me.lbPodNomTime = New System.Windows.Forms.Label()
        Me.lbPodXXTime = New System.Windows.Forms.Label()
        Me.lbPodSummTime = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.lbPodNakr = New System.Windows.Forms.Label()
        Me.lbPodPeregr = New System.Windows.Forms.Label()
        Me.lbPodNom = New System.Windows.Forms.Label()
        Me.lbPodXX = New System.Windows.Forms.Label()
        Me.lbPodSumm = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnObnulit = New System.Windows.Forms.Button()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.rbPerKoeff = New System.Windows.Forms.RadioButton()
        Me.rbNomKoeff = New System.Windows.Forms.RadioButton()
        Me.rbXXKoeff = New System.Windows.Forms.RadioButton()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.lbPodKoeff = New System.Windows.Forms.Label()
        Me.btnDownPodKoeff = New System.Windows.Forms.Button()
        Me.btnUpPodKoeff = New System.Windows.Forms.Button()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.lbDifKoeff = New System.Windows.Forms.Label()
        Me.btnDownDifKoeff = New System.Windows.Forms.Button()
        Me.btnUpDifKoeff = New System.Windows.Forms.Button()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.lbObrKoeff = New System.Windows.Forms.Label()
        Me.btnDownObrKoeff = New System.Windows.Forms.Button()
        Me.btnUpObrKoeff = New System.Windows.Forms.Button()
        Me.lbReshimrabotyTek = New System.Windows.Forms.Label()
        Me.btnEraseGrafiki = New System.Windows.Forms.Button()
        Me.cbObemDif = New System.Windows.Forms.CheckBox()
        Me.cbSpeedDif = New System.Windows.Forms.CheckBox()
        Me.cbSpeedObr = New System.Windows.Forms.CheckBox()
        Me.cbSpeedPod = New System.Windows.Forms.CheckBox()
        Me.lbVmeshetelstvoDat = New System.Windows.Forms.Label()
        Me.lbTemperObr = New System.Windows.Forms.Label()
        Me.lbTemperPod = New System.Windows.Forms.Label()
        Me.TChart1 = New Steema.TeeChart.TChart()
        Me.Line1 = New Steema.TeeChart.Styles.Line()
        Me.Line2 = New Steema.TeeChart.Styles.Line()
        Me.Line3 = New Steema.TeeChart.Styles.Line()
        Me.Line4 = New Steema.TeeChart.Styles.Line()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnProdactionKonfig = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.rtbTemp = New System.Windows.Forms.RichTextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.lbModel = New System.Windows.Forms.Label()
        Me.lbSerNom = New System.Windows.Forms.Label()
        Me.lbVerHard = New System.Windows.Forms.Label()
        Me.lbVerFirm = New System.Windows.Forms.Label()
        Me.lbDataKalibr = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslbStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsspsProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lbVerProt = New System.Windows.Forms.Label()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.cbReadCounters1s = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.НастройкиToolStripMenuItem, Me.СправкаToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(933, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        'НастройкиToolStripMenuItem
        Me.НастройкиToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCOMPort, Me.tsmiRu, Me.tsmiEn})
        Me.НастройкиToolStripMenuItem.Name = "НастройкиToolStripMenuItem"
        Me.НастройкиToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.НастройкиToolStripMenuItem.Text = "Настройки"
        'tsmiCOMPort
        Me.tsmiCOMPort.Name = "tsmiCOMPort"
        Me.tsmiCOMPort.Size = New System.Drawing.Size(177, 22)
        Me.tsmiCOMPort.Text = "Выбор COM порта"
        'tsmiRu
        Me.tsmiRu.Name = "tsmiRu"
        Me.tsmiRu.Size = New System.Drawing.Size(177, 22)
        Me.tsmiRu.Text = "Русский"
        'tsmiEn
        Me.tsmiEn.Name = "tsmiEn"
        Me.tsmiEn.Size = New System.Drawing.Size(177, 22)
        Me.tsmiEn.Text = "English"
        'СправкаToolStripMenuItem
        Me.СправкаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СправкаToolStripMenuItem1, Me.ОПрограммеToolStripMenuItem})
        Me.СправкаToolStripMenuItem.Name = "СправкаToolStripMenuItem"
        Me.СправкаToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.СправкаToolStripMenuItem.Text = "Справка"
        'СправкаToolStripMenuItem1
        Me.СправкаToolStripMenuItem1.Name = "СправкаToolStripMenuItem1"
        Me.СправкаToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.СправкаToolStripMenuItem1.Text = "Справка"
        'ОПрограммеToolStripMenuItem
        Me.ОПрограммеToolStripMenuItem.Name = "ОПрограммеToolStripMenuItem"
        Me.ОПрограммеToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ОПрограммеToolStripMenuItem.Text = "О программе"
        'TabControl1
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(1, 83)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(932, 445)
        Me.TabControl1.TabIndex = 1
        'TabPage5
        Me.TabPage5.Controls.Add(Me.btnSaveKonfig1)
        Me.TabPage5.Controls.Add(Me.GroupBox28)
        Me.TabPage5.Controls.Add(Me.GroupBox27)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(924, 419)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Конфигурация"
        Me.TabPage5.UseVisualStyleBackColor = True
        'btnSaveKonfig1
        Me.btnSaveKonfig1.Location = New System.Drawing.Point(610, 322)
        Me.btnSaveKonfig1.Name = "btnSaveKonfig1"
        Me.btnSaveKonfig1.Size = New System.Drawing.Size(218, 53)
        Me.btnSaveKonfig1.TabIndex = 57
        Me.btnSaveKonfig1.Text = "Сохранить конфигурацию"
        Me.btnSaveKonfig1.UseVisualStyleBackColor = True
        'GroupBox28
        Me.GroupBox28.Controls.Add(Me.GroupBox29)
        Me.GroupBox28.Controls.Add(Me.rbGallons)
        Me.GroupBox28.Controls.Add(Me.rbLiters)
        Me.GroupBox28.Location = New System.Drawing.Point(598, 6)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(262, 129)
        Me.GroupBox28.TabIndex = 56
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Система мер"
        'GroupBox29
        Me.GroupBox29.Controls.Add(Me.rbGallonsUK)
        Me.GroupBox29.Controls.Add(Me.rbGallonsUSA)
        Me.GroupBox29.Location = New System.Drawing.Point(6, 65)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(250, 58)
        Me.GroupBox29.TabIndex = 2
        Me.GroupBox29.TabStop = False
        'rbGallonsUK
        Me.rbGallonsUK.AutoSize = True
        Me.rbGallonsUK.Location = New System.Drawing.Point(6, 32)
        Me.rbGallonsUK.Name = "rbGallonsUK"
        Me.rbGallonsUK.Size = New System.Drawing.Size(200, 17)
        Me.rbGallonsUK.TabIndex = 3
        Me.rbGallonsUK.Text = "Английский галлон = 4,5461 литра"
        Me.rbGallonsUK.UseVisualStyleBackColor = True
        'rbGallonsUSA
        Me.rbGallonsUSA.AutoSize = True
        Me.rbGallonsUSA.Checked = True
        Me.rbGallonsUSA.Location = New System.Drawing.Point(6, 12)
        Me.rbGallonsUSA.Name = "rbGallonsUSA"
        Me.rbGallonsUSA.Size = New System.Drawing.Size(221, 17)
        Me.rbGallonsUSA.TabIndex = 2
        Me.rbGallonsUSA.TabStop = True
        Me.rbGallonsUSA.Text = "Американский галлон = 3.78541 литра"
        Me.rbGallonsUSA.UseVisualStyleBackColor = True
        'rbGallons
        Me.rbGallons.AutoSize = True
        Me.rbGallons.Location = New System.Drawing.Point(6, 42)
        Me.rbGallons.Name = "rbGallons"
        Me.rbGallons.Size = New System.Drawing.Size(69, 17)
        Me.rbGallons.TabIndex = 1
        Me.rbGallons.Text = "Галлоны"
        Me.rbGallons.UseVisualStyleBackColor = True
        'rbLiters
        Me.rbLiters.AutoSize = True
        Me.rbLiters.Checked = True
        Me.rbLiters.Location = New System.Drawing.Point(6, 19)
        Me.rbLiters.Name = "rbLiters"
        Me.rbLiters.Size = New System.Drawing.Size(58, 17)
        Me.rbLiters.TabIndex = 0
        Me.rbLiters.TabStop = True
        Me.rbLiters.Text = "Литры"
        Me.rbLiters.UseVisualStyleBackColor = True
        'GroupBox27
        Me.GroupBox27.Controls.Add(Me.cbNumberEngineNMEA2000)
        Me.GroupBox27.Controls.Add(Me.lbNumberEngineNMEA2000)
        Me.GroupBox27.Controls.Add(Me.Label15)
        Me.GroupBox27.Controls.Add(Me.Label17)
        Me.GroupBox27.Controls.Add(Me.Label21)
        Me.GroupBox27.Controls.Add(Me.cbIntervalOmni)
        Me.GroupBox27.Controls.Add(Me.cbSpeedOmni)
        Me.GroupBox27.Controls.Add(Me.cbReshimOmni)
        Me.GroupBox27.Controls.Add(Me.rbCAN_NMEA2000)
        Me.GroupBox27.Controls.Add(Me.Label16)
        Me.GroupBox27.Controls.Add(Me.cbIgnorSMT)
        Me.GroupBox27.Controls.Add(Me.rbCAN_J1939)
        Me.GroupBox27.Controls.Add(Me.Label20)
        Me.GroupBox27.Controls.Add(Me.cbPodtyachka)
        Me.GroupBox27.Controls.Add(Me.Label19)
        Me.GroupBox27.Controls.Add(Me.cbTerminator)
        Me.GroupBox27.Controls.Add(Me.cbIgnorDUT)
        Me.GroupBox27.Controls.Add(Me.cbModbus)
        Me.GroupBox27.Controls.Add(Me.cbAdrrDUT)
        Me.GroupBox27.Controls.Add(Me.Label18)
        Me.GroupBox27.Controls.Add(Me.cbAdrrSKRT)
        Me.GroupBox27.Controls.Add(Me.rbKline)
        Me.GroupBox27.Controls.Add(Me.rbRS485)
        Me.GroupBox27.Controls.Add(Me.rbRS232)
        Me.GroupBox27.Location = New System.Drawing.Point(311, 6)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(281, 376)
        Me.GroupBox27.TabIndex = 55
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Цифровой выход"
        'cbNumberEngineNMEA2000
        Me.cbNumberEngineNMEA2000.FormattingEnabled = True
        Me.cbNumberEngineNMEA2000.Location = New System.Drawing.Point(172, 128)
        Me.cbNumberEngineNMEA2000.Name = "cbNumberEngineNMEA2000"
        Me.cbNumberEngineNMEA2000.Size = New System.Drawing.Size(49, 21)
        Me.cbNumberEngineNMEA2000.TabIndex = 58
        Me.cbNumberEngineNMEA2000.Text = "0"
        'lbNumberEngineNMEA2000
        Me.lbNumberEngineNMEA2000.AutoSize = True
        Me.lbNumberEngineNMEA2000.Location = New System.Drawing.Point(6, 131)
        Me.lbNumberEngineNMEA2000.Name = "lbNumberEngineNMEA2000"
        Me.lbNumberEngineNMEA2000.Size = New System.Drawing.Size(160, 13)
        Me.lbNumberEngineNMEA2000.TabIndex = 57
        Me.lbNumberEngineNMEA2000.Text = "Номер двигателя NMEA 2000:"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 159)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(211, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Режим автоматической выдачи данных:"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 213)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(139, 13)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "Интервал выдачи данных:"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 239)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(148, 13)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "Скорость передачи данных:"
        'cbIntervalOmni
        Me.cbIntervalOmni.FormattingEnabled = True
        Me.cbIntervalOmni.Location = New System.Drawing.Point(149, 210)
        Me.cbIntervalOmni.Name = "cbIntervalOmni"
        Me.cbIntervalOmni.Size = New System.Drawing.Size(49, 21)
        Me.cbIntervalOmni.TabIndex = 29
        Me.cbIntervalOmni.Text = "1"
        'cbSpeedOmni
        Me.cbSpeedOmni.FormattingEnabled = True
        Me.cbSpeedOmni.Location = New System.Drawing.Point(160, 236)
        Me.cbSpeedOmni.Name = "cbSpeedOmni"
        Me.cbSpeedOmni.Size = New System.Drawing.Size(65, 21)
        Me.cbSpeedOmni.TabIndex = 32
        Me.cbSpeedOmni.Text = "19200"
        'cbReshimOmni
        Me.cbReshimOmni.FormattingEnabled = True
        Me.cbReshimOmni.Location = New System.Drawing.Point(4, 179)
        Me.cbReshimOmni.Name = "cbReshimOmni"
        Me.cbReshimOmni.Size = New System.Drawing.Size(229, 21)
        Me.cbReshimOmni.TabIndex = 29
        Me.cbReshimOmni.Text = "Не выдавать"
        'rbCAN_NMEA2000
        Me.rbCAN_NMEA2000.AutoSize = True
        Me.rbCAN_NMEA2000.Location = New System.Drawing.Point(6, 106)
        Me.rbCAN_NMEA2000.Name = "rbCAN_NMEA2000"
        Me.rbCAN_NMEA2000.Size = New System.Drawing.Size(108, 17)
        Me.rbCAN_NMEA2000.TabIndex = 56
        Me.rbCAN_NMEA2000.TabStop = True
        Me.rbCAN_NMEA2000.Text = "CAN NMEA 2000"
        Me.rbCAN_NMEA2000.UseVisualStyleBackColor = True
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(205, 213)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "сек."
        'cbIgnorSMT
        Me.cbIgnorSMT.AutoSize = True
        Me.cbIgnorSMT.Location = New System.Drawing.Point(149, 265)
        Me.cbIgnorSMT.Name = "cbIgnorSMT"
        Me.cbIgnorSMT.Size = New System.Drawing.Size(98, 17)
        Me.cbIgnorSMT.TabIndex = 38
        Me.cbIgnorSMT.Text = "Игнорировать"
        Me.cbIgnorSMT.UseVisualStyleBackColor = True
        'rbCAN_J1939
        Me.rbCAN_J1939.AutoSize = True
        Me.rbCAN_J1939.Location = New System.Drawing.Point(6, 83)
        Me.rbCAN_J1939.Name = "rbCAN_J1939"
        Me.rbCAN_J1939.Size = New System.Drawing.Size(79, 17)
        Me.rbCAN_J1939.TabIndex = 55
        Me.rbCAN_J1939.TabStop = True
        Me.rbCAN_J1939.Text = "CAN J1939"
        Me.rbCAN_J1939.UseVisualStyleBackColor = True
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(231, 239)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "бод."
        'cbPodtyachka
        Me.cbPodtyachka.AutoSize = True
        Me.cbPodtyachka.Location = New System.Drawing.Point(146, 61)
        Me.cbPodtyachka.Name = "cbPodtyachka"
        Me.cbPodtyachka.Size = New System.Drawing.Size(113, 17)
        Me.cbPodtyachka.TabIndex = 54
        Me.cbPodtyachka.Text = "Подтяжка RS485"
        Me.cbPodtyachka.UseVisualStyleBackColor = True
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 292)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 13)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "Адрес прибора"
        'cbTerminator
        Me.cbTerminator.AutoSize = True
        Me.cbTerminator.Location = New System.Drawing.Point(146, 38)
        Me.cbTerminator.Name = "cbTerminator"
        Me.cbTerminator.Size = New System.Drawing.Size(88, 17)
        Me.cbTerminator.TabIndex = 53
        Me.cbTerminator.Text = "Терминатор"
        Me.cbTerminator.UseVisualStyleBackColor = True
        'cbIgnorDUT
        Me.cbIgnorDUT.AutoSize = True
        Me.cbIgnorDUT.Location = New System.Drawing.Point(149, 291)
        Me.cbIgnorDUT.Name = "cbIgnorDUT"
        Me.cbIgnorDUT.Size = New System.Drawing.Size(98, 17)
        Me.cbIgnorDUT.TabIndex = 39
        Me.cbIgnorDUT.Text = "Игнорировать"
        Me.cbIgnorDUT.UseVisualStyleBackColor = True
        'cbModbus
        Me.cbModbus.AutoSize = True
        Me.cbModbus.Location = New System.Drawing.Point(146, 15)
        Me.cbModbus.Name = "cbModbus"
        Me.cbModbus.Size = New System.Drawing.Size(64, 17)
        Me.cbModbus.TabIndex = 52
        Me.cbModbus.Text = "Modbus"
        Me.cbModbus.UseVisualStyleBackColor = True
        'cbAdrrDUT
        Me.cbAdrrDUT.FormattingEnabled = True
        Me.cbAdrrDUT.Location = New System.Drawing.Point(94, 289)
        Me.cbAdrrDUT.Name = "cbAdrrDUT"
        Me.cbAdrrDUT.Size = New System.Drawing.Size(49, 21)
        Me.cbAdrrDUT.TabIndex = 33
        Me.cbAdrrDUT.Text = "1"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 266)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Адрес СМТ"
        'cbAdrrSKRT
        Me.cbAdrrSKRT.FormattingEnabled = True
        Me.cbAdrrSKRT.Location = New System.Drawing.Point(94, 263)
        Me.cbAdrrSKRT.Name = "cbAdrrSKRT"
        Me.cbAdrrSKRT.Size = New System.Drawing.Size(49, 21)
        Me.cbAdrrSKRT.TabIndex = 31
        Me.cbAdrrSKRT.Text = "1"
        'rbKline
        Me.rbKline.AutoSize = True
        Me.rbKline.Location = New System.Drawing.Point(6, 61)
        Me.rbKline.Name = "rbKline"
        Me.rbKline.Size = New System.Drawing.Size(55, 17)
        Me.rbKline.TabIndex = 40
        Me.rbKline.TabStop = True
        Me.rbKline.Text = "K-Line"
        Me.rbKline.UseVisualStyleBackColor = True
        'rbRS485
        Me.rbRS485.AutoSize = True
        Me.rbRS485.Location = New System.Drawing.Point(6, 38)
        Me.rbRS485.Name = "rbRS485"
        Me.rbRS485.Size = New System.Drawing.Size(58, 17)
        Me.rbRS485.TabIndex = 30
        Me.rbRS485.TabStop = True
        Me.rbRS485.Text = "RS485"
        Me.rbRS485.UseVisualStyleBackColor = True
        'rbRS232
        Me.rbRS232.AutoSize = True
        Me.rbRS232.Checked = True
        Me.rbRS232.Location = New System.Drawing.Point(6, 18)
        Me.rbRS232.Name = "rbRS232"
        Me.rbRS232.Size = New System.Drawing.Size(58, 17)
        Me.rbRS232.TabIndex = 29
        Me.rbRS232.TabStop = True
        Me.rbRS232.Text = "RS232"
        Me.rbRS232.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.cbIndikaciyaImpOut)
        Me.GroupBox1.Controls.Add(Me.cbSaveObem)
        Me.GroupBox1.Controls.Add(Me.cbOutNegativ)
        Me.GroupBox1.Controls.Add(Me.rbImpOUT)
        Me.GroupBox1.Controls.Add(Me.rbKLineOUT)
        Me.GroupBox1.Controls.Add(Me.cbUpitPodtyachkaKLine)
        Me.GroupBox1.Controls.Add(Me.cbSummObr)
        Me.GroupBox1.Controls.Add(Me.cbSummPod)
        Me.GroupBox1.Controls.Add(Me.cbInvObr)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cbInvPod)
        Me.GroupBox1.Controls.Add(Me.cbNormImp)
        Me.GroupBox1.Controls.Add(Me.cbGidroUdar)
        Me.GroupBox1.Controls.Add(Me.cbTermoComp)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cbKoeffTemperRash)
        Me.GroupBox1.Controls.Add(Me.cbTemperPrived)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 376)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Основные настройки"
        'cbIndikaciyaImpOut
        Me.cbIndikaciyaImpOut.AutoSize = True
        Me.cbIndikaciyaImpOut.Location = New System.Drawing.Point(6, 107)
        Me.cbIndikaciyaImpOut.Name = "cbIndikaciyaImpOut"
        Me.cbIndikaciyaImpOut.Size = New System.Drawing.Size(191, 17)
        Me.cbIndikaciyaImpOut.TabIndex = 56
        Me.cbIndikaciyaImpOut.Text = "Индикация импульсного выхода"
        Me.cbIndikaciyaImpOut.UseVisualStyleBackColor = True
        'cbSaveObem
        Me.cbSaveObem.AutoSize = True
        Me.cbSaveObem.Location = New System.Drawing.Point(6, 130)
        Me.cbSaveObem.Name = "cbSaveObem"
        Me.cbSaveObem.Size = New System.Drawing.Size(194, 17)
        Me.cbSaveObem.TabIndex = 55
        Me.cbSaveObem.Text = "Запоминать не выданный объем"
        Me.cbSaveObem.UseVisualStyleBackColor = True
        'cbOutNegativ
        Me.cbOutNegativ.AutoSize = True
        Me.cbOutNegativ.Location = New System.Drawing.Point(6, 84)
        Me.cbOutNegativ.Name = "cbOutNegativ"
        Me.cbOutNegativ.Size = New System.Drawing.Size(204, 17)
        Me.cbOutNegativ.TabIndex = 54
        Me.cbOutNegativ.Text = "Инвертировать импульсный выход"
        Me.cbOutNegativ.UseVisualStyleBackColor = True
        'rbImpOUT
        Me.rbImpOUT.AutoSize = True
        Me.rbImpOUT.Checked = True
        Me.rbImpOUT.Location = New System.Drawing.Point(6, 61)
        Me.rbImpOUT.Name = "rbImpOUT"
        Me.rbImpOUT.Size = New System.Drawing.Size(124, 17)
        Me.rbImpOUT.TabIndex = 53
        Me.rbImpOUT.TabStop = True
        Me.rbImpOUT.Text = "Импульсный выход"
        Me.rbImpOUT.UseVisualStyleBackColor = True
        'rbKLineOUT
        Me.rbKLineOUT.AutoSize = True
        Me.rbKLineOUT.Location = New System.Drawing.Point(6, 38)
        Me.rbKLineOUT.Name = "rbKLineOUT"
        Me.rbKLineOUT.Size = New System.Drawing.Size(55, 17)
        Me.rbKLineOUT.TabIndex = 52
        Me.rbKLineOUT.Text = "K-Line"
        Me.rbKLineOUT.UseVisualStyleBackColor = True
        'cbUpitPodtyachkaKLine
        Me.cbUpitPodtyachkaKLine.AutoSize = True
        Me.cbUpitPodtyachkaKLine.Location = New System.Drawing.Point(6, 19)
        Me.cbUpitPodtyachkaKLine.Name = "cbUpitPodtyachkaKLine"
        Me.cbUpitPodtyachkaKLine.Size = New System.Drawing.Size(243, 17)
        Me.cbUpitPodtyachkaKLine.TabIndex = 51
        Me.cbUpitPodtyachkaKLine.Text = "Включить подтягивание выхода к питанию"
        Me.cbUpitPodtyachkaKLine.UseVisualStyleBackColor = True
        'cbSummObr
        Me.cbSummObr.AutoSize = True
        Me.cbSummObr.Location = New System.Drawing.Point(6, 352)
        Me.cbSummObr.Name = "cbSummObr"
        Me.cbSummObr.Size = New System.Drawing.Size(277, 17)
        Me.cbSummObr.TabIndex = 50
        Me.cbSummObr.Text = "Вычитать объем камеры обратки из суммарного"
        Me.cbSummObr.UseVisualStyleBackColor = True
        'cbSummPod
        Me.cbSummPod.AutoSize = True
        Me.cbSummPod.Location = New System.Drawing.Point(6, 329)
        Me.cbSummPod.Name = "cbSummPod"
        Me.cbSummPod.Size = New System.Drawing.Size(271, 17)
        Me.cbSummPod.TabIndex = 49
        Me.cbSummPod.Text = "Вычитать объем камеры подачи из суммарного"
        Me.cbSummPod.UseVisualStyleBackColor = True
        'cbInvObr
        Me.cbInvObr.AutoSize = True
        Me.cbInvObr.Location = New System.Drawing.Point(6, 306)
        Me.cbInvObr.Name = "cbInvObr"
        Me.cbInvObr.Size = New System.Drawing.Size(271, 17)
        Me.cbInvObr.TabIndex = 48
        Me.cbInvObr.Text = "Изменить направление потока камеры обратки"
        Me.cbInvObr.UseVisualStyleBackColor = True
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 159)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(202, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Объем нормированного импульса, мл"
        'cbInvPod
        Me.cbInvPod.AutoSize = True
        Me.cbInvPod.Location = New System.Drawing.Point(6, 283)
        Me.cbInvPod.Name = "cbInvPod"
        Me.cbInvPod.Size = New System.Drawing.Size(265, 17)
        Me.cbInvPod.TabIndex = 47
        Me.cbInvPod.Text = "Изменить направление потока камеры подачи"
        Me.cbInvPod.UseVisualStyleBackColor = True
        'cbNormImp
        Me.cbNormImp.FormattingEnabled = True
        Me.cbNormImp.Location = New System.Drawing.Point(222, 156)
        Me.cbNormImp.Name = "cbNormImp"
        Me.cbNormImp.Size = New System.Drawing.Size(67, 21)
        Me.cbNormImp.TabIndex = 21
        'cbGidroUdar
        Me.cbGidroUdar.FormattingEnabled = True
        Me.cbGidroUdar.Location = New System.Drawing.Point(222, 255)
        Me.cbGidroUdar.Name = "cbGidroUdar"
        Me.cbGidroUdar.Size = New System.Drawing.Size(67, 21)
        Me.cbGidroUdar.TabIndex = 46
        'cbTermoComp
        Me.cbTermoComp.AutoSize = True
        Me.cbTermoComp.Location = New System.Drawing.Point(6, 181)
        Me.cbTermoComp.Name = "cbTermoComp"
        Me.cbTermoComp.Size = New System.Drawing.Size(127, 17)
        Me.cbTermoComp.TabIndex = 22
        Me.cbTermoComp.Text = "Термокомпенсация"
        Me.cbTermoComp.UseVisualStyleBackColor = True
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 258)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(119, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Порог гидроудара, мл"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 204)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(154, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Температура приведения, ⁰C"
        'cbKoeffTemperRash
        Me.cbKoeffTemperRash.FormattingEnabled = True
        Me.cbKoeffTemperRash.Location = New System.Drawing.Point(222, 228)
        Me.cbKoeffTemperRash.Name = "cbKoeffTemperRash"
        Me.cbKoeffTemperRash.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffTemperRash.TabIndex = 26
        'cbTemperPrived
        Me.cbTemperPrived.FormattingEnabled = True
        Me.cbTemperPrived.Location = New System.Drawing.Point(222, 201)
        Me.cbTemperPrived.Name = "cbTemperPrived"
        Me.cbTemperPrived.Size = New System.Drawing.Size(67, 21)
        Me.cbTemperPrived.TabIndex = 24
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 231)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(153, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Коефф. темпер. расширения"
        'TabPage1
        Me.TabPage1.Controls.Add(Me.btnSaveKonfig2)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(924, 419)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Настройки"
        Me.TabPage1.UseVisualStyleBackColor = True
        'btnSaveKonfig2
        Me.btnSaveKonfig2.Location = New System.Drawing.Point(385, 323)
        Me.btnSaveKonfig2.Name = "btnSaveKonfig2"
        Me.btnSaveKonfig2.Size = New System.Drawing.Size(218, 53)
        Me.btnSaveKonfig2.TabIndex = 53
        Me.btnSaveKonfig2.Text = "Сохранить конфигурацию"
        Me.btnSaveKonfig2.UseVisualStyleBackColor = True
        'GroupBox10
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Location = New System.Drawing.Point(379, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(471, 197)
        Me.GroupBox10.TabIndex = 52
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Значения калибровки"
        'GroupBox12
        Me.GroupBox12.Controls.Add(Me.DataGridView2)
        Me.GroupBox12.Location = New System.Drawing.Point(239, 19)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(227, 172)
        Me.GroupBox12.TabIndex = 9
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Камера обратки"
        'DataGridView2
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(212, 146)
        Me.DataGridView2.TabIndex = 1
        'GroupBox11
        Me.GroupBox11.Controls.Add(Me.DataGridView1)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(227, 173)
        Me.GroupBox11.TabIndex = 8
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Камера подачи"
        'DataGridView1
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(212, 146)
        Me.DataGridView1.TabIndex = 0
        'GroupBox6
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Controls.Add(Me.GroupBox8)
        Me.GroupBox6.Controls.Add(Me.GroupBox9)
        Me.GroupBox6.Location = New System.Drawing.Point(191, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(182, 376)
        Me.GroupBox6.TabIndex = 51
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Коефф. корректировки"
        'GroupBox7
        Me.GroupBox7.Controls.Add(Me.cbKoeffDifNom)
        Me.GroupBox7.Controls.Add(Me.cbKoeffDifPeregr)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.cbKoeffDifXX)
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 257)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(170, 106)
        Me.GroupBox7.TabIndex = 50
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Разностный расход"
        'cbKoeffDifNom
        Me.cbKoeffDifNom.FormattingEnabled = True
        Me.cbKoeffDifNom.Location = New System.Drawing.Point(87, 50)
        Me.cbKoeffDifNom.Name = "cbKoeffDifNom"
        Me.cbKoeffDifNom.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffDifNom.TabIndex = 57
        'cbKoeffDifPeregr
        Me.cbKoeffDifPeregr.FormattingEnabled = True
        Me.cbKoeffDifPeregr.Location = New System.Drawing.Point(87, 77)
        Me.cbKoeffDifPeregr.Name = "cbKoeffDifPeregr"
        Me.cbKoeffDifPeregr.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffDifPeregr.TabIndex = 55
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Холостой ход"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Перегрузка"
        'cbKoeffDifXX
        Me.cbKoeffDifXX.FormattingEnabled = True
        Me.cbKoeffDifXX.Location = New System.Drawing.Point(87, 23)
        Me.cbKoeffDifXX.Name = "cbKoeffDifXX"
        Me.cbKoeffDifXX.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffDifXX.TabIndex = 53
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Номинальный"
        'GroupBox8
        Me.GroupBox8.Controls.Add(Me.cbKoeffObrNom)
        Me.GroupBox8.Controls.Add(Me.cbKoeffObrPeregr)
        Me.GroupBox8.Controls.Add(Me.Label28)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.cbKoeffObrXX)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 137)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(170, 106)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Камера обратки"
        'cbKoeffObrNom
        Me.cbKoeffObrNom.FormattingEnabled = True
        Me.cbKoeffObrNom.Location = New System.Drawing.Point(87, 50)
        Me.cbKoeffObrNom.Name = "cbKoeffObrNom"
        Me.cbKoeffObrNom.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffObrNom.TabIndex = 68
        'cbKoeffObrPeregr
        Me.cbKoeffObrPeregr.FormattingEnabled = True
        Me.cbKoeffObrPeregr.Location = New System.Drawing.Point(87, 77)
        Me.cbKoeffObrPeregr.Name = "cbKoeffObrPeregr"
        Me.cbKoeffObrPeregr.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffObrPeregr.TabIndex = 66
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 26)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Холостой ход"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 80)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(67, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Перегрузка"
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 53)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(79, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Номинальный"
        'cbKoeffObrXX
        Me.cbKoeffObrXX.FormattingEnabled = True
        Me.cbKoeffObrXX.Location = New System.Drawing.Point(87, 23)
        Me.cbKoeffObrXX.Name = "cbKoeffObrXX"
        Me.cbKoeffObrXX.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffObrXX.TabIndex = 64
        'GroupBox9
        Me.GroupBox9.Controls.Add(Me.cbKoeffPodNom)
        Me.GroupBox9.Controls.Add(Me.cbKoeffPodPeregr)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Controls.Add(Me.Label32)
        Me.GroupBox9.Controls.Add(Me.Label33)
        Me.GroupBox9.Controls.Add(Me.cbKoeffPodXX)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(170, 106)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Камера подачи"
        'cbKoeffPodNom
        Me.cbKoeffPodNom.FormattingEnabled = True
        Me.cbKoeffPodNom.Location = New System.Drawing.Point(87, 50)
        Me.cbKoeffPodNom.Name = "cbKoeffPodNom"
        Me.cbKoeffPodNom.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffPodNom.TabIndex = 62
        'cbKoeffPodPeregr
        Me.cbKoeffPodPeregr.FormattingEnabled = True
        Me.cbKoeffPodPeregr.Location = New System.Drawing.Point(87, 77)
        Me.cbKoeffPodPeregr.Name = "cbKoeffPodPeregr"
        Me.cbKoeffPodPeregr.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffPodPeregr.TabIndex = 60
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 26)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(75, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Холостой ход"
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 80)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(67, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Перегрузка"
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 53)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(79, 13)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Номинальный"
        'cbKoeffPodXX
        Me.cbKoeffPodXX.FormattingEnabled = True
        Me.cbKoeffPodXX.Location = New System.Drawing.Point(87, 23)
        Me.cbKoeffPodXX.Name = "cbKoeffPodXX"
        Me.cbKoeffPodXX.Size = New System.Drawing.Size(67, 21)
        Me.cbKoeffPodXX.TabIndex = 58
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(182, 376)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Пороги режимов, л/ч"
        'GroupBox5
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.cbDifPeregryz)
        Me.GroupBox5.Controls.Add(Me.cbDifNakr)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.cbDifXX)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 257)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(170, 106)
        Me.GroupBox5.TabIndex = 50
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Разностный расход"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Холостой ход"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Накрутка"
        'cbDifPeregryz
        Me.cbDifPeregryz.FormattingEnabled = True
        Me.cbDifPeregryz.Location = New System.Drawing.Point(87, 50)
        Me.cbDifPeregryz.Name = "cbDifPeregryz"
        Me.cbDifPeregryz.Size = New System.Drawing.Size(67, 21)
        Me.cbDifPeregryz.TabIndex = 19
        'cbDifNakr
        Me.cbDifNakr.FormattingEnabled = True
        Me.cbDifNakr.Location = New System.Drawing.Point(87, 77)
        Me.cbDifNakr.Name = "cbDifNakr"
        Me.cbDifNakr.Size = New System.Drawing.Size(67, 21)
        Me.cbDifNakr.TabIndex = 17
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Перегрузка"
        'cbDifXX
        Me.cbDifXX.FormattingEnabled = True
        Me.cbDifXX.Location = New System.Drawing.Point(87, 23)
        Me.cbDifXX.Name = "cbDifXX"
        Me.cbDifXX.Size = New System.Drawing.Size(67, 21)
        Me.cbDifXX.TabIndex = 15
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.cbObrXX)
        Me.GroupBox4.Controls.Add(Me.cbObrPeregryz)
        Me.GroupBox4.Controls.Add(Me.cbObrNakr)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 137)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(170, 106)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Камера обратки"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 26)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(75, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Холостой ход"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Накрутка"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 53)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Перегрузка"
        'cbObrXX
        Me.cbObrXX.FormattingEnabled = True
        Me.cbObrXX.Location = New System.Drawing.Point(87, 23)
        Me.cbObrXX.Name = "cbObrXX"
        Me.cbObrXX.Size = New System.Drawing.Size(67, 21)
        Me.cbObrXX.TabIndex = 9
        'cbObrPeregryz
        Me.cbObrPeregryz.FormattingEnabled = True
        Me.cbObrPeregryz.Location = New System.Drawing.Point(87, 50)
        Me.cbObrPeregryz.Name = "cbObrPeregryz"
        Me.cbObrPeregryz.Size = New System.Drawing.Size(67, 21)
        Me.cbObrPeregryz.TabIndex = 13
        'cbObrNakr
        Me.cbObrNakr.FormattingEnabled = True
        Me.cbObrNakr.Location = New System.Drawing.Point(87, 77)
        Me.cbObrNakr.Name = "cbObrNakr"
        Me.cbObrNakr.Size = New System.Drawing.Size(67, 21)
        Me.cbObrNakr.TabIndex = 11
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.cbPodXX)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.cbPodNakr)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cbPodPeregryz)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(170, 106)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Камера подачи"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Холостой ход"
        'cbPodXX
        Me.cbPodXX.FormattingEnabled = True
        Me.cbPodXX.Location = New System.Drawing.Point(87, 23)
        Me.cbPodXX.Name = "cbPodXX"
        Me.cbPodXX.Size = New System.Drawing.Size(67, 21)
        Me.cbPodXX.TabIndex = 3
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Накрутка"
        'cbPodNakr
        Me.cbPodNakr.FormattingEnabled = True
        Me.cbPodNakr.Location = New System.Drawing.Point(87, 77)
        Me.cbPodNakr.Name = "cbPodNakr"
        Me.cbPodNakr.Size = New System.Drawing.Size(67, 21)
        Me.cbPodNakr.TabIndex = 5
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Перегрузка"
        'cbPodPeregryz
        Me.cbPodPeregryz.FormattingEnabled = True
        Me.cbPodPeregryz.Location = New System.Drawing.Point(87, 50)
        Me.cbPodPeregryz.Name = "cbPodPeregryz"
        Me.cbPodPeregryz.Size = New System.Drawing.Size(67, 21)
        Me.cbPodPeregryz.TabIndex = 7
        'TabPage2
        Me.TabPage2.Controls.Add(Me.cbReadCounters1s)
        Me.TabPage2.Controls.Add(Me.rbUserCounters2)
        Me.TabPage2.Controls.Add(Me.rbProdCounters)
        Me.TabPage2.Controls.Add(Me.rbUserCounters)
        Me.TabPage2.Controls.Add(Me.btnResetCounters)
        Me.TabPage2.Controls.Add(Me.lbVmeshInterfase)
        Me.TabPage2.Controls.Add(Me.GroupBox22)
        Me.TabPage2.Controls.Add(Me.GroupBox19)
        Me.TabPage2.Controls.Add(Me.GroupBox16)
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(924, 419)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Счетчики"
        Me.TabPage2.UseVisualStyleBackColor = True
        'rbUserCounters2
        Me.rbUserCounters2.AutoSize = True
        Me.rbUserCounters2.Location = New System.Drawing.Point(116, 341)
        Me.rbUserCounters2.Name = "rbUserCounters2"
        Me.rbUserCounters2.Size = New System.Drawing.Size(179, 17)
        Me.rbUserCounters2.TabIndex = 57
        Me.rbUserCounters2.Text = "Пользовательские счетчики 2"
        Me.rbUserCounters2.UseVisualStyleBackColor = True
        'rbProdCounters
        Me.rbProdCounters.AutoSize = True
        Me.rbProdCounters.Location = New System.Drawing.Point(116, 364)
        Me.rbProdCounters.Name = "rbProdCounters"
        Me.rbProdCounters.Size = New System.Drawing.Size(172, 17)
        Me.rbProdCounters.TabIndex = 56
        Me.rbProdCounters.Text = "Производственные счетчики"
        Me.rbProdCounters.UseVisualStyleBackColor = True
        'rbUserCounters
        Me.rbUserCounters.AutoSize = True
        Me.rbUserCounters.Checked = True
        Me.rbUserCounters.Location = New System.Drawing.Point(116, 318)
        Me.rbUserCounters.Name = "rbUserCounters"
        Me.rbUserCounters.Size = New System.Drawing.Size(170, 17)
        Me.rbUserCounters.TabIndex = 55
        Me.rbUserCounters.TabStop = True
        Me.rbUserCounters.Text = "Пользовательские счетчики"
        Me.rbUserCounters.UseVisualStyleBackColor = True
        'btnResetCounters
        Me.btnResetCounters.Location = New System.Drawing.Point(10, 318)
        Me.btnResetCounters.Name = "btnResetCounters"
        Me.btnResetCounters.Size = New System.Drawing.Size(86, 63)
        Me.btnResetCounters.TabIndex = 54
        Me.btnResetCounters.Text = "Сбросить счетчики"
        Me.btnResetCounters.UseVisualStyleBackColor = True
        'lbVmeshInterfase
        Me.lbVmeshInterfase.AutoSize = True
        Me.lbVmeshInterfase.Location = New System.Drawing.Point(628, 363)
        Me.lbVmeshInterfase.Name = "lbVmeshInterfase"
        Me.lbVmeshInterfase.Size = New System.Drawing.Size(221, 13)
        Me.lbVmeshInterfase.TabIndex = 8
        Me.lbVmeshInterfase.Text = "Вмешательство в интерфейс: __________"
        'GroupBox22
        Me.GroupBox22.Controls.Add(Me.lbVmeshTime)
        Me.GroupBox22.Controls.Add(Me.lbWorkTime)
        Me.GroupBox22.Location = New System.Drawing.Point(313, 318)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(297, 65)
        Me.GroupBox22.TabIndex = 6
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Дополнительные счетчики"
        'lbVmeshTime
        Me.lbVmeshTime.AutoSize = True
        Me.lbVmeshTime.Location = New System.Drawing.Point(6, 40)
        Me.lbVmeshTime.Name = "lbVmeshTime"
        Me.lbVmeshTime.Size = New System.Drawing.Size(252, 13)
        Me.lbVmeshTime.TabIndex = 7
        Me.lbVmeshTime.Text = "Время в режиме ""Вмешательство"": __________"
        'lbWorkTime
        Me.lbWorkTime.AutoSize = True
        Me.lbWorkTime.Location = New System.Drawing.Point(6, 18)
        Me.lbWorkTime.Name = "lbWorkTime"
        Me.lbWorkTime.Size = New System.Drawing.Size(183, 13)
        Me.lbWorkTime.TabIndex = 3
        Me.lbWorkTime.Text = "Общее время работы: __________"
        'GroupBox19
        Me.GroupBox19.Controls.Add(Me.GroupBox20)
        Me.GroupBox19.Controls.Add(Me.GroupBox21)
        Me.GroupBox19.Location = New System.Drawing.Point(616, 6)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(297, 354)
        Me.GroupBox19.TabIndex = 5
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Разностные счетчики"
        'GroupBox20
        Me.GroupBox20.Controls.Add(Me.lbDifOtrTime)
        Me.GroupBox20.Controls.Add(Me.lbDifNakrTime)
        Me.GroupBox20.Controls.Add(Me.lbDifPeregrTime)
        Me.GroupBox20.Controls.Add(Me.lbDifNomTime)
        Me.GroupBox20.Controls.Add(Me.lbDifXXTime)
        Me.GroupBox20.Controls.Add(Me.lbDifSummTime)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 184)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(282, 159)
        Me.GroupBox20.TabIndex = 3
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Время нахождения в режиме, ч"
        'lbDifOtrTime
        Me.lbDifOtrTime.AutoSize = True
        Me.lbDifOtrTime.Location = New System.Drawing.Point(3, 135)
        Me.lbDifOtrTime.Name = "lbDifOtrTime"
        Me.lbDifOtrTime.Size = New System.Drawing.Size(251, 13)
        Me.lbDifOtrTime.TabIndex = 6
        Me.lbDifOtrTime.Text = "Время в режиме ""Отрицательный"": __________"
        'lbDifNakrTime
        Me.lbDifNakrTime.AutoSize = True
        Me.lbDifNakrTime.Location = New System.Drawing.Point(3, 113)
        Me.lbDifNakrTime.Name = "lbDifNakrTime"
        Me.lbDifNakrTime.Size = New System.Drawing.Size(219, 13)
        Me.lbDifNakrTime.TabIndex = 5
        Me.lbDifNakrTime.Text = "Время в режиме ""Накрутка"": __________"
        'lbDifPeregrTime
        Me.lbDifPeregrTime.AutoSize = True
        Me.lbDifPeregrTime.ForeColor = System.Drawing.Color.Green
        Me.lbDifPeregrTime.Location = New System.Drawing.Point(3, 91)
        Me.lbDifPeregrTime.Name = "lbDifPeregrTime"
        Me.lbDifPeregrTime.Size = New System.Drawing.Size(231, 13)
        Me.lbDifPeregrTime.TabIndex = 4
        Me.lbDifPeregrTime.Text = "Время в режиме ""Перегрузка"": __________"
        'lbDifNomTime
        Me.lbDifNomTime.AutoSize = True
        Me.lbDifNomTime.ForeColor = System.Drawing.Color.Green
        Me.lbDifNomTime.Location = New System.Drawing.Point(3, 69)
        Me.lbDifNomTime.Name = "lbDifNomTime"
        Me.lbDifNomTime.Size = New System.Drawing.Size(243, 13)
        Me.lbDifNomTime.TabIndex = 3
        Me.lbDifNomTime.Text = "Время в режиме ""Номинальный"": __________"
        'lbDifXXTime
        Me.lbDifXXTime.AutoSize = True
        Me.lbDifXXTime.ForeColor = System.Drawing.Color.Green
        Me.lbDifXXTime.Location = New System.Drawing.Point(3, 47)
        Me.lbDifXXTime.Name = "lbDifXXTime"
        Me.lbDifXXTime.Size = New System.Drawing.Size(239, 13)
        Me.lbDifXXTime.TabIndex = 2
        Me.lbDifXXTime.Text = "Время в режиме ""Холостой ход"": __________"
        'lbDifSummTime
        Me.lbDifSummTime.AutoSize = True
        Me.lbDifSummTime.ForeColor = System.Drawing.Color.Green
        Me.lbDifSummTime.Location = New System.Drawing.Point(3, 25)
        Me.lbDifSummTime.Name = "lbDifSummTime"
        Me.lbDifSummTime.Size = New System.Drawing.Size(143, 13)
        Me.lbDifSummTime.TabIndex = 1
        Me.lbDifSummTime.Text = "Общее время: __________"
        'GroupBox21
        Me.GroupBox21.Controls.Add(Me.lbDifOtr)
        Me.GroupBox21.Controls.Add(Me.lbDifNakr)
        Me.GroupBox21.Controls.Add(Me.lbDifPeregr)
        Me.GroupBox21.Controls.Add(Me.lbDifNom)
        Me.GroupBox21.Controls.Add(Me.lbDifXX)
        Me.GroupBox21.Controls.Add(Me.lbDifSumm)
        Me.GroupBox21.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(282, 159)
        Me.GroupBox21.TabIndex = 2
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Объем по режимам, л"
        'lbDifOtr
        Me.lbDifOtr.AutoSize = True
        Me.lbDifOtr.Location = New System.Drawing.Point(6, 135)
        Me.lbDifOtr.Name = "lbDifOtr"
        Me.lbDifOtr.Size = New System.Drawing.Size(253, 13)
        Me.lbDifOtr.TabIndex = 6
        Me.lbDifOtr.Text = "Объем в режиме ""Отрицательный"": __________"
        'lbDifNakr
        Me.lbDifNakr.AutoSize = True
        Me.lbDifNakr.Location = New System.Drawing.Point(6, 113)
        Me.lbDifNakr.Name = "lbDifNakr"
        Me.lbDifNakr.Size = New System.Drawing.Size(221, 13)
        Me.lbDifNakr.TabIndex = 5
        Me.lbDifNakr.Text = "Объем в режиме ""Накрутка"": __________"
        'lbDifPeregr
        Me.lbDifPeregr.AutoSize = True
        Me.lbDifPeregr.ForeColor = System.Drawing.Color.Green
        Me.lbDifPeregr.Location = New System.Drawing.Point(6, 91)
        Me.lbDifPeregr.Name = "lbDifPeregr"
        Me.lbDifPeregr.Size = New System.Drawing.Size(233, 13)
        Me.lbDifPeregr.TabIndex = 4
        Me.lbDifPeregr.Text = "Объем в режиме ""Перегрузка"": __________"
        'lbDifNom
        Me.lbDifNom.AutoSize = True
        Me.lbDifNom.ForeColor = System.Drawing.Color.Green
        Me.lbDifNom.Location = New System.Drawing.Point(6, 69)
        Me.lbDifNom.Name = "lbDifNom"
        Me.lbDifNom.Size = New System.Drawing.Size(245, 13)
        Me.lbDifNom.TabIndex = 3
        Me.lbDifNom.Text = "Объем в режиме ""Номинальный"": __________"
        'lbDifXX
        Me.lbDifXX.AutoSize = True
        Me.lbDifXX.ForeColor = System.Drawing.Color.Green
        Me.lbDifXX.Location = New System.Drawing.Point(6, 47)
        Me.lbDifXX.Name = "lbDifXX"
        Me.lbDifXX.Size = New System.Drawing.Size(241, 13)
        Me.lbDifXX.TabIndex = 2
        Me.lbDifXX.Text = "Объем в режиме ""Холостой ход"": __________"
        'lbDifSumm
        Me.lbDifSumm.AutoSize = True
        Me.lbDifSumm.ForeColor = System.Drawing.Color.Green
        Me.lbDifSumm.Location = New System.Drawing.Point(6, 25)
        Me.lbDifSumm.Name = "lbDifSumm"
        Me.lbDifSumm.Size = New System.Drawing.Size(169, 13)
        Me.lbDifSumm.TabIndex = 1
        Me.lbDifSumm.Text = "Суммарный объем: __________"
        'GroupBox16
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Controls.Add(Me.GroupBox18)
        Me.GroupBox16.Location = New System.Drawing.Point(313, 6)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(297, 306)
        Me.GroupBox16.TabIndex = 4
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Камера обратки"
        'GroupBox17
        Me.GroupBox17.Controls.Add(Me.lbObrNakrTime)
        Me.GroupBox17.Controls.Add(Me.lbObrPeregrTime)
        Me.GroupBox17.Controls.Add(Me.lbObrNomTime)
        Me.GroupBox17.Controls.Add(Me.lbObrXXTime)
        Me.GroupBox17.Controls.Add(Me.lbObrSummTime)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 163)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(282, 136)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Время нахождения в режиме, ч"
        'lbObrNakrTime
        Me.lbObrNakrTime.AutoSize = True
        Me.lbObrNakrTime.Location = New System.Drawing.Point(3, 113)
        Me.lbObrNakrTime.Name = "lbObrNakrTime"
        Me.lbObrNakrTime.Size = New System.Drawing.Size(219, 13)
        Me.lbObrNakrTime.TabIndex = 5
        Me.lbObrNakrTime.Text = "Время в режиме ""Накрутка"": __________"
        'lbObrPeregrTime
        Me.lbObrPeregrTime.AutoSize = True
        Me.lbObrPeregrTime.ForeColor = System.Drawing.Color.Green
        Me.lbObrPeregrTime.Location = New System.Drawing.Point(3, 91)
        Me.lbObrPeregrTime.Name = "lbObrPeregrTime"
        Me.lbObrPeregrTime.Size = New System.Drawing.Size(231, 13)
        Me.lbObrPeregrTime.TabIndex = 4
        Me.lbObrPeregrTime.Text = "Время в режиме ""Перегрузка"": __________"
        'lbObrNomTime
        Me.lbObrNomTime.AutoSize = True
        Me.lbObrNomTime.ForeColor = System.Drawing.Color.Green
        Me.lbObrNomTime.Location = New System.Drawing.Point(3, 69)
        Me.lbObrNomTime.Name = "lbObrNomTime"
        Me.lbObrNomTime.Size = New System.Drawing.Size(243, 13)
        Me.lbObrNomTime.TabIndex = 3
        Me.lbObrNomTime.Text = "Время в режиме ""Номинальный"": __________"
        'lbObrXXTime
        Me.lbObrXXTime.AutoSize = True
        Me.lbObrXXTime.ForeColor = System.Drawing.Color.Green
        Me.lbObrXXTime.Location = New System.Drawing.Point(3, 47)
        Me.lbObrXXTime.Name = "lbObrXXTime"
        Me.lbObrXXTime.Size = New System.Drawing.Size(239, 13)
        Me.lbObrXXTime.TabIndex = 2
        Me.lbObrXXTime.Text = "Время в режиме ""Холостой ход"": __________"
        'lbObrSummTime
        Me.lbObrSummTime.AutoSize = True
        Me.lbObrSummTime.ForeColor = System.Drawing.Color.Green
        Me.lbObrSummTime.Location = New System.Drawing.Point(3, 25)
        Me.lbObrSummTime.Name = "lbObrSummTime"
        Me.lbObrSummTime.Size = New System.Drawing.Size(143, 13)
        Me.lbObrSummTime.TabIndex = 1
        Me.lbObrSummTime.Text = "Общее время: __________"
        'GroupBox18
        Me.GroupBox18.Controls.Add(Me.lbObrNakr)
        Me.GroupBox18.Controls.Add(Me.lbObrPeregr)
        Me.GroupBox18.Controls.Add(Me.lbObrNom)
        Me.GroupBox18.Controls.Add(Me.lbObrXX)
        Me.GroupBox18.Controls.Add(Me.lbObrSumm)
        Me.GroupBox18.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(282, 138)
        Me.GroupBox18.TabIndex = 2
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Объем по режимам, л"
        'lbObrNakr
        Me.lbObrNakr.AutoSize = True
        Me.lbObrNakr.Location = New System.Drawing.Point(6, 113)
        Me.lbObrNakr.Name = "lbObrNakr"
        Me.lbObrNakr.Size = New System.Drawing.Size(221, 13)
        Me.lbObrNakr.TabIndex = 5
        Me.lbObrNakr.Text = "Объем в режиме ""Накрутка"": __________"
        'lbObrPeregr
        Me.lbObrPeregr.AutoSize = True
        Me.lbObrPeregr.ForeColor = System.Drawing.Color.Green
        Me.lbObrPeregr.Location = New System.Drawing.Point(6, 91)
        Me.lbObrPeregr.Name = "lbObrPeregr"
        Me.lbObrPeregr.Size = New System.Drawing.Size(233, 13)
        Me.lbObrPeregr.TabIndex = 4
        Me.lbObrPeregr.Text = "Объем в режиме ""Перегрузка"": __________"
        'lbObrNom
        Me.lbObrNom.AutoSize = True
        Me.lbObrNom.ForeColor = System.Drawing.Color.Green
        Me.lbObrNom.Location = New System.Drawing.Point(6, 69)
        Me.lbObrNom.Name = "lbObrNom"
        Me.lbObrNom.Size = New System.Drawing.Size(245, 13)
        Me.lbObrNom.TabIndex = 3
        Me.lbObrNom.Text = "Объем в режиме ""Номинальный"": __________"
        'lbObrXX
        Me.lbObrXX.AutoSize = True
        Me.lbObrXX.ForeColor = System.Drawing.Color.Green
        Me.lbObrXX.Location = New System.Drawing.Point(6, 47)
        Me.lbObrXX.Name = "lbObrXX"
        Me.lbObrXX.Size = New System.Drawing.Size(241, 13)
        Me.lbObrXX.TabIndex = 2
        Me.lbObrXX.Text = "Объем в режиме ""Холостой ход"": __________"
        'lbObrSumm
        Me.lbObrSumm.AutoSize = True
        Me.lbObrSumm.ForeColor = System.Drawing.Color.Green
        Me.lbObrSumm.Location = New System.Drawing.Point(6, 25)
        Me.lbObrSumm.Name = "lbObrSumm"
        Me.lbObrSumm.Size = New System.Drawing.Size(169, 13)
        Me.lbObrSumm.TabIndex = 1
        Me.lbObrSumm.Text = "Суммарный объем: __________"
        'GroupBox13
        Me.GroupBox13.Controls.Add(Me.GroupBox15)
        Me.GroupBox13.Controls.Add(Me.GroupBox14)
        Me.GroupBox13.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(297, 306)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Камера подачи"
        'GroupBox15
        Me.GroupBox15.Controls.Add(Me.lbPodNakrTime)
        Me.GroupBox15.Controls.Add(Me.lbPodPeregrTime)
        Me.GroupBox15.Controls.Add(Me.lbPodNomTime)
        Me.GroupBox15.Controls.Add(Me.lbPodXXTime)
        Me.GroupBox15.Controls.Add(Me.lbPodSummTime)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 163)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(282, 136)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Время нахождения в режиме, ч"
        'lbPodNakrTime
        Me.lbPodNakrTime.AutoSize = True
        Me.lbPodNakrTime.Location = New System.Drawing.Point(3, 113)
        Me.lbPodNakrTime.Name = "lbPodNakrTime"
        Me.lbPodNakrTime.Size = New System.Drawing.Size(219, 13)
        Me.lbPodNakrTime.TabIndex = 5
        Me.lbPodNakrTime.Text = "Время в режиме ""Накрутка"": __________"
        'lbPodPeregrTime
        Me.lbPodPeregrTime.AutoSize = True
        Me.lbPodPeregrTime.ForeColor = System.Drawing.Color.Green
        Me.lbPodPeregrTime.Location = New System.Drawing.Point(3, 91)
        Me.lbPodPeregrTime.Name = "lbPodPeregrTime"
        Me.lbPodPeregrTime.Size = New System.Drawing.Size(231, 13)
        Me.lbPodPeregrTime.TabIndex = 4
        Me.lbPodPeregrTime.Text = "Время в режиме ""Перегрузка"": __________"
        'lbPodNomTime
        Me.lbPodNomTime.AutoSize = True
        Me.lbPodNomTime.ForeColor = System.Drawing.Color.Green
        Me.lbPodNomTime.Location = New System.Drawing.Point(3, 69)
        Me.lbPodNomTime.Name = "lbPodNomTime"
        Me.lbPodNomTime.Size = New System.Drawing.Size(243, 13)
        Me.lbPodNomTime.TabIndex = 3
        Me.lbPodNomTime.Text = "Время в режиме ""Номинальный"": __________"
        'lbPodXXTime
        Me.lbPodXXTime.AutoSize = True
        Me.lbPodXXTime.ForeColor = System.Drawing.Color.Green
        Me.lbPodXXTime.Location = New System.Drawing.Point(3, 47)
        Me.lbPodXXTime.Name = "lbPodXXTime"
        Me.lbPodXXTime.Size = New System.Drawing.Size(239, 13)
        Me.lbPodXXTime.TabIndex = 2
        Me.lbPodXXTime.Text = "Время в режиме ""Холостой ход"": __________"
        'lbPodSummTime
        Me.lbPodSummTime.AutoSize = True
        Me.lbPodSummTime.ForeColor = System.Drawing.Color.Green
        Me.lbPodSummTime.Location = New System.Drawing.Point(3, 25)
        Me.lbPodSummTime.Name = "lbPodSummTime"
        Me.lbPodSummTime.Size = New System.Drawing.Size(143, 13)
        Me.lbPodSummTime.TabIndex = 1
        Me.lbPodSummTime.Text = "Общее время: __________"
        'GroupBox14
        Me.GroupBox14.Controls.Add(Me.lbPodNakr)
        Me.GroupBox14.Controls.Add(Me.lbPodPeregr)
        Me.GroupBox14.Controls.Add(Me.lbPodNom)
        Me.GroupBox14.Controls.Add(Me.lbPodXX)
        Me.GroupBox14.Controls.Add(Me.lbPodSumm)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(282, 138)
        Me.GroupBox14.TabIndex = 2
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Объем по режимам, л"
        'lbPodNakr
        Me.lbPodNakr.AutoSize = True
        Me.lbPodNakr.Location = New System.Drawing.Point(6, 113)
        Me.lbPodNakr.Name = "lbPodNakr"
        Me.lbPodNakr.Size = New System.Drawing.Size(221, 13)
        Me.lbPodNakr.TabIndex = 5
        Me.lbPodNakr.Text = "Объем в режиме ""Накрутка"": __________"
        'lbPodPeregr
        Me.lbPodPeregr.AutoSize = True
        Me.lbPodPeregr.ForeColor = System.Drawing.Color.Green
        Me.lbPodPeregr.Location = New System.Drawing.Point(6, 91)
        Me.lbPodPeregr.Name = "lbPodPeregr"
        Me.lbPodPeregr.Size = New System.Drawing.Size(233, 13)
        Me.lbPodPeregr.TabIndex = 4
        Me.lbPodPeregr.Text = "Объем в режиме ""Перегрузка"": __________"
        'lbPodNom
        Me.lbPodNom.AutoSize = True
        Me.lbPodNom.ForeColor = System.Drawing.Color.Green
        Me.lbPodNom.Location = New System.Drawing.Point(6, 69)
        Me.lbPodNom.Name = "lbPodNom"
        Me.lbPodNom.Size = New System.Drawing.Size(245, 13)
        Me.lbPodNom.TabIndex = 3
        Me.lbPodNom.Text = "Объем в режиме ""Номинальный"": __________"
        'lbPodXX
        Me.lbPodXX.AutoSize = True
        Me.lbPodXX.ForeColor = System.Drawing.Color.Green
        Me.lbPodXX.Location = New System.Drawing.Point(6, 47)
        Me.lbPodXX.Name = "lbPodXX"
        Me.lbPodXX.Size = New System.Drawing.Size(241, 13)
        Me.lbPodXX.TabIndex = 2
        Me.lbPodXX.Text = "Объем в режиме ""Холостой ход"": __________"
        'lbPodSumm
        Me.lbPodSumm.AutoSize = True
        Me.lbPodSumm.ForeColor = System.Drawing.Color.Green
        Me.lbPodSumm.Location = New System.Drawing.Point(6, 25)
        Me.lbPodSumm.Name = "lbPodSumm"
        Me.lbPodSumm.Size = New System.Drawing.Size(169, 13)
        Me.lbPodSumm.TabIndex = 1
        Me.lbPodSumm.Text = "Суммарный объем: __________"
        'TabPage3
        Me.TabPage3.Controls.Add(Me.btnObnulit)
        Me.TabPage3.Controls.Add(Me.GroupBox26)
        Me.TabPage3.Controls.Add(Me.lbReshimrabotyTek)
        Me.TabPage3.Controls.Add(Me.btnEraseGrafiki)
        Me.TabPage3.Controls.Add(Me.cbObemDif)
        Me.TabPage3.Controls.Add(Me.cbSpeedDif)
        Me.TabPage3.Controls.Add(Me.cbSpeedObr)
        Me.TabPage3.Controls.Add(Me.cbSpeedPod)
        Me.TabPage3.Controls.Add(Me.lbVmeshetelstvoDat)
        Me.TabPage3.Controls.Add(Me.lbTemperObr)
        Me.TabPage3.Controls.Add(Me.lbTemperPod)
        Me.TabPage3.Controls.Add(Me.TChart1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(924, 419)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Значения"
        Me.TabPage3.UseVisualStyleBackColor = True
        'btnObnulit
        Me.btnObnulit.Location = New System.Drawing.Point(161, 192)
        Me.btnObnulit.Name = "btnObnulit"
        Me.btnObnulit.Size = New System.Drawing.Size(37, 23)
        Me.btnObnulit.TabIndex = 61
        Me.btnObnulit.Text = ">0<"
        Me.btnObnulit.UseVisualStyleBackColor = True
        'GroupBox26
        Me.GroupBox26.Controls.Add(Me.rbPerKoeff)
        Me.GroupBox26.Controls.Add(Me.rbNomKoeff)
        Me.GroupBox26.Controls.Add(Me.rbXXKoeff)
        Me.GroupBox26.Controls.Add(Me.GroupBox23)
        Me.GroupBox26.Controls.Add(Me.GroupBox25)
        Me.GroupBox26.Controls.Add(Me.GroupBox24)
        Me.GroupBox26.Location = New System.Drawing.Point(10, 270)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(241, 142)
        Me.GroupBox26.TabIndex = 60
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Настройка коэффициентов"
        'rbPerKoeff
        Me.rbPerKoeff.AutoSize = True
        Me.rbPerKoeff.Location = New System.Drawing.Point(154, 19)
        Me.rbPerKoeff.Name = "rbPerKoeff"
        Me.rbPerKoeff.Size = New System.Drawing.Size(85, 17)
        Me.rbPerKoeff.TabIndex = 63
        Me.rbPerKoeff.Text = "Перегрузка"
        Me.rbPerKoeff.UseVisualStyleBackColor = True
        'rbNomKoeff
        Me.rbNomKoeff.AutoSize = True
        Me.rbNomKoeff.Location = New System.Drawing.Point(51, 19)
        Me.rbNomKoeff.Name = "rbNomKoeff"
        Me.rbNomKoeff.Size = New System.Drawing.Size(97, 17)
        Me.rbNomKoeff.TabIndex = 62
        Me.rbNomKoeff.Text = "Номинальный"
        Me.rbNomKoeff.UseVisualStyleBackColor = True
        'rbXXKoeff
        Me.rbXXKoeff.AutoSize = True
        Me.rbXXKoeff.Checked = True
        Me.rbXXKoeff.Location = New System.Drawing.Point(6, 19)
        Me.rbXXKoeff.Name = "rbXXKoeff"
        Me.rbXXKoeff.Size = New System.Drawing.Size(39, 17)
        Me.rbXXKoeff.TabIndex = 61
        Me.rbXXKoeff.TabStop = True
        Me.rbXXKoeff.Text = "ХХ"
        Me.rbXXKoeff.UseVisualStyleBackColor = True
        'GroupBox23
        Me.GroupBox23.Controls.Add(Me.lbPodKoeff)
        Me.GroupBox23.Controls.Add(Me.btnDownPodKoeff)
        Me.GroupBox23.Controls.Add(Me.btnUpPodKoeff)
        Me.GroupBox23.Location = New System.Drawing.Point(6, 42)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(72, 96)
        Me.GroupBox23.TabIndex = 57
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Подача"
        'lbPodKoeff
        Me.lbPodKoeff.AutoSize = True
        Me.lbPodKoeff.Location = New System.Drawing.Point(6, 16)
        Me.lbPodKoeff.Name = "lbPodKoeff"
        Me.lbPodKoeff.Size = New System.Drawing.Size(40, 13)
        Me.lbPodKoeff.TabIndex = 61
        Me.lbPodKoeff.Text = "1.0000"
        'btnDownPodKoeff
        Me.btnDownPodKoeff.Image = CType(resources.GetObject("btnDownPodKoeff.Image"), System.Drawing.Image)
        Me.btnDownPodKoeff.Location = New System.Drawing.Point(6, 64)
        Me.btnDownPodKoeff.Name = "btnDownPodKoeff"
        Me.btnDownPodKoeff.Size = New System.Drawing.Size(60, 26)
        Me.btnDownPodKoeff.TabIndex = 2
        Me.btnDownPodKoeff.UseVisualStyleBackColor = True
        'btnUpPodKoeff
        Me.btnUpPodKoeff.Image = CType(resources.GetObject("btnUpPodKoeff.Image"), System.Drawing.Image)
        Me.btnUpPodKoeff.Location = New System.Drawing.Point(6, 32)
        Me.btnUpPodKoeff.Name = "btnUpPodKoeff"
        Me.btnUpPodKoeff.Size = New System.Drawing.Size(60, 26)
        Me.btnUpPodKoeff.TabIndex = 1
        Me.btnUpPodKoeff.UseVisualStyleBackColor = True
        'GroupBox25
        Me.GroupBox25.Controls.Add(Me.lbDifKoeff)
        Me.GroupBox25.Controls.Add(Me.btnDownDifKoeff)
        Me.GroupBox25.Controls.Add(Me.btnUpDifKoeff)
        Me.GroupBox25.Location = New System.Drawing.Point(162, 42)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(72, 96)
        Me.GroupBox25.TabIndex = 59
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Отбор"
        'lbDifKoeff
        Me.lbDifKoeff.AutoSize = True
        Me.lbDifKoeff.Location = New System.Drawing.Point(6, 16)
        Me.lbDifKoeff.Name = "lbDifKoeff"
        Me.lbDifKoeff.Size = New System.Drawing.Size(40, 13)
        Me.lbDifKoeff.TabIndex = 61
        Me.lbDifKoeff.Text = "1.0000"
        'btnDownDifKoeff
        Me.btnDownDifKoeff.Image = CType(resources.GetObject("btnDownDifKoeff.Image"), System.Drawing.Image)
        Me.btnDownDifKoeff.Location = New System.Drawing.Point(6, 64)
        Me.btnDownDifKoeff.Name = "btnDownDifKoeff"
        Me.btnDownDifKoeff.Size = New System.Drawing.Size(60, 26)
        Me.btnDownDifKoeff.TabIndex = 6
        Me.btnDownDifKoeff.UseVisualStyleBackColor = True
        'btnUpDifKoeff
        Me.btnUpDifKoeff.Image = CType(resources.GetObject("btnUpDifKoeff.Image"), System.Drawing.Image)
        Me.btnUpDifKoeff.Location = New System.Drawing.Point(6, 32)
        Me.btnUpDifKoeff.Name = "btnUpDifKoeff"
        Me.btnUpDifKoeff.Size = New System.Drawing.Size(60, 26)
        Me.btnUpDifKoeff.TabIndex = 5
        Me.btnUpDifKoeff.UseVisualStyleBackColor = True
        'GroupBox24
        Me.GroupBox24.Controls.Add(Me.lbObrKoeff)
        Me.GroupBox24.Controls.Add(Me.btnDownObrKoeff)
        Me.GroupBox24.Controls.Add(Me.btnUpObrKoeff)
        Me.GroupBox24.Location = New System.Drawing.Point(84, 42)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(72, 96)
        Me.GroupBox24.TabIndex = 58
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Обратка"
        'lbObrKoeff
        Me.lbObrKoeff.AutoSize = True
        Me.lbObrKoeff.Location = New System.Drawing.Point(6, 16)
        Me.lbObrKoeff.Name = "lbObrKoeff"
        Me.lbObrKoeff.Size = New System.Drawing.Size(40, 13)
        Me.lbObrKoeff.TabIndex = 61
        Me.lbObrKoeff.Text = "1.0000"
        'btnDownObrKoeff
        Me.btnDownObrKoeff.Image = CType(resources.GetObject("btnDownObrKoeff.Image"), System.Drawing.Image)
        Me.btnDownObrKoeff.Location = New System.Drawing.Point(6, 64)
        Me.btnDownObrKoeff.Name = "btnDownObrKoeff"
        Me.btnDownObrKoeff.Size = New System.Drawing.Size(60, 26)
        Me.btnDownObrKoeff.TabIndex = 4
        Me.btnDownObrKoeff.UseVisualStyleBackColor = True
        'btnUpObrKoeff
        Me.btnUpObrKoeff.Image = CType(resources.GetObject("btnUpObrKoeff.Image"), System.Drawing.Image)
        Me.btnUpObrKoeff.Location = New System.Drawing.Point(6, 32)
        Me.btnUpObrKoeff.Name = "btnUpObrKoeff"
        Me.btnUpObrKoeff.Size = New System.Drawing.Size(60, 26)
        Me.btnUpObrKoeff.TabIndex = 3
        Me.btnUpObrKoeff.UseVisualStyleBackColor = True
        'lbReshimrabotyTek
        Me.lbReshimrabotyTek.AutoSize = True
        Me.lbReshimrabotyTek.Location = New System.Drawing.Point(7, 78)
        Me.lbReshimrabotyTek.Name = "lbReshimrabotyTek"
        Me.lbReshimrabotyTek.Size = New System.Drawing.Size(165, 13)
        Me.lbReshimrabotyTek.TabIndex = 56
        Me.lbReshimrabotyTek.Text = "Текущий режим работы: _____"
        'btnEraseGrafiki
        Me.btnEraseGrafiki.Location = New System.Drawing.Point(10, 221)
        Me.btnEraseGrafiki.Name = "btnEraseGrafiki"
        Me.btnEraseGrafiki.Size = New System.Drawing.Size(189, 43)
        Me.btnEraseGrafiki.TabIndex = 55
        Me.btnEraseGrafiki.Text = "Очистить график"
        Me.btnEraseGrafiki.UseVisualStyleBackColor = True
        'cbObemDif
        Me.cbObemDif.AutoSize = True
        Me.cbObemDif.Checked = True
        Me.cbObemDif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbObemDif.Location = New System.Drawing.Point(10, 172)
        Me.cbObemDif.Name = "cbObemDif"
        Me.cbObemDif.Size = New System.Drawing.Size(132, 17)
        Me.cbObemDif.TabIndex = 7
        Me.cbObemDif.Text = "Накопленный объем"
        Me.cbObemDif.UseVisualStyleBackColor = True
        'cbSpeedDif
        Me.cbSpeedDif.AutoSize = True
        Me.cbSpeedDif.Checked = True
        Me.cbSpeedDif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSpeedDif.Location = New System.Drawing.Point(10, 149)
        Me.cbSpeedDif.Name = "cbSpeedDif"
        Me.cbSpeedDif.Size = New System.Drawing.Size(150, 17)
        Me.cbSpeedDif.TabIndex = 6
        Me.cbSpeedDif.Text = "Скорость потока отбора"
        Me.cbSpeedDif.UseVisualStyleBackColor = True
        'cbSpeedObr
        Me.cbSpeedObr.AutoSize = True
        Me.cbSpeedObr.Checked = True
        Me.cbSpeedObr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSpeedObr.Location = New System.Drawing.Point(10, 126)
        Me.cbSpeedObr.Name = "cbSpeedObr"
        Me.cbSpeedObr.Size = New System.Drawing.Size(199, 17)
        Me.cbSpeedObr.TabIndex = 5
        Me.cbSpeedObr.Text = "Скорость потока камеры обратки"
        Me.cbSpeedObr.UseVisualStyleBackColor = True
        'cbSpeedPod
        Me.cbSpeedPod.AutoSize = True
        Me.cbSpeedPod.Checked = True
        Me.cbSpeedPod.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSpeedPod.Location = New System.Drawing.Point(10, 103)
        Me.cbSpeedPod.Name = "cbSpeedPod"
        Me.cbSpeedPod.Size = New System.Drawing.Size(193, 17)
        Me.cbSpeedPod.TabIndex = 4
        Me.cbSpeedPod.Text = "Скорость потока камеры подачи"
        Me.cbSpeedPod.UseVisualStyleBackColor = True
        'lbVmeshetelstvoDat
        Me.lbVmeshetelstvoDat.AutoSize = True
        Me.lbVmeshetelstvoDat.Location = New System.Drawing.Point(7, 56)
        Me.lbVmeshetelstvoDat.Name = "lbVmeshetelstvoDat"
        Me.lbVmeshetelstvoDat.Size = New System.Drawing.Size(163, 13)
        Me.lbVmeshetelstvoDat.TabIndex = 3
        Me.lbVmeshetelstvoDat.Text = "Датчик вмешательства: _____"
        'lbTemperObr
        Me.lbTemperObr.AutoSize = True
        Me.lbTemperObr.Location = New System.Drawing.Point(7, 34)
        Me.lbTemperObr.Name = "lbTemperObr"
        Me.lbTemperObr.Size = New System.Drawing.Size(197, 13)
        Me.lbTemperObr.TabIndex = 2
        Me.lbTemperObr.Text = "Температура камеры обратки: _____"
        'lbTemperPod
        Me.lbTemperPod.AutoSize = True
        Me.lbTemperPod.Location = New System.Drawing.Point(7, 12)
        Me.lbTemperPod.Name = "lbTemperPod"
        Me.lbTemperPod.Size = New System.Drawing.Size(191, 13)
        Me.lbTemperPod.TabIndex = 1
        Me.lbTemperPod.Text = "Температура камеры подачи: _____"
        'TChart1
        Me.TChart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TChart1.Aspect.ElevationFloat = 345.0R
        Me.TChart1.Aspect.RotationFloat = 345.0R
        Me.TChart1.Aspect.View3D = False
        Me.TChart1.Axes.Bottom.Automatic = True
        Me.TChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Bottom.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Bottom.Labels.Font.Shadow.Visible = False
        Me.TChart1.Axes.Bottom.Labels.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Bottom.Labels.Shadow.Visible = False
        Me.TChart1.Axes.Bottom.Title.Caption = "с"
        Me.TChart1.Axes.Bottom.Title.Font.Shadow.Visible = False
        Me.TChart1.Axes.Bottom.Title.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Bottom.Title.Lines = New String() {"с"}
        Me.TChart1.Axes.Bottom.Title.Shadow.Visible = False
        Me.TChart1.Axes.Depth.Automatic = True
        Me.TChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Depth.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Depth.Labels.Font.Shadow.Visible = False
        Me.TChart1.Axes.Depth.Labels.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Depth.Labels.Shadow.Visible = False
        Me.TChart1.Axes.Depth.Title.Font.Shadow.Visible = False
        Me.TChart1.Axes.Depth.Title.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Depth.Title.Shadow.Visible = False
        Me.TChart1.Axes.DepthTop.Automatic = True
        Me.TChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.DepthTop.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.DepthTop.Labels.Font.Shadow.Visible = False
        Me.TChart1.Axes.DepthTop.Labels.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.DepthTop.Labels.Shadow.Visible = False
        Me.TChart1.Axes.DepthTop.Title.Font.Shadow.Visible = False
        Me.TChart1.Axes.DepthTop.Title.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.DepthTop.Title.Shadow.Visible = False
        Me.TChart1.Axes.Left.Automatic = True
        Me.TChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Left.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Left.Labels.Font.Shadow.Visible = False
        Me.TChart1.Axes.Left.Labels.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Left.Labels.Shadow.Visible = False
        Me.TChart1.Axes.Left.Title.Angle = 0
        Me.TChart1.Axes.Left.Title.Caption = "л/ч"
        Me.TChart1.Axes.Left.Title.Font.Shadow.Visible = False
        Me.TChart1.Axes.Left.Title.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Left.Title.Lines = New String() {"л/ч"}
        Me.TChart1.Axes.Left.Title.Shadow.Visible = False
        Me.TChart1.Axes.Right.Automatic = True
        Me.TChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Right.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Right.Labels.Font.Shadow.Visible = False
        Me.TChart1.Axes.Right.Labels.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Right.Labels.Shadow.Visible = False
        Me.TChart1.Axes.Right.Title.Font.Shadow.Visible = False
        Me.TChart1.Axes.Right.Title.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Right.Title.Shadow.Visible = False
        Me.TChart1.Axes.Right.Visible = False
        Me.TChart1.Axes.Top.Automatic = True
        Me.TChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Top.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Top.Labels.Font.Shadow.Visible = False
        Me.TChart1.Axes.Top.Labels.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Top.Labels.Shadow.Visible = False
        Me.TChart1.Axes.Top.Title.Font.Shadow.Visible = False
        Me.TChart1.Axes.Top.Title.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Axes.Top.Title.Lines = New String() {""}
        Me.TChart1.Axes.Top.Title.Shadow.Visible = False
        Me.TChart1.Axes.Top.Visible = False
        Me.TChart1.BackColor = System.Drawing.Color.Transparent
        Me.TChart1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TChart1.Footer.Font.Shadow.Visible = False
        Me.TChart1.Footer.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Footer.Shadow.Visible = False
        Me.TChart1.Header.Font.Shadow.Visible = False
        Me.TChart1.Header.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Header.Lines = New String() {"TeeChart"}
        Me.TChart1.Header.Shadow.Visible = False
        Me.TChart1.Header.Visible = False
        Me.TChart1.Legend.Font.Shadow.Visible = False
        Me.TChart1.Legend.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Legend.Title.Font.Bold = True
        Me.TChart1.Legend.Title.Font.Shadow.Visible = False
        Me.TChart1.Legend.Title.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.Legend.Title.Pen.Visible = False
        Me.TChart1.Legend.Title.Shadow.Visible = False
        Me.TChart1.Location = New System.Drawing.Point(257, 3)
        Me.TChart1.Name = "TChart1"
        Me.TChart1.Panel.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Panel.Shadow.Visible = False
        Me.TChart1.Series.Add(Me.Line1)
        Me.TChart1.Series.Add(Me.Line2)
        Me.TChart1.Series.Add(Me.Line3)
        Me.TChart1.Series.Add(Me.Line4)
        Me.TChart1.Size = New System.Drawing.Size(664, 413)
        Me.TChart1.SubFooter.Font.Shadow.Visible = False
        Me.TChart1.SubFooter.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.SubFooter.Shadow.Visible = False
        Me.TChart1.SubHeader.Font.Shadow.Visible = False
        Me.TChart1.SubHeader.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.TChart1.SubHeader.Shadow.Visible = False
        Me.TChart1.TabIndex = 0
        Me.TChart1.Walls.Back.AutoHide = False
        Me.TChart1.Walls.Back.Shadow.Visible = False
        Me.TChart1.Walls.Bottom.AutoHide = False
        Me.TChart1.Walls.Bottom.Shadow.Visible = False
        Me.TChart1.Walls.Left.AutoHide = False
        Me.TChart1.Walls.Left.Shadow.Visible = False
        Me.TChart1.Walls.Right.AutoHide = False
        Me.TChart1.Walls.Right.Shadow.Visible = False
        'Line1
        Me.Line1.Brush.Color = System.Drawing.Color.Red
        Me.Line1.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line1.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.Line1.Marks.Callout.ArrowHeadSize = 8
        Me.Line1.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.Line1.Marks.Callout.Distance = 0
        Me.Line1.Marks.Callout.Draw3D = False
        Me.Line1.Marks.Callout.Length = 10
        Me.Line1.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.Line1.Marks.Font.Shadow.Visible = False
        Me.Line1.Marks.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.Line1.Pointer.Brush.Color = System.Drawing.Color.Red
        Me.Line1.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.Line1.Title = "Подача"
        Me.Line1.XValues.DataMember = "X"
        Me.Line1.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line1.YValues.DataMember = "Y"
        'Line2
        Me.Line2.Brush.Color = System.Drawing.Color.Green
        Me.Line2.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line2.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.Line2.Marks.Callout.ArrowHeadSize = 8
        Me.Line2.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.Line2.Marks.Callout.Distance = 0
        Me.Line2.Marks.Callout.Draw3D = False
        Me.Line2.Marks.Callout.Length = 10
        Me.Line2.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.Line2.Marks.Font.Shadow.Visible = False
        Me.Line2.Marks.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.Line2.Pointer.Brush.Color = System.Drawing.Color.Green
        Me.Line2.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.Line2.Title = "Обратка"
        Me.Line2.XValues.DataMember = "X"
        Me.Line2.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line2.YValues.DataMember = "Y"
        'Line3
        Me.Line3.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line3.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Line3.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.Line3.Marks.Callout.ArrowHeadSize = 8
        Me.Line3.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.Line3.Marks.Callout.Distance = 0
        Me.Line3.Marks.Callout.Draw3D = False
        Me.Line3.Marks.Callout.Length = 10
        Me.Line3.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.Line3.Marks.Font.Shadow.Visible = False
        Me.Line3.Marks.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.Line3.Pointer.Brush.Color = System.Drawing.Color.Yellow
        Me.Line3.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.Line3.Title = "Отбор"
        Me.Line3.XValues.DataMember = "X"
        Me.Line3.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line3.YValues.DataMember = "Y"
        'Line4
        Me.Line4.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line4.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line4.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.Line4.Marks.Callout.ArrowHeadSize = 8
        Me.Line4.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.Line4.Marks.Callout.Distance = 0
        Me.Line4.Marks.Callout.Draw3D = False
        Me.Line4.Marks.Callout.Length = 10
        Me.Line4.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.Line4.Marks.Font.Shadow.Visible = False
        Me.Line4.Marks.Font.Unit = System.Drawing.GraphicsUnit.World
        Me.Line4.Pointer.Brush.Color = System.Drawing.Color.Blue
        Me.Line4.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.Line4.Title = "Объем"
        Me.Line4.XValues.DataMember = "X"
        Me.Line4.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line4.YValues.DataMember = "Y"
        'TabPage4
        Me.TabPage4.Controls.Add(Me.btnProdactionKonfig)
        Me.TabPage4.Controls.Add(Me.ProgressBar1)
        Me.TabPage4.Controls.Add(Me.rtbTemp)
        Me.TabPage4.Controls.Add(Me.btnUpdate)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(924, 419)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Обновление/Восстановление"
        Me.TabPage4.UseVisualStyleBackColor = True
        'btnProdactionKonfig
        Me.btnProdactionKonfig.Location = New System.Drawing.Point(6, 362)
        Me.btnProdactionKonfig.Name = "btnProdactionKonfig"
        Me.btnProdactionKonfig.Size = New System.Drawing.Size(295, 45)
        Me.btnProdactionKonfig.TabIndex = 5
        Me.btnProdactionKonfig.Text = "Установить заводские настройки"
        Me.btnProdactionKonfig.UseVisualStyleBackColor = True
        'ProgressBar1
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 319)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(295, 37)
        Me.ProgressBar1.TabIndex = 4
        'rtbTemp
        Me.rtbTemp.Location = New System.Drawing.Point(7, 55)
        Me.rtbTemp.Name = "rtbTemp"
        Me.rtbTemp.Size = New System.Drawing.Size(295, 258)
        Me.rtbTemp.TabIndex = 3
        Me.rtbTemp.Text = ""
        'btnUpdate
        Me.btnUpdate.Location = New System.Drawing.Point(7, 12)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(295, 37)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "Обновление встроенного ПО"
        Me.btnUpdate.UseVisualStyleBackColor = True
        'lbModel
        Me.lbModel.AutoSize = True
        Me.lbModel.Location = New System.Drawing.Point(12, 35)
        Me.lbModel.Name = "lbModel"
        Me.lbModel.Size = New System.Drawing.Size(112, 13)
        Me.lbModel.TabIndex = 2
        Me.lbModel.Text = "Модель: __________"
        'lbSerNom
        Me.lbSerNom.AutoSize = True
        Me.lbSerNom.Location = New System.Drawing.Point(179, 35)
        Me.lbSerNom.Name = "lbSerNom"
        Me.lbSerNom.Size = New System.Drawing.Size(159, 13)
        Me.lbSerNom.TabIndex = 3
        Me.lbSerNom.Text = "Серийный номер: __________"
        'lbVerHard
        Me.lbVerHard.AutoSize = True
        Me.lbVerHard.Location = New System.Drawing.Point(12, 58)
        Me.lbVerHard.Name = "lbVerHard"
        Me.lbVerHard.Size = New System.Drawing.Size(136, 13)
        Me.lbVerHard.TabIndex = 4
        Me.lbVerHard.Text = "Аппаратная версия: ____"
        'lbVerFirm
        Me.lbVerFirm.AutoSize = True
        Me.lbVerFirm.Location = New System.Drawing.Point(179, 58)
        Me.lbVerFirm.Name = "lbVerFirm"
        Me.lbVerFirm.Size = New System.Drawing.Size(127, 13)
        Me.lbVerFirm.TabIndex = 5
        Me.lbVerFirm.Text = "Версия прошивки: ____"
        'lbDataKalibr
        Me.lbDataKalibr.AutoSize = True
        Me.lbDataKalibr.Location = New System.Drawing.Point(373, 35)
        Me.lbDataKalibr.Name = "lbDataKalibr"
        Me.lbDataKalibr.Size = New System.Drawing.Size(172, 13)
        Me.lbDataKalibr.TabIndex = 6
        Me.lbDataKalibr.Text = "Дата изготовления: __________"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(573, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Версия загрузчика: 0,3"
        'Timer1
        Me.Timer1.Interval = 60
        'Timer2
        Me.Timer2.Interval = 2
        'SerialPort1
        Me.SerialPort1.BaudRate = 19200
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslbStatus, Me.tsspsProgress})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 529)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(933, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        'tsslbStatus
        Me.tsslbStatus.Name = "tsslbStatus"
        Me.tsslbStatus.Size = New System.Drawing.Size(55, 17)
        Me.tsslbStatus.Text = "Загрузка"
        'tsspsProgress
        Me.tsspsProgress.Name = "tsspsProgress"
        Me.tsspsProgress.Size = New System.Drawing.Size(100, 16)
        'OpenFileDialog1
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        'lbVerProt
        Me.lbVerProt.AutoSize = True
        Me.lbVerProt.Location = New System.Drawing.Point(373, 58)
        Me.lbVerProt.Name = "lbVerProt"
        Me.lbVerProt.Size = New System.Drawing.Size(124, 13)
        Me.lbVerProt.TabIndex = 9
        Me.lbVerProt.Text = "Версия протокола: ___"
        'btnReload
        Me.btnReload.Location = New System.Drawing.Point(814, 35)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(113, 42)
        Me.btnReload.TabIndex = 10
        Me.btnReload.Text = "Перечитать данные"
        Me.btnReload.UseVisualStyleBackColor = True
        'cbReadCounters1s
        Me.cbReadCounters1s.AutoSize = True
        Me.cbReadCounters1s.Checked = True
        Me.cbReadCounters1s.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbReadCounters1s.Location = New System.Drawing.Point(116, 387)
        Me.cbReadCounters1s.Name = "cbReadCounters1s"
        Me.cbReadCounters1s.Size = New System.Drawing.Size(110, 17)
        Me.cbReadCounters1s.TabIndex = 58
        Me.cbReadCounters1s.Text = "Читать счетчики"
        Me.cbReadCounters1s.UseVisualStyleBackColor = True
        'SelbeTra
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 551)
        Me.Controls.Add(Me.btnReload)
        Me.Controls.Add(Me.lbVerProt)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbDataKalibr)
        Me.Controls.Add(Me.lbVerFirm)
        Me.Controls.Add(Me.lbVerHard)
        Me.Controls.Add(Me.lbSerNom)
        Me.Controls.Add(Me.lbModel)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SelbeTra"
        Me.Text = "TELVETIA DELTA User Configurator vX.XX"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
