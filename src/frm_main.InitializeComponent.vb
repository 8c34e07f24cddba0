Partial Public Class frm_main
    Inherits System.Windows.Forms.Form

    'Initialisation
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_main))
        Dim IGColPattern1 As TenTec.Windows.iGridLib.iGColPattern = New TenTec.Windows.iGridLib.iGColPattern()
        Dim IGColPattern2 As TenTec.Windows.iGridLib.iGColPattern = New TenTec.Windows.iGridLib.iGColPattern()
        Me.IGrid2Col0CellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2Col0ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid2Col1CellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2Col1ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDatIn = New System.Windows.Forms.TextBox()
        Me.btnGetDataFromEEPROM = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.labErrorInLines = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.check_fErr = New System.Windows.Forms.CheckBox()
        Me.check_fErr_3 = New System.Windows.Forms.CheckBox()
        Me.check_fErr_2 = New System.Windows.Forms.CheckBox()
        Me.check_fErr_1 = New System.Windows.Forms.CheckBox()
        Me.labAnzTreffer = New System.Windows.Forms.Label()
        Me.check_filterDate = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nud_fNumber2 = New System.Windows.Forms.NumericUpDown()
        Me.nud_fNumber1 = New System.Windows.Forms.NumericUpDown()
        Me.check_filterNumber = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grp_filterDate = New System.Windows.Forms.GroupBox()
        Me.btnKW1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtp_fDate2 = New System.Windows.Forms.DateTimePicker()
        Me.dtp_fDate1 = New System.Windows.Forms.DateTimePicker()
        Me.check_fErr_OK = New System.Windows.Forms.CheckBox()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.btnCopyList = New System.Windows.Forms.Button()
        Me.btnPrintList = New System.Windows.Forms.Button()
        Me.btnApplyFilter = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnCopyStatistik = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid2RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.grpOpt_language = New System.Windows.Forms.GroupBox()
        Me.labTranslatedBy = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.cmbLangSel = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grpOpt_Connection = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.labSeriellportNotChangeableInfo = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.cmbSerialPorts = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpOpt_Protocols = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.cmbPrintFont = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grpOpt_App = New System.Windows.Forms.GroupBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.txtDataFolder = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.labHelpText = New System.Windows.Forms.Label()
        Me.labHelpLinkURL = New System.Windows.Forms.LinkLabel()
        Me.labHelpLinkTitle = New System.Windows.Forms.Label()
        Me.iml32 = New System.Windows.Forms.ImageList(Me.components)
        Me.qq_checkOpenCOM = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.nfiMain = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FensterOeffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenempfangStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WiederherstellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.prnt = New System.Drawing.Printing.PrintDocument()
        Me.prdlg = New System.Windows.Forms.PrintDialog()
        Me.tmrZeilenvorschub = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpExpert = New System.Windows.Forms.GroupBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnClearIncomingData = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtDEBUG = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnShowHelp = New System.Windows.Forms.Button()
        Me.ButtonListBar1 = New stundata.vbAccelerator.Controls.ListBar.ButtonListBar()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nud_fNumber2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_fNumber1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_filterDate.SuspendLayout()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.grpOpt_language.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOpt_Connection.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOpt_Protocols.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOpt_App.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grpExpert.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.ImageList = Me.iml32
        Me.TabControl1.ItemSize = New System.Drawing.Size(151, 15)
        Me.TabControl1.Location = New System.Drawing.Point(108, -10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(643, 576)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtDatIn)
        Me.TabPage1.Controls.Add(Me.btnGetDataFromEEPROM)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 19)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(635, 553)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Datenempfang"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Eingehende Daten:"
        '
        'txtDatIn
        '
        Me.txtDatIn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDatIn.Location = New System.Drawing.Point(17, 119)
        Me.txtDatIn.Multiline = True
        Me.txtDatIn.Name = "txtDatIn"
        Me.txtDatIn.ReadOnly = True
        Me.txtDatIn.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDatIn.Size = New System.Drawing.Size(600, 423)
        Me.txtDatIn.TabIndex = 6
        Me.txtDatIn.WordWrap = False
        '
        'btnGetDataFromEEPROM
        '
        Me.btnGetDataFromEEPROM.ImageKey = "setupapi_25.ico"
        Me.btnGetDataFromEEPROM.Location = New System.Drawing.Point(17, 39)
        Me.btnGetDataFromEEPROM.Name = "btnGetDataFromEEPROM"
        Me.btnGetDataFromEEPROM.Size = New System.Drawing.Size(184, 47)
        Me.btnGetDataFromEEPROM.TabIndex = 1
        Me.btnGetDataFromEEPROM.Text = "Daten aus Speicher auslesen"
        Me.btnGetDataFromEEPROM.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGetDataFromEEPROM.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(453, 98)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(147, 24)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "Speicher löschen"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.labErrorInLines)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.labAnzTreffer)
        Me.TabPage2.Controls.Add(Me.check_filterDate)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.grp_filterDate)
        Me.TabPage2.Controls.Add(Me.check_fErr_OK)
        Me.TabPage2.Controls.Add(Me.IGrid1)
        Me.TabPage2.Controls.Add(Me.btnCopyList)
        Me.TabPage2.Controls.Add(Me.btnPrintList)
        Me.TabPage2.Controls.Add(Me.btnApplyFilter)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 19)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(635, 553)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Auswertung / Suche  "
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'labErrorInLines
        '
        Me.labErrorInLines.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labErrorInLines.BackColor = System.Drawing.Color.Firebrick
        Me.labErrorInLines.ForeColor = System.Drawing.Color.White
        Me.labErrorInLines.Location = New System.Drawing.Point(299, 532)
        Me.labErrorInLines.Name = "labErrorInLines"
        Me.labErrorInLines.Size = New System.Drawing.Size(302, 18)
        Me.labErrorInLines.TabIndex = 9
        Me.labErrorInLines.Text = "Achtung: einige Datensätze konnten nicht gelesen werden!"
        Me.labErrorInLines.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.labErrorInLines.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.check_fErr)
        Me.GroupBox1.Controls.Add(Me.check_fErr_3)
        Me.GroupBox1.Controls.Add(Me.check_fErr_2)
        Me.GroupBox1.Controls.Add(Me.check_fErr_1)
        Me.GroupBox1.Location = New System.Drawing.Point(198, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 77)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "      nach Fehler filtern:"
        '
        'check_fErr
        '
        Me.check_fErr.AutoSize = True
        Me.check_fErr.Location = New System.Drawing.Point(10, 0)
        Me.check_fErr.Name = "check_fErr"
        Me.check_fErr.Size = New System.Drawing.Size(15, 14)
        Me.check_fErr.TabIndex = 4
        Me.check_fErr.UseVisualStyleBackColor = True
        '
        'check_fErr_3
        '
        Me.check_fErr_3.AutoSize = True
        Me.check_fErr_3.Enabled = False
        Me.check_fErr_3.Location = New System.Drawing.Point(10, 55)
        Me.check_fErr_3.Name = "check_fErr_3"
        Me.check_fErr_3.Size = New System.Drawing.Size(64, 17)
        Me.check_fErr_3.TabIndex = 3
        Me.check_fErr_3.Text = "Herzzeit"
        Me.check_fErr_3.UseVisualStyleBackColor = True
        '
        'check_fErr_2
        '
        Me.check_fErr_2.AutoSize = True
        Me.check_fErr_2.Enabled = False
        Me.check_fErr_2.Location = New System.Drawing.Point(10, 38)
        Me.check_fErr_2.Name = "check_fErr_2"
        Me.check_fErr_2.Size = New System.Drawing.Size(64, 17)
        Me.check_fErr_2.TabIndex = 2
        Me.check_fErr_2.Text = "Kopfzeit"
        Me.check_fErr_2.UseVisualStyleBackColor = True
        '
        'check_fErr_1
        '
        Me.check_fErr_1.AutoSize = True
        Me.check_fErr_1.Enabled = False
        Me.check_fErr_1.Location = New System.Drawing.Point(10, 21)
        Me.check_fErr_1.Name = "check_fErr_1"
        Me.check_fErr_1.Size = New System.Drawing.Size(87, 17)
        Me.check_fErr_1.TabIndex = 1
        Me.check_fErr_1.Text = "Stromanstieg"
        Me.check_fErr_1.UseVisualStyleBackColor = True
        '
        'labAnzTreffer
        '
        Me.labAnzTreffer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labAnzTreffer.AutoSize = True
        Me.labAnzTreffer.Location = New System.Drawing.Point(13, 535)
        Me.labAnzTreffer.Name = "labAnzTreffer"
        Me.labAnzTreffer.Size = New System.Drawing.Size(81, 13)
        Me.labAnzTreffer.TabIndex = 8
        Me.labAnzTreffer.Text = "Anzahl Einträge"
        '
        'check_filterDate
        '
        Me.check_filterDate.AutoSize = True
        Me.check_filterDate.Location = New System.Drawing.Point(19, 31)
        Me.check_filterDate.Name = "check_filterDate"
        Me.check_filterDate.Size = New System.Drawing.Size(15, 14)
        Me.check_filterDate.TabIndex = 4
        Me.check_filterDate.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nud_fNumber2)
        Me.GroupBox3.Controls.Add(Me.nud_fNumber1)
        Me.GroupBox3.Controls.Add(Me.check_filterNumber)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(344, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(153, 77)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "       Filter nach lfd. Nummer"
        Me.GroupBox3.Visible = False
        '
        'nud_fNumber2
        '
        Me.nud_fNumber2.Enabled = False
        Me.nud_fNumber2.Location = New System.Drawing.Point(37, 49)
        Me.nud_fNumber2.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nud_fNumber2.Name = "nud_fNumber2"
        Me.nud_fNumber2.Size = New System.Drawing.Size(73, 20)
        Me.nud_fNumber2.TabIndex = 6
        Me.nud_fNumber2.Value = New Decimal(New Integer() {9999999, 0, 0, 0})
        '
        'nud_fNumber1
        '
        Me.nud_fNumber1.Enabled = False
        Me.nud_fNumber1.Location = New System.Drawing.Point(37, 20)
        Me.nud_fNumber1.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nud_fNumber1.Name = "nud_fNumber1"
        Me.nud_fNumber1.Size = New System.Drawing.Size(73, 20)
        Me.nud_fNumber1.TabIndex = 5
        '
        'check_filterNumber
        '
        Me.check_filterNumber.AutoSize = True
        Me.check_filterNumber.Enabled = False
        Me.check_filterNumber.Location = New System.Drawing.Point(11, 0)
        Me.check_filterNumber.Name = "check_filterNumber"
        Me.check_filterNumber.Size = New System.Drawing.Size(15, 14)
        Me.check_filterNumber.TabIndex = 4
        Me.check_filterNumber.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "bis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "von"
        '
        'grp_filterDate
        '
        Me.grp_filterDate.Controls.Add(Me.btnKW1)
        Me.grp_filterDate.Controls.Add(Me.Label3)
        Me.grp_filterDate.Controls.Add(Me.Label2)
        Me.grp_filterDate.Controls.Add(Me.dtp_fDate2)
        Me.grp_filterDate.Controls.Add(Me.dtp_fDate1)
        Me.grp_filterDate.Enabled = False
        Me.grp_filterDate.Location = New System.Drawing.Point(7, 32)
        Me.grp_filterDate.Name = "grp_filterDate"
        Me.grp_filterDate.Size = New System.Drawing.Size(180, 77)
        Me.grp_filterDate.TabIndex = 2
        Me.grp_filterDate.TabStop = False
        Me.grp_filterDate.Text = "       Filter nach Datum"
        '
        'btnKW1
        '
        Me.btnKW1.Location = New System.Drawing.Point(130, 17)
        Me.btnKW1.Name = "btnKW1"
        Me.btnKW1.Size = New System.Drawing.Size(35, 23)
        Me.btnKW1.TabIndex = 5
        Me.btnKW1.Text = "KW"
        Me.btnKW1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "bis"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "von"
        '
        'dtp_fDate2
        '
        Me.dtp_fDate2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_fDate2.Location = New System.Drawing.Point(37, 48)
        Me.dtp_fDate2.Name = "dtp_fDate2"
        Me.dtp_fDate2.Size = New System.Drawing.Size(91, 20)
        Me.dtp_fDate2.TabIndex = 1
        '
        'dtp_fDate1
        '
        Me.dtp_fDate1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_fDate1.Location = New System.Drawing.Point(37, 19)
        Me.dtp_fDate1.Name = "dtp_fDate1"
        Me.dtp_fDate1.Size = New System.Drawing.Size(91, 20)
        Me.dtp_fDate1.TabIndex = 0
        '
        'check_fErr_OK
        '
        Me.check_fErr_OK.AutoSize = True
        Me.check_fErr_OK.Enabled = False
        Me.check_fErr_OK.Location = New System.Drawing.Point(698, 57)
        Me.check_fErr_OK.Name = "check_fErr_OK"
        Me.check_fErr_OK.Size = New System.Drawing.Size(82, 17)
        Me.check_fErr_OK.TabIndex = 0
        Me.check_fErr_OK.Text = "ohne Fehler"
        Me.check_fErr_OK.UseVisualStyleBackColor = True
        Me.check_fErr_OK.Visible = False
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
        Me.IGrid1.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
        Me.IGrid1.Header.Height = 19
        Me.IGrid1.ImageList = Me.ImageList1
        Me.IGrid1.Location = New System.Drawing.Point(7, 143)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.ReadOnly = True
        Me.IGrid1.RowTextCol.CellStyle = Me.IGrid1RowTextColCellStyle
        Me.IGrid1.Size = New System.Drawing.Size(619, 386)
        Me.IGrid1.TabIndex = 0
        '
        'IGrid1DefaultCellStyle
        '
        '
        'IGrid1DefaultColHdrStyle
        '
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Escript_496.ico")
        '
        'IGrid1RowTextColCellStyle
        '
        '
        'btnCopyList
        '
        Me.btnCopyList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopyList.Image = CType(resources.GetObject("btnCopyList.Image"), System.Drawing.Image)
        Me.btnCopyList.Location = New System.Drawing.Point(413, 114)
        Me.btnCopyList.Name = "btnCopyList"
        Me.btnCopyList.Size = New System.Drawing.Size(213, 25)
        Me.btnCopyList.TabIndex = 6
        Me.btnCopyList.Text = "Liste in Zwischenablage kopieren"
        Me.btnCopyList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCopyList.UseVisualStyleBackColor = True
        '
        'btnPrintList
        '
        Me.btnPrintList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintList.Image = CType(resources.GetObject("btnPrintList.Image"), System.Drawing.Image)
        Me.btnPrintList.Location = New System.Drawing.Point(280, 114)
        Me.btnPrintList.Name = "btnPrintList"
        Me.btnPrintList.Size = New System.Drawing.Size(126, 25)
        Me.btnPrintList.TabIndex = 5
        Me.btnPrintList.Text = "Liste drucken"
        Me.btnPrintList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrintList.UseVisualStyleBackColor = True
        '
        'btnApplyFilter
        '
        Me.btnApplyFilter.Image = CType(resources.GetObject("btnApplyFilter.Image"), System.Drawing.Image)
        Me.btnApplyFilter.Location = New System.Drawing.Point(7, 114)
        Me.btnApplyFilter.Name = "btnApplyFilter"
        Me.btnApplyFilter.Size = New System.Drawing.Size(166, 25)
        Me.btnApplyFilter.TabIndex = 4
        Me.btnApplyFilter.Text = "gefilterte Liste anzeigen"
        Me.btnApplyFilter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnApplyFilter.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnCopyStatistik)
        Me.TabPage5.Controls.Add(Me.ListBox1)
        Me.TabPage5.Controls.Add(Me.MonthCalendar1)
        Me.TabPage5.ImageKey = "GRAPH_261.ico"
        Me.TabPage5.Location = New System.Drawing.Point(4, 19)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(635, 553)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Statistik  "
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnCopyStatistik
        '
        Me.btnCopyStatistik.Location = New System.Drawing.Point(106, 216)
        Me.btnCopyStatistik.Name = "btnCopyStatistik"
        Me.btnCopyStatistik.Size = New System.Drawing.Size(75, 23)
        Me.btnCopyStatistik.TabIndex = 2
        Me.btnCopyStatistik.Text = "kopieren"
        Me.btnCopyStatistik.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(207, 40)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(417, 199)
        Me.ListBox1.TabIndex = 1
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(17, 40)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.IGrid2)
        Me.TabPage3.Controls.Add(Me.Button6)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 19)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(635, 553)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Betäuber konfigurieren"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(186, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(173, 25)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Datum/Uhrzeit setzen"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(33, 529)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(582, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Achtung: Der Betäuber kann während dem Parameter-Bearbeiten nicht verwendet werde" & _
            "n!"
        '
        'IGrid2
        '
        Me.IGrid2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        IGColPattern1.CellStyle = Me.IGrid2Col0CellStyle
        IGColPattern1.ColHdrStyle = Me.IGrid2Col0ColHdrStyle
        IGColPattern1.Text = "Property"
        IGColPattern1.Width = 223
        IGColPattern2.CellStyle = Me.IGrid2Col1CellStyle
        IGColPattern2.ColHdrStyle = Me.IGrid2Col1ColHdrStyle
        IGColPattern2.Text = "Value"
        IGColPattern2.Width = 353
        Me.IGrid2.Cols.AddRange(New TenTec.Windows.iGridLib.iGColPattern() {IGColPattern1, IGColPattern2})
        Me.IGrid2.DefaultCol.CellStyle = Me.IGrid2DefaultCellStyle
        Me.IGrid2.DefaultCol.ColHdrStyle = Me.IGrid2DefaultColHdrStyle
        Me.IGrid2.Enabled = False
        Me.IGrid2.Header.Height = 19
        Me.IGrid2.Location = New System.Drawing.Point(3, 67)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.RowTextCol.CellStyle = Me.IGrid2RowTextColCellStyle
        Me.IGrid2.Size = New System.Drawing.Size(618, 459)
        Me.IGrid2.TabIndex = 0
        '
        'IGrid2DefaultCellStyle
        '
        '
        'IGrid2DefaultColHdrStyle
        '
        '
        'IGrid2RowTextColCellStyle
        '
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(18, 36)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(161, 25)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Parameter einlesen"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.grpOpt_language)
        Me.TabPage4.Controls.Add(Me.grpOpt_Connection)
        Me.TabPage4.Controls.Add(Me.grpOpt_Protocols)
        Me.TabPage4.Controls.Add(Me.grpOpt_App)
        Me.TabPage4.ImageIndex = 3
        Me.TabPage4.Location = New System.Drawing.Point(4, 19)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(635, 553)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Programmoptionen"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'grpOpt_language
        '
        Me.grpOpt_language.Controls.Add(Me.labTranslatedBy)
        Me.grpOpt_language.Controls.Add(Me.PictureBox6)
        Me.grpOpt_language.Controls.Add(Me.cmbLangSel)
        Me.grpOpt_language.Controls.Add(Me.Label14)
        Me.grpOpt_language.Location = New System.Drawing.Point(25, 32)
        Me.grpOpt_language.Name = "grpOpt_language"
        Me.grpOpt_language.Size = New System.Drawing.Size(539, 76)
        Me.grpOpt_language.TabIndex = 26
        Me.grpOpt_language.TabStop = False
        Me.grpOpt_language.Text = "Select your Language / Wählen Sie Ihre Sprache"
        '
        'labTranslatedBy
        '
        Me.labTranslatedBy.AutoSize = True
        Me.labTranslatedBy.ForeColor = System.Drawing.Color.Gray
        Me.labTranslatedBy.Location = New System.Drawing.Point(58, 44)
        Me.labTranslatedBy.Name = "labTranslatedBy"
        Me.labTranslatedBy.Size = New System.Drawing.Size(45, 13)
        Me.labTranslatedBy.TabIndex = 23
        Me.labTranslatedBy.Text = "Label15"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(13, 25)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 22
        Me.PictureBox6.TabStop = False
        '
        'cmbLangSel
        '
        Me.cmbLangSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLangSel.FormattingEnabled = True
        Me.cmbLangSel.Location = New System.Drawing.Point(192, 25)
        Me.cmbLangSel.Name = "cmbLangSel"
        Me.cmbLangSel.Size = New System.Drawing.Size(175, 21)
        Me.cmbLangSel.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(58, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Sprachauswahl:"
        '
        'grpOpt_Connection
        '
        Me.grpOpt_Connection.Controls.Add(Me.PictureBox3)
        Me.grpOpt_Connection.Controls.Add(Me.Label11)
        Me.grpOpt_Connection.Controls.Add(Me.labSeriellportNotChangeableInfo)
        Me.grpOpt_Connection.Controls.Add(Me.CheckBox2)
        Me.grpOpt_Connection.Controls.Add(Me.cmbSerialPorts)
        Me.grpOpt_Connection.Controls.Add(Me.Label1)
        Me.grpOpt_Connection.Location = New System.Drawing.Point(25, 121)
        Me.grpOpt_Connection.Name = "grpOpt_Connection"
        Me.grpOpt_Connection.Size = New System.Drawing.Size(540, 105)
        Me.grpOpt_Connection.TabIndex = 25
        Me.grpOpt_Connection.TabStop = False
        Me.grpOpt_Connection.Text = "Verbindung"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(13, 25)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 21
        Me.PictureBox3.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(189, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(273, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "nicht aktivieren, wenn Betäuber direkt angeschlossen ist"
        Me.Label11.Visible = False
        '
        'labSeriellportNotChangeableInfo
        '
        Me.labSeriellportNotChangeableInfo.AutoSize = True
        Me.labSeriellportNotChangeableInfo.ForeColor = System.Drawing.Color.Red
        Me.labSeriellportNotChangeableInfo.Location = New System.Drawing.Point(327, 21)
        Me.labSeriellportNotChangeableInfo.Name = "labSeriellportNotChangeableInfo"
        Me.labSeriellportNotChangeableInfo.Size = New System.Drawing.Size(196, 26)
        Me.labSeriellportNotChangeableInfo.TabIndex = 19
        Me.labSeriellportNotChangeableInfo.Text = "Seriell-Port kann nicht geändert werden," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "während er geöffnet ist."
        Me.labSeriellportNotChangeableInfo.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(192, 60)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(148, 17)
        Me.CheckBox2.TabIndex = 17
        Me.CheckBox2.Text = "Stick automatisch suchen"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'cmbSerialPorts
        '
        Me.cmbSerialPorts.FormattingEnabled = True
        Me.cmbSerialPorts.Location = New System.Drawing.Point(192, 22)
        Me.cmbSerialPorts.Name = "cmbSerialPorts"
        Me.cmbSerialPorts.Size = New System.Drawing.Size(121, 21)
        Me.cmbSerialPorts.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Serieller Port:"
        '
        'grpOpt_Protocols
        '
        Me.grpOpt_Protocols.Controls.Add(Me.PictureBox4)
        Me.grpOpt_Protocols.Controls.Add(Me.cmbPrintFont)
        Me.grpOpt_Protocols.Controls.Add(Me.Label9)
        Me.grpOpt_Protocols.Location = New System.Drawing.Point(25, 241)
        Me.grpOpt_Protocols.Name = "grpOpt_Protocols"
        Me.grpOpt_Protocols.Size = New System.Drawing.Size(539, 76)
        Me.grpOpt_Protocols.TabIndex = 24
        Me.grpOpt_Protocols.TabStop = False
        Me.grpOpt_Protocols.Text = "Protokollausdrucke"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(13, 22)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 22
        Me.PictureBox4.TabStop = False
        '
        'cmbPrintFont
        '
        Me.cmbPrintFont.FormattingEnabled = True
        Me.cmbPrintFont.Location = New System.Drawing.Point(192, 22)
        Me.cmbPrintFont.Name = "cmbPrintFont"
        Me.cmbPrintFont.Size = New System.Drawing.Size(231, 21)
        Me.cmbPrintFont.TabIndex = 9
        Me.cmbPrintFont.Text = "Microsoft Sans Serif"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(58, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Schriftart für Ausdruck:"
        '
        'grpOpt_App
        '
        Me.grpOpt_App.Controls.Add(Me.PictureBox5)
        Me.grpOpt_App.Controls.Add(Me.lnkHelp)
        Me.grpOpt_App.Controls.Add(Me.txtDataFolder)
        Me.grpOpt_App.Controls.Add(Me.Label10)
        Me.grpOpt_App.Controls.Add(Me.CheckBox1)
        Me.grpOpt_App.Location = New System.Drawing.Point(25, 332)
        Me.grpOpt_App.Name = "grpOpt_App"
        Me.grpOpt_App.Size = New System.Drawing.Size(540, 85)
        Me.grpOpt_App.TabIndex = 23
        Me.grpOpt_App.TabStop = False
        Me.grpOpt_App.Text = "Programm"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(13, 24)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 23
        Me.PictureBox5.TabStop = False
        '
        'lnkHelp
        '
        Me.lnkHelp.AutoSize = True
        Me.lnkHelp.Location = New System.Drawing.Point(398, 25)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(25, 13)
        Me.lnkHelp.TabIndex = 16
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "[ ? ]"
        Me.ToolTip1.SetToolTip(Me.lnkHelp, "Der Benachrichtigungsbereich ist der Bereich neben der Uhr, in dem verschiedene l" & _
                "aufende Programme angezeigt werden")
        '
        'txtDataFolder
        '
        Me.txtDataFolder.Location = New System.Drawing.Point(192, 50)
        Me.txtDataFolder.Name = "txtDataFolder"
        Me.txtDataFolder.Size = New System.Drawing.Size(321, 20)
        Me.txtDataFolder.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(58, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Datenordner:"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(61, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(322, 17)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "Schließenknopf versteckt Fenster in Benachrichtigungsbereich"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Der Benachrichtigungsbereich ist der Bereich neben der Uhr, in dem verschiedene l" & _
                "aufende Programme angezeigt werden")
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Controls.Add(Me.btnShowHelp)
        Me.TabPage6.Controls.Add(Me.Panel1)
        Me.TabPage6.Controls.Add(Me.PictureBox7)
        Me.TabPage6.Controls.Add(Me.labHelpText)
        Me.TabPage6.Controls.Add(Me.labHelpLinkURL)
        Me.TabPage6.Controls.Add(Me.labHelpLinkTitle)
        Me.TabPage6.Location = New System.Drawing.Point(4, 19)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(635, 553)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(-1, 499)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(639, 71)
        Me.Panel1.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(84, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(173, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Copyright © 2009-2010 Erik Muster"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(20, 46)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 3
        Me.PictureBox7.TabStop = False
        '
        'labHelpText
        '
        Me.labHelpText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labHelpText.Location = New System.Drawing.Point(86, 155)
        Me.labHelpText.Name = "labHelpText"
        Me.labHelpText.Size = New System.Drawing.Size(510, 291)
        Me.labHelpText.TabIndex = 2
        Me.labHelpText.Text = "labHelpText"
        '
        'labHelpLinkURL
        '
        Me.labHelpLinkURL.AutoSize = True
        Me.labHelpLinkURL.Location = New System.Drawing.Point(83, 66)
        Me.labHelpLinkURL.Name = "labHelpLinkURL"
        Me.labHelpLinkURL.Size = New System.Drawing.Size(250, 13)
        Me.labHelpLinkURL.TabIndex = 1
        Me.labHelpLinkURL.TabStop = True
        Me.labHelpLinkURL.Text = "http://help.example/help_index.php?lang=auto"
        '
        'labHelpLinkTitle
        '
        Me.labHelpLinkTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labHelpLinkTitle.Location = New System.Drawing.Point(83, 46)
        Me.labHelpLinkTitle.Name = "labHelpLinkTitle"
        Me.labHelpLinkTitle.Size = New System.Drawing.Size(513, 13)
        Me.labHelpLinkTitle.TabIndex = 0
        Me.labHelpLinkTitle.Text = "Hilfe zu diesem Programm erhalten Sie auf der Website:"
        '
        'iml32
        '
        Me.iml32.ImageStream = CType(resources.GetObject("iml32.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml32.TransparentColor = System.Drawing.Color.Transparent
        Me.iml32.Images.SetKeyName(0, "connect_10401-32.png")
        Me.iml32.Images.SetKeyName(1, "magnify_128-32.png")
        Me.iml32.Images.SetKeyName(2, "SHELL32_275-32.png")
        Me.iml32.Images.SetKeyName(3, "CPULoadTest_1-32.png")
        Me.iml32.Images.SetKeyName(4, "sprt0407_900-32.png")
        Me.iml32.Images.SetKeyName(5, "hhctrl_ICON!HTMLHELP-32.png")
        '
        'qq_checkOpenCOM
        '
        Me.qq_checkOpenCOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qq_checkOpenCOM.AutoSize = True
        Me.qq_checkOpenCOM.BackColor = System.Drawing.Color.Silver
        Me.qq_checkOpenCOM.Location = New System.Drawing.Point(533, 4)
        Me.qq_checkOpenCOM.Name = "qq_checkOpenCOM"
        Me.qq_checkOpenCOM.Size = New System.Drawing.Size(200, 17)
        Me.qq_checkOpenCOM.TabIndex = 2
        Me.qq_checkOpenCOM.Text = "Datenempfang (Seriellport aktivieren)"
        Me.qq_checkOpenCOM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qq_checkOpenCOM.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.qq_checkOpenCOM.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(45, 17)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(31, 24)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "^$"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(150, 187)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(52, 24)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "explorer"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'nfiMain
        '
        Me.nfiMain.ContextMenuStrip = Me.ContextMenuStrip1
        Me.nfiMain.Text = "x"
        Me.nfiMain.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FensterOeffnenToolStripMenuItem, Me.DatenempfangStatusToolStripMenuItem, Me.WiederherstellenToolStripMenuItem, Me.ToolStripMenuItem1, Me.BeendenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(182, 98)
        '
        'FensterOeffnenToolStripMenuItem
        '
        Me.FensterOeffnenToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FensterOeffnenToolStripMenuItem.Name = "FensterOeffnenToolStripMenuItem"
        Me.FensterOeffnenToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.FensterOeffnenToolStripMenuItem.Text = "Fenster öffnen"
        '
        'DatenempfangStatusToolStripMenuItem
        '
        Me.DatenempfangStatusToolStripMenuItem.Enabled = False
        Me.DatenempfangStatusToolStripMenuItem.Name = "DatenempfangStatusToolStripMenuItem"
        Me.DatenempfangStatusToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.DatenempfangStatusToolStripMenuItem.Text = "Datenempfang: AUS"
        '
        'WiederherstellenToolStripMenuItem
        '
        Me.WiederherstellenToolStripMenuItem.Name = "WiederherstellenToolStripMenuItem"
        Me.WiederherstellenToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.WiederherstellenToolStripMenuItem.Text = "Wiederherstellen"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(178, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'SerialPort1
        '
        Me.SerialPort1.Handshake = System.IO.Ports.Handshake.XOnXOff
        '
        'prdlg
        '
        Me.prdlg.Document = Me.prnt
        Me.prdlg.UseEXDialog = True
        '
        'tmrZeilenvorschub
        '
        Me.tmrZeilenvorschub.Enabled = True
        Me.tmrZeilenvorschub.Interval = 1000
        '
        'grpExpert
        '
        Me.grpExpert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExpert.Controls.Add(Me.Button10)
        Me.grpExpert.Controls.Add(Me.Button9)
        Me.grpExpert.Controls.Add(Me.TextBox1)
        Me.grpExpert.Controls.Add(Me.Label13)
        Me.grpExpert.Controls.Add(Me.btnClearIncomingData)
        Me.grpExpert.Controls.Add(Me.PictureBox2)
        Me.grpExpert.Controls.Add(Me.Button8)
        Me.grpExpert.Controls.Add(Me.Button7)
        Me.grpExpert.Controls.Add(Me.Button4)
        Me.grpExpert.Controls.Add(Me.txtDEBUG)
        Me.grpExpert.Controls.Add(Me.Button3)
        Me.grpExpert.Controls.Add(Me.Button2)
        Me.grpExpert.Location = New System.Drawing.Point(533, 380)
        Me.grpExpert.Name = "grpExpert"
        Me.grpExpert.Size = New System.Drawing.Size(209, 246)
        Me.grpExpert.TabIndex = 1
        Me.grpExpert.TabStop = False
        Me.grpExpert.Text = "  D E B U G  (strg+alt+F6)    "
        Me.grpExpert.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(144, 217)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(35, 22)
        Me.Button10.TabIndex = 23
        Me.Button10.Text = "edit"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(109, 216)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(35, 23)
        Me.Button9.TabIndex = 22
        Me.Button9.Text = "load"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(54, 217)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(51, 20)
        Me.TextBox1.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 220)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Trans:"
        '
        'btnClearIncomingData
        '
        Me.btnClearIncomingData.Location = New System.Drawing.Point(88, 188)
        Me.btnClearIncomingData.Name = "btnClearIncomingData"
        Me.btnClearIncomingData.Size = New System.Drawing.Size(39, 22)
        Me.btnClearIncomingData.TabIndex = 19
        Me.btnClearIncomingData.Text = "clear"
        Me.btnClearIncomingData.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(139, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(15, 17)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(31, 24)
        Me.Button8.TabIndex = 17
        Me.Button8.Text = "^#"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(11, 188)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 16
        Me.Button7.Text = "senden"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(77, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(48, 24)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "ACK(6)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtDEBUG
        '
        Me.txtDEBUG.Location = New System.Drawing.Point(6, 44)
        Me.txtDEBUG.Multiline = True
        Me.txtDEBUG.Name = "txtDEBUG"
        Me.txtDEBUG.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDEBUG.Size = New System.Drawing.Size(197, 141)
        Me.txtDEBUG.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.Silver
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(109, -1)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(639, 24)
        Me.Label12.TabIndex = 4
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnShowHelp
        '
        Me.btnShowHelp.Location = New System.Drawing.Point(86, 118)
        Me.btnShowHelp.Name = "btnShowHelp"
        Me.btnShowHelp.Size = New System.Drawing.Size(182, 23)
        Me.btnShowHelp.TabIndex = 24
        Me.btnShowHelp.Text = "Hilfe-Datei anzeigen"
        Me.btnShowHelp.UseVisualStyleBackColor = True
        '
        'ButtonListBar1
        '
        Me.ButtonListBar1.AutoScroll = True
        Me.ButtonListBar1.ButtonWidth = 96
        Me.ButtonListBar1.ImageList = Me.iml32
        Me.ButtonListBar1.Location = New System.Drawing.Point(8, 12)
        Me.ButtonListBar1.Name = "ButtonListBar1"
        Me.ButtonListBar1.Size = New System.Drawing.Size(100, 538)
        Me.ButtonListBar1.TabIndex = 3
        Me.ButtonListBar1.ToolTip = Nothing
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(83, 98)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(513, 13)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Sie können auch die Hilfedatei als PDF anzeigen. Dazu wird der Adobe Reader benöt" & _
            "igt."
        '
        'frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 555)
        Me.Controls.Add(Me.qq_checkOpenCOM)
        Me.Controls.Add(Me.grpExpert)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonListBar1)
        Me.Controls.Add(Me.Label12)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(745, 500)
        Me.Name = "frm_main"
        Me.Text = "frm_main"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nud_fNumber2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_fNumber1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_filterDate.ResumeLayout(False)
        Me.grp_filterDate.PerformLayout()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.grpOpt_language.ResumeLayout(False)
        Me.grpOpt_language.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpt_Connection.ResumeLayout(False)
        Me.grpOpt_Connection.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpt_Protocols.ResumeLayout(False)
        Me.grpOpt_Protocols.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpt_App.ResumeLayout(False)
        Me.grpOpt_App.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpExpert.ResumeLayout(False)
        Me.grpExpert.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
