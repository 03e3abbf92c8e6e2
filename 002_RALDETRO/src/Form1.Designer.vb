Partial Class Form1
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.BtnBrowseISO = New System.Windows.Forms.Button()
        Me.TxtProjet = New System.Windows.Forms.TextBox()
        Me.TxtISO = New System.Windows.Forms.TextBox()
        Me.BtnDecompISO = New System.Windows.Forms.Button()
        Me.LbChoosIso = New System.Windows.Forms.Label()
        Me.LbDestUnzip = New System.Windows.Forms.Label()
        Me.BWorkDecom = New System.ComponentModel.BackgroundWorker()
        Me.OpenISO = New System.Windows.Forms.OpenFileDialog()
        Me.BWorkMNT = New System.ComponentModel.BackgroundWorker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtBTravail = New System.Windows.Forms.TextBox()
        Me.BWorkUNMNT = New System.ComponentModel.BackgroundWorker()
        Me.BtnCreateISO = New System.Windows.Forms.Button()
        Me.TxtLABEL = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtNameISO = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtEMPL_ISO = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabAcc = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.BtnOpenRelease = New System.Windows.Forms.Button()
        Me.LbSizeIso = New System.Windows.Forms.Label()
        Me.BtnBrowsePrjt = New System.Windows.Forms.Button()
        Me.LbChoosWorkDir = New System.Windows.Forms.Label()
        Me.TxtProjetPath = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabInstall = New System.Windows.Forms.TabPage()
        Me.GrpInstall = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CkUpgradeW11 = New System.Windows.Forms.CheckBox()
        Me.LbInfoEnableUpgradeOld = New System.Windows.Forms.Label()
        Me.LbDisableUpgrade = New System.Windows.Forms.Label()
        Me.CkdispAllEd = New System.Windows.Forms.CheckBox()
        Me.BtnOKInstallSett = New System.Windows.Forms.Button()
        Me.CkRemoveUpgrade = New System.Windows.Forms.CheckBox()
        Me.LbInfoInstallUpgrade = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.TabMnt = New System.Windows.Forms.TabPage()
        Me.GrpPE = New System.Windows.Forms.GroupBox()
        Me.LbInfoInstallPe = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GrpModifsBoot = New System.Windows.Forms.GroupBox()
        Me.BtnOkCmpt = New System.Windows.Forms.Button()
        Me.CkBootCompatib = New System.Windows.Forms.CheckBox()
        Me.BtnDet = New System.Windows.Forms.Button()
        Me.RdBtn_Discard = New System.Windows.Forms.RadioButton()
        Me.RdBtn_Save = New System.Windows.Forms.RadioButton()
        Me.BtnOpenMount = New System.Windows.Forms.Button()
        Me.CkOpenMnt = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.N_INDEX = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnMNT = New System.Windows.Forms.Button()
        Me.TxtDet = New WorkerTextBox()
        Me.BtnUNMNT = New System.Windows.Forms.Button()
        Me.GrpVersMnt = New System.Windows.Forms.GroupBox()
        Me.Rd1ED = New System.Windows.Forms.RadioButton()
        Me.Rd86 = New System.Windows.Forms.RadioButton()
        Me.Rd64 = New System.Windows.Forms.RadioButton()
        Me.TxtMOUNT = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabOOBE = New System.Windows.Forms.TabPage()
        Me.GrpOOBE = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LbDesIumOOBE = New System.Windows.Forms.Label()
        Me.BtnAddIumOOBE = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.LbChemin = New System.Windows.Forms.Label()
        Me.LbInfoInstallOOBE = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabDIK = New System.Windows.Forms.TabPage()
        Me.CkLnkDIK = New System.Windows.Forms.RadioButton()
        Me.CkFullDIK = New System.Windows.Forms.RadioButton()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.LbDesDIK = New System.Windows.Forms.Label()
        Me.BtnAddDIK = New System.Windows.Forms.Button()
        Me.LbInfoSetupDIK = New System.Windows.Forms.Label()
        Me.PgBar = New System.Windows.Forms.ProgressBar()
        Me.TabAbout = New System.Windows.Forms.TabPage()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.CmbLng = New System.Windows.Forms.ComboBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LbAboutDes = New System.Windows.Forms.RichTextBox()
        Me.GrpCloseApp = New System.Windows.Forms.GroupBox()
        Me.GrpIsoC = New System.Windows.Forms.GroupBox()
        Me.CkDelZT_IsoC = New System.Windows.Forms.CheckBox()
        Me.CkDelZT_ClApps = New System.Windows.Forms.CheckBox()
        Me.TabSettings = New System.Windows.Forms.TabPage()
        Me.GrpAutres = New System.Windows.Forms.GroupBox()
        Me.BtnAutresOK = New System.Windows.Forms.Button()
        Me.CkSoundBoot = New System.Windows.Forms.CheckBox()
        Me.GrpReseau = New System.Windows.Forms.GroupBox()
        Me.BtnReseauOK = New System.Windows.Forms.Button()
        Me.CkPeNet = New System.Windows.Forms.CheckBox()
        Me.GrpLangs = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LbLang2 = New System.Windows.Forms.Label()
        Me.LbLang1 = New System.Windows.Forms.Label()
        Me.BtnLangOK = New System.Windows.Forms.Button()
        Me.ComboLang2 = New System.Windows.Forms.ComboBox()
        Me.ComboLang1 = New System.Windows.Forms.ComboBox()
        Me.TabInt = New System.Windows.Forms.TabPage()
        Me.GrpPatchs = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnIntegPatch = New System.Windows.Forms.Button()
        Me.GrpDrivers = New System.Windows.Forms.GroupBox()
        Me.LbInfInteg = New System.Windows.Forms.Label()
        Me.CkDrivers = New System.Windows.Forms.CheckBox()
        Me.BtnIntegDrivers = New System.Windows.Forms.Button()
        Me.BtnDrivers = New System.Windows.Forms.Button()
        Me.TxtDrivers = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabATI = New System.Windows.Forms.TabPage()
        Me.GrpAcronis = New System.Windows.Forms.GroupBox()
        Me.LabelErrAcronis = New System.Windows.Forms.Label()
        Me.BtnIntATImage = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LbStatus = New WorkerLabel()
        Me.BWorkActiv = New System.ComponentModel.BackgroundWorker()
        Me.BKWorkDelVers = New System.ComponentModel.BackgroundWorker()
        Me.TxtCons = New WorkerTextBox()
        Me.BWorkCiso = New System.ComponentModel.BackgroundWorker()
        Me.BtnSaveISO = New System.Windows.Forms.Button()
        Me.SaveISO_old = New System.Windows.Forms.FolderBrowserDialog()
        Me.Prjt = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderDrivers = New System.Windows.Forms.FolderBrowserDialog()
        Me.BWorkINTEG = New System.ComponentModel.BackgroundWorker()
        Me.FolderMSU = New System.Windows.Forms.FolderBrowserDialog()
        Me.BWorkDet = New System.ComponentModel.BackgroundWorker()
        Me.SaveISO = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileAriumUpdate = New System.Windows.Forms.OpenFileDialog()
        Me.BW_AriumUpdate = New System.ComponentModel.BackgroundWorker()
        Me.BW_Batch = New System.ComponentModel.BackgroundWorker()
        Me.OpenBatch = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileMIKIT = New System.Windows.Forms.OpenFileDialog()
        Me.BW_AddIumOOBE = New System.ComponentModel.BackgroundWorker()
        Me.BWorkUnMnt_Discard = New System.ComponentModel.BackgroundWorker()
        Me.CkBootOldSetup = New System.Windows.Forms.CheckBox()
        Me.CkBootDisableBL = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabAcc.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabInstall.SuspendLayout()
        Me.GrpInstall.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMnt.SuspendLayout()
        Me.GrpPE.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpModifsBoot.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpVersMnt.SuspendLayout()
        Me.TabOOBE.SuspendLayout()
        Me.GrpOOBE.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDIK.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAbout.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCloseApp.SuspendLayout()
        Me.GrpIsoC.SuspendLayout()
        Me.TabSettings.SuspendLayout()
        Me.GrpAutres.SuspendLayout()
        Me.GrpReseau.SuspendLayout()
        Me.GrpLangs.SuspendLayout()
        Me.TabInt.SuspendLayout()
        Me.GrpPatchs.SuspendLayout()
        Me.GrpDrivers.SuspendLayout()
        Me.TabATI.SuspendLayout()
        Me.GrpAcronis.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnBrowseISO
        '
        Me.BtnBrowseISO.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowseISO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.BtnBrowseISO.Location = New System.Drawing.Point(647, 138)
        Me.BtnBrowseISO.Name = "BtnBrowseISO"
        Me.BtnBrowseISO.Size = New System.Drawing.Size(96, 31)
        Me.BtnBrowseISO.TabIndex = 68
        Me.BtnBrowseISO.Text = "Parcourir..."
        Me.BtnBrowseISO.UseVisualStyleBackColor = True
        '
        'TxtProjet
        '
        Me.TxtProjet.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProjet.ForeColor = System.Drawing.Color.Black
        Me.TxtProjet.Location = New System.Drawing.Point(296, 219)
        Me.TxtProjet.Name = "TxtProjet"
        Me.TxtProjet.ReadOnly = True
        Me.TxtProjet.Size = New System.Drawing.Size(345, 23)
        Me.TxtProjet.TabIndex = 67
        '
        'TxtISO
        '
        Me.TxtISO.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtISO.ForeColor = System.Drawing.Color.Black
        Me.TxtISO.Location = New System.Drawing.Point(296, 142)
        Me.TxtISO.Name = "TxtISO"
        Me.TxtISO.ReadOnly = True
        Me.TxtISO.Size = New System.Drawing.Size(345, 23)
        Me.TxtISO.TabIndex = 63
        '
        'BtnDecompISO
        '
        Me.BtnDecompISO.Location = New System.Drawing.Point(713, 11)
        Me.BtnDecompISO.Name = "BtnDecompISO"
        Me.BtnDecompISO.Size = New System.Drawing.Size(98, 25)
        Me.BtnDecompISO.TabIndex = 65
        Me.BtnDecompISO.Text = "Décompresser"
        Me.BtnDecompISO.UseVisualStyleBackColor = True
        Me.BtnDecompISO.Visible = False
        '
        'LbChoosIso
        '
        Me.LbChoosIso.AutoSize = True
        Me.LbChoosIso.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbChoosIso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.LbChoosIso.Location = New System.Drawing.Point(295, 121)
        Me.LbChoosIso.Name = "LbChoosIso"
        Me.LbChoosIso.Size = New System.Drawing.Size(305, 20)
        Me.LbChoosIso.TabIndex = 64
        Me.LbChoosIso.Text = "Sélectionner l'ISO Windows 10 / Windows 11"
        '
        'LbDestUnzip
        '
        Me.LbDestUnzip.AutoSize = True
        Me.LbDestUnzip.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDestUnzip.ForeColor = System.Drawing.Color.Black
        Me.LbDestUnzip.Location = New System.Drawing.Point(293, 202)
        Me.LbDestUnzip.Name = "LbDestUnzip"
        Me.LbDestUnzip.Size = New System.Drawing.Size(137, 15)
        Me.LbDestUnzip.TabIndex = 66
        Me.LbDestUnzip.Text = "L'ISO sera décompressée"
        '
        'OpenISO
        '
        Me.OpenISO.Filter = "ISO (*.iso)|*.iso"
        Me.OpenISO.Title = "ISO"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(693, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "Base de travail"
        '
        'TxtBTravail
        '
        Me.TxtBTravail.Location = New System.Drawing.Point(805, 8)
        Me.TxtBTravail.Name = "TxtBTravail"
        Me.TxtBTravail.Size = New System.Drawing.Size(169, 20)
        Me.TxtBTravail.TabIndex = 76
        '
        'BtnCreateISO
        '
        Me.BtnCreateISO.BackColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.BtnCreateISO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCreateISO.Enabled = False
        Me.BtnCreateISO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCreateISO.Font = New System.Drawing.Font("Segoe UI Semibold", 12.25!, System.Drawing.FontStyle.Bold)
        Me.BtnCreateISO.ForeColor = System.Drawing.Color.White
        Me.BtnCreateISO.Location = New System.Drawing.Point(654, 374)
        Me.BtnCreateISO.Name = "BtnCreateISO"
        Me.BtnCreateISO.Size = New System.Drawing.Size(125, 34)
        Me.BtnCreateISO.TabIndex = 89
        Me.BtnCreateISO.Text = "Créer ISO"
        Me.BtnCreateISO.UseVisualStyleBackColor = False
        '
        'TxtLABEL
        '
        Me.TxtLABEL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLABEL.ForeColor = System.Drawing.Color.White
        Me.TxtLABEL.Location = New System.Drawing.Point(22, 58)
        Me.TxtLABEL.Name = "TxtLABEL"
        Me.TxtLABEL.ReadOnly = True
        Me.TxtLABEL.Size = New System.Drawing.Size(133, 23)
        Me.TxtLABEL.TabIndex = 90
        Me.TxtLABEL.Text = "Windows.SetupPatchium"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(19, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 15)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "Nom ISO de sortie"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(180, 294)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 15)
        Me.Label8.TabIndex = 93
        Me.Label8.Text = "Nom de l'ISO"
        Me.Label8.Visible = False
        '
        'TxtNameISO
        '
        Me.TxtNameISO.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNameISO.ForeColor = System.Drawing.Color.Black
        Me.TxtNameISO.Location = New System.Drawing.Point(432, 382)
        Me.TxtNameISO.Name = "TxtNameISO"
        Me.TxtNameISO.Size = New System.Drawing.Size(112, 23)
        Me.TxtNameISO.TabIndex = 92
        Me.TxtNameISO.Text = "Arium8_CUSTOM"
        Me.TxtNameISO.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(263, 292)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(168, 15)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "Emplacement de l'ISO Custom"
        Me.Label9.Visible = False
        '
        'TxtEMPL_ISO
        '
        Me.TxtEMPL_ISO.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMPL_ISO.ForeColor = System.Drawing.Color.Black
        Me.TxtEMPL_ISO.Location = New System.Drawing.Point(229, 382)
        Me.TxtEMPL_ISO.Name = "TxtEMPL_ISO"
        Me.TxtEMPL_ISO.ReadOnly = True
        Me.TxtEMPL_ISO.Size = New System.Drawing.Size(202, 23)
        Me.TxtEMPL_ISO.TabIndex = 95
        Me.TxtEMPL_ISO.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(-2, 413)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(794, 12)
        Me.ProgressBar1.TabIndex = 96
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabAcc)
        Me.TabControl1.Controls.Add(Me.TabInstall)
        Me.TabControl1.Controls.Add(Me.TabMnt)
        Me.TabControl1.Controls.Add(Me.TabOOBE)
        Me.TabControl1.Controls.Add(Me.TabDIK)
        Me.TabControl1.Controls.Add(Me.TabAbout)
        Me.TabControl1.Controls.Add(Me.TabSettings)
        Me.TabControl1.Controls.Add(Me.TabInt)
        Me.TabControl1.Controls.Add(Me.TabATI)
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(70, 31)
        Me.TabControl1.Location = New System.Drawing.Point(-2, 1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(8, 4)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(794, 366)
        Me.TabControl1.TabIndex = 97
        '
        'TabAcc
        '
        Me.TabAcc.Controls.Add(Me.Button1)
        Me.TabAcc.Controls.Add(Me.Button7)
        Me.TabAcc.Controls.Add(Me.BtnOpenRelease)
        Me.TabAcc.Controls.Add(Me.LbSizeIso)
        Me.TabAcc.Controls.Add(Me.BtnBrowsePrjt)
        Me.TabAcc.Controls.Add(Me.LbChoosWorkDir)
        Me.TabAcc.Controls.Add(Me.TxtProjetPath)
        Me.TabAcc.Controls.Add(Me.PictureBox1)
        Me.TabAcc.Controls.Add(Me.TxtISO)
        Me.TabAcc.Controls.Add(Me.LbChoosIso)
        Me.TabAcc.Controls.Add(Me.LbDestUnzip)
        Me.TabAcc.Controls.Add(Me.BtnBrowseISO)
        Me.TabAcc.Controls.Add(Me.TxtProjet)
        Me.TabAcc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabAcc.Location = New System.Drawing.Point(4, 35)
        Me.TabAcc.Name = "TabAcc"
        Me.TabAcc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAcc.Size = New System.Drawing.Size(786, 327)
        Me.TabAcc.TabIndex = 0
        Me.TabAcc.Text = "Accueil"
        Me.TabAcc.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(694, 275)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 108
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(346, 275)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 107
        Me.Button7.Text = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'BtnOpenRelease
        '
        Me.BtnOpenRelease.BackColor = System.Drawing.Color.White
        Me.BtnOpenRelease.Enabled = False
        Me.BtnOpenRelease.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOpenRelease.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.BtnOpenRelease.Image = CType(resources.GetObject("BtnOpenRelease.Image"), System.Drawing.Image)
        Me.BtnOpenRelease.Location = New System.Drawing.Point(647, 219)
        Me.BtnOpenRelease.Name = "BtnOpenRelease"
        Me.BtnOpenRelease.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenRelease.TabIndex = 106
        Me.BtnOpenRelease.UseVisualStyleBackColor = False
        '
        'LbSizeIso
        '
        Me.LbSizeIso.AutoSize = True
        Me.LbSizeIso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSizeIso.ForeColor = System.Drawing.Color.DimGray
        Me.LbSizeIso.Location = New System.Drawing.Point(293, 168)
        Me.LbSizeIso.Name = "LbSizeIso"
        Me.LbSizeIso.Size = New System.Drawing.Size(73, 15)
        Me.LbSizeIso.TabIndex = 105
        Me.LbSizeIso.Text = "Taille ISO : **"
        '
        'BtnBrowsePrjt
        '
        Me.BtnBrowsePrjt.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.BtnBrowsePrjt.ForeColor = System.Drawing.Color.Black
        Me.BtnBrowsePrjt.Location = New System.Drawing.Point(647, 70)
        Me.BtnBrowsePrjt.Name = "BtnBrowsePrjt"
        Me.BtnBrowsePrjt.Size = New System.Drawing.Size(96, 31)
        Me.BtnBrowsePrjt.TabIndex = 104
        Me.BtnBrowsePrjt.Text = "Parcourir..."
        Me.BtnBrowsePrjt.UseVisualStyleBackColor = True
        '
        'LbChoosWorkDir
        '
        Me.LbChoosWorkDir.AutoSize = True
        Me.LbChoosWorkDir.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbChoosWorkDir.ForeColor = System.Drawing.Color.Black
        Me.LbChoosWorkDir.Location = New System.Drawing.Point(292, 56)
        Me.LbChoosWorkDir.Name = "LbChoosWorkDir"
        Me.LbChoosWorkDir.Size = New System.Drawing.Size(291, 15)
        Me.LbChoosWorkDir.TabIndex = 103
        Me.LbChoosWorkDir.Text = "Choix de la zone de travail temporaire (Setuppi_Temp)"
        '
        'TxtProjetPath
        '
        Me.TxtProjetPath.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProjetPath.ForeColor = System.Drawing.Color.Black
        Me.TxtProjetPath.Location = New System.Drawing.Point(295, 74)
        Me.TxtProjetPath.Name = "TxtProjetPath"
        Me.TxtProjetPath.ReadOnly = True
        Me.TxtProjetPath.Size = New System.Drawing.Size(346, 23)
        Me.TxtProjetPath.TabIndex = 102
        Me.TxtProjetPath.Text = "C:\Setuppi_Temp"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(39, 51)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(167, 202)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 89
        Me.PictureBox1.TabStop = False
        '
        'TabInstall
        '
        Me.TabInstall.Controls.Add(Me.GrpInstall)
        Me.TabInstall.Location = New System.Drawing.Point(4, 35)
        Me.TabInstall.Name = "TabInstall"
        Me.TabInstall.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInstall.Size = New System.Drawing.Size(786, 327)
        Me.TabInstall.TabIndex = 12
        Me.TabInstall.Text = "Install"
        Me.TabInstall.UseVisualStyleBackColor = True
        '
        'GrpInstall
        '
        Me.GrpInstall.Controls.Add(Me.Label2)
        Me.GrpInstall.Controls.Add(Me.CkUpgradeW11)
        Me.GrpInstall.Controls.Add(Me.LbInfoEnableUpgradeOld)
        Me.GrpInstall.Controls.Add(Me.LbDisableUpgrade)
        Me.GrpInstall.Controls.Add(Me.CkdispAllEd)
        Me.GrpInstall.Controls.Add(Me.BtnOKInstallSett)
        Me.GrpInstall.Controls.Add(Me.CkRemoveUpgrade)
        Me.GrpInstall.Controls.Add(Me.LbInfoInstallUpgrade)
        Me.GrpInstall.Controls.Add(Me.PictureBox6)
        Me.GrpInstall.Enabled = False
        Me.GrpInstall.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpInstall.ForeColor = System.Drawing.Color.Navy
        Me.GrpInstall.Location = New System.Drawing.Point(8, 11)
        Me.GrpInstall.Name = "GrpInstall"
        Me.GrpInstall.Size = New System.Drawing.Size(771, 305)
        Me.GrpInstall.TabIndex = 88
        Me.GrpInstall.TabStop = False
        Me.GrpInstall.Text = "Install/Setup"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(44, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(219, 15)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "- [ Not compatible with 24h2 ! = Crash ]"
        '
        'CkUpgradeW11
        '
        Me.CkUpgradeW11.AutoSize = True
        Me.CkUpgradeW11.Checked = True
        Me.CkUpgradeW11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkUpgradeW11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkUpgradeW11.Location = New System.Drawing.Point(26, 228)
        Me.CkUpgradeW11.Name = "CkUpgradeW11"
        Me.CkUpgradeW11.Size = New System.Drawing.Size(313, 38)
        Me.CkUpgradeW11.TabIndex = 118
        Me.CkUpgradeW11.Text = "Désactiver restrictions compatibilité Windows 11 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(appraiserres.dll iso\sources)"
        Me.CkUpgradeW11.UseVisualStyleBackColor = True
        '
        'LbInfoEnableUpgradeOld
        '
        Me.LbInfoEnableUpgradeOld.AutoSize = True
        Me.LbInfoEnableUpgradeOld.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.LbInfoEnableUpgradeOld.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbInfoEnableUpgradeOld.Location = New System.Drawing.Point(15, 195)
        Me.LbInfoEnableUpgradeOld.Name = "LbInfoEnableUpgradeOld"
        Me.LbInfoEnableUpgradeOld.Size = New System.Drawing.Size(384, 21)
        Me.LbInfoEnableUpgradeOld.TabIndex = 117
        Me.LbInfoEnableUpgradeOld.Text = "Pour autoriser la mise à niveau sur PC non compatible" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LbDisableUpgrade
        '
        Me.LbDisableUpgrade.AutoSize = True
        Me.LbDisableUpgrade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LbDisableUpgrade.Location = New System.Drawing.Point(44, 119)
        Me.LbDisableUpgrade.Name = "LbDisableUpgrade"
        Me.LbDisableUpgrade.Size = New System.Drawing.Size(267, 15)
        Me.LbDisableUpgrade.TabIndex = 116
        Me.LbDisableUpgrade.Text = "- L'option de 'Réparation' ne sera plus disponible."
        '
        'CkdispAllEd
        '
        Me.CkdispAllEd.AutoSize = True
        Me.CkdispAllEd.Enabled = False
        Me.CkdispAllEd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkdispAllEd.Location = New System.Drawing.Point(26, 155)
        Me.CkdispAllEd.Name = "CkdispAllEd"
        Me.CkdispAllEd.Size = New System.Drawing.Size(421, 21)
        Me.CkdispAllEd.TabIndex = 115
        Me.CkdispAllEd.Text = "Forcer l'affichage de toutes les éditions disponibles sur les PC OEM"
        Me.CkdispAllEd.UseVisualStyleBackColor = True
        Me.CkdispAllEd.Visible = False
        '
        'BtnOKInstallSett
        '
        Me.BtnOKInstallSett.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOKInstallSett.ForeColor = System.Drawing.Color.Navy
        Me.BtnOKInstallSett.Location = New System.Drawing.Point(354, 259)
        Me.BtnOKInstallSett.Name = "BtnOKInstallSett"
        Me.BtnOKInstallSett.Size = New System.Drawing.Size(117, 36)
        Me.BtnOKInstallSett.TabIndex = 114
        Me.BtnOKInstallSett.Text = "Appliquer"
        Me.BtnOKInstallSett.UseVisualStyleBackColor = True
        '
        'CkRemoveUpgrade
        '
        Me.CkRemoveUpgrade.AutoSize = True
        Me.CkRemoveUpgrade.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkRemoveUpgrade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CkRemoveUpgrade.Location = New System.Drawing.Point(26, 61)
        Me.CkRemoveUpgrade.Name = "CkRemoveUpgrade"
        Me.CkRemoveUpgrade.Size = New System.Drawing.Size(443, 38)
        Me.CkRemoveUpgrade.TabIndex = 113
        Me.CkRemoveUpgrade.Text = "Supprimer la mise à niveau" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(insertion autounattend.xml à la racine, suppress" & _
            "ion fichiers en rapport)"
        Me.CkRemoveUpgrade.UseVisualStyleBackColor = True
        '
        'LbInfoInstallUpgrade
        '
        Me.LbInfoInstallUpgrade.AutoSize = True
        Me.LbInfoInstallUpgrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.LbInfoInstallUpgrade.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbInfoInstallUpgrade.Location = New System.Drawing.Point(15, 30)
        Me.LbInfoInstallUpgrade.Name = "LbInfoInstallUpgrade"
        Me.LbInfoInstallUpgrade.Size = New System.Drawing.Size(292, 21)
        Me.LbInfoInstallUpgrade.TabIndex = 112
        Me.LbInfoInstallUpgrade.Text = "Installation et mise à niveau de Windows" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(480, 69)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(280, 215)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 111
        Me.PictureBox6.TabStop = False
        '
        'TabMnt
        '
        Me.TabMnt.Controls.Add(Me.GrpPE)
        Me.TabMnt.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TabMnt.Location = New System.Drawing.Point(4, 35)
        Me.TabMnt.Name = "TabMnt"
        Me.TabMnt.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMnt.Size = New System.Drawing.Size(786, 327)
        Me.TabMnt.TabIndex = 1
        Me.TabMnt.Text = "Install PE"
        Me.TabMnt.UseVisualStyleBackColor = True
        '
        'GrpPE
        '
        Me.GrpPE.Controls.Add(Me.LbInfoInstallPe)
        Me.GrpPE.Controls.Add(Me.PictureBox2)
        Me.GrpPE.Controls.Add(Me.CkOpenMnt)
        Me.GrpPE.Controls.Add(Me.GrpModifsBoot)
        Me.GrpPE.Controls.Add(Me.BtnDet)
        Me.GrpPE.Controls.Add(Me.RdBtn_Discard)
        Me.GrpPE.Controls.Add(Me.RdBtn_Save)
        Me.GrpPE.Controls.Add(Me.BtnOpenMount)
        Me.GrpPE.Controls.Add(Me.Label4)
        Me.GrpPE.Controls.Add(Me.NumericUpDown1)
        Me.GrpPE.Controls.Add(Me.N_INDEX)
        Me.GrpPE.Controls.Add(Me.Label1)
        Me.GrpPE.Controls.Add(Me.BtnMNT)
        Me.GrpPE.Controls.Add(Me.TxtDet)
        Me.GrpPE.Controls.Add(Me.BtnUNMNT)
        Me.GrpPE.Controls.Add(Me.GrpVersMnt)
        Me.GrpPE.Controls.Add(Me.TxtMOUNT)
        Me.GrpPE.Controls.Add(Me.Label6)
        Me.GrpPE.Enabled = False
        Me.GrpPE.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpPE.ForeColor = System.Drawing.Color.Navy
        Me.GrpPE.Location = New System.Drawing.Point(6, 6)
        Me.GrpPE.Name = "GrpPE"
        Me.GrpPE.Size = New System.Drawing.Size(771, 305)
        Me.GrpPE.TabIndex = 87
        Me.GrpPE.TabStop = False
        Me.GrpPE.Text = "Boot.wim"
        '
        'LbInfoInstallPe
        '
        Me.LbInfoInstallPe.AutoSize = True
        Me.LbInfoInstallPe.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.LbInfoInstallPe.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbInfoInstallPe.Location = New System.Drawing.Point(12, 17)
        Me.LbInfoInstallPe.Name = "LbInfoInstallPe"
        Me.LbInfoInstallPe.Size = New System.Drawing.Size(438, 42)
        Me.LbInfoInstallPe.TabIndex = 112
        Me.LbInfoInstallPe.Text = "Pour modifier la première phase d'installation de Windows 11" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "›› Suivre les étapes " & _
            "1, 2 et 3."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(485, 75)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(280, 215)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 111
        Me.PictureBox2.TabStop = False
        '
        'GrpModifsBoot
        '
        Me.GrpModifsBoot.Controls.Add(Me.BtnOkCmpt)
        Me.GrpModifsBoot.Controls.Add(Me.CkBootCompatib)
        Me.GrpModifsBoot.Controls.Add(Me.CkBootOldSetup)
        Me.GrpModifsBoot.Controls.Add(Me.CkBootDisableBL)
        Me.GrpModifsBoot.Enabled = False
        Me.GrpModifsBoot.Location = New System.Drawing.Point(15, 112)
        Me.GrpModifsBoot.Name = "GrpModifsBoot"
        Me.GrpModifsBoot.Size = New System.Drawing.Size(481, 140)
        Me.GrpModifsBoot.TabIndex = 110
        Me.GrpModifsBoot.TabStop = False
        Me.GrpModifsBoot.Text = "2 - Modifications à apporter : "
        '
        'BtnOkCmpt
        '
        Me.BtnOkCmpt.Enabled = False
        Me.BtnOkCmpt.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOkCmpt.ForeColor = System.Drawing.Color.Navy
        Me.BtnOkCmpt.Location = New System.Drawing.Point(338, 92)
        Me.BtnOkCmpt.Name = "BtnOkCmpt"
        Me.BtnOkCmpt.Size = New System.Drawing.Size(124, 36)
        Me.BtnOkCmpt.TabIndex = 1
        Me.BtnOkCmpt.Text = "2 - Appliquer"
        Me.BtnOkCmpt.UseVisualStyleBackColor = True
        Me.BtnOkCmpt.Visible = False
        '
        'CkBootCompatib
        '
        Me.CkBootCompatib.AutoSize = True
        Me.CkBootCompatib.Checked = True
        Me.CkBootCompatib.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkBootCompatib.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CkBootCompatib.Location = New System.Drawing.Point(11, 28)
        Me.CkBootCompatib.Name = "CkBootCompatib"
        Me.CkBootCompatib.Size = New System.Drawing.Size(324, 23)
        Me.CkBootCompatib.TabIndex = 0
        Me.CkBootCompatib.Text = "Désactiver restrictions compatibilité Windows 11"
        Me.CkBootCompatib.UseVisualStyleBackColor = True
        '
        'BtnDet
        '
        Me.BtnDet.Location = New System.Drawing.Point(688, 15)
        Me.BtnDet.Name = "BtnDet"
        Me.BtnDet.Size = New System.Drawing.Size(57, 23)
        Me.BtnDet.TabIndex = 101
        Me.BtnDet.Text = "Actualiser"
        Me.BtnDet.UseVisualStyleBackColor = True
        Me.BtnDet.Visible = False
        '
        'RdBtn_Discard
        '
        Me.RdBtn_Discard.AutoSize = True
        Me.RdBtn_Discard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RdBtn_Discard.Location = New System.Drawing.Point(26, 277)
        Me.RdBtn_Discard.Name = "RdBtn_Discard"
        Me.RdBtn_Discard.Size = New System.Drawing.Size(154, 19)
        Me.RdBtn_Discard.TabIndex = 109
        Me.RdBtn_Discard.Text = "Rejeter les modifications"
        Me.RdBtn_Discard.UseVisualStyleBackColor = True
        '
        'RdBtn_Save
        '
        Me.RdBtn_Save.AutoSize = True
        Me.RdBtn_Save.Checked = True
        Me.RdBtn_Save.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RdBtn_Save.Location = New System.Drawing.Point(26, 258)
        Me.RdBtn_Save.Name = "RdBtn_Save"
        Me.RdBtn_Save.Size = New System.Drawing.Size(174, 19)
        Me.RdBtn_Save.TabIndex = 108
        Me.RdBtn_Save.TabStop = True
        Me.RdBtn_Save.Text = "Enregistrer les modifications"
        Me.RdBtn_Save.UseVisualStyleBackColor = True
        '
        'BtnOpenMount
        '
        Me.BtnOpenMount.BackColor = System.Drawing.Color.White
        Me.BtnOpenMount.Enabled = False
        Me.BtnOpenMount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOpenMount.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.BtnOpenMount.Image = CType(resources.GetObject("BtnOpenMount.Image"), System.Drawing.Image)
        Me.BtnOpenMount.Location = New System.Drawing.Point(544, 90)
        Me.BtnOpenMount.Name = "BtnOpenMount"
        Me.BtnOpenMount.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenMount.TabIndex = 107
        Me.BtnOpenMount.UseVisualStyleBackColor = False
        Me.BtnOpenMount.Visible = False
        '
        'CkOpenMnt
        '
        Me.CkOpenMnt.AutoSize = True
        Me.CkOpenMnt.ForeColor = System.Drawing.Color.Black
        Me.CkOpenMnt.Location = New System.Drawing.Point(16, 70)
        Me.CkOpenMnt.Name = "CkOpenMnt"
        Me.CkOpenMnt.Size = New System.Drawing.Size(159, 34)
        Me.CkOpenMnt.TabIndex = 102
        Me.CkOpenMnt.Text = "Ouvrir le dossier " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MOUNT lors du montage"
        Me.CkOpenMnt.UseVisualStyleBackColor = True
        Me.CkOpenMnt.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label4.Location = New System.Drawing.Point(616, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 15)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "Choisissez l'index"
        Me.Label4.Visible = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(695, 67)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(50, 23)
        Me.NumericUpDown1.TabIndex = 88
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Visible = False
        '
        'N_INDEX
        '
        Me.N_INDEX.AutoSize = True
        Me.N_INDEX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.N_INDEX.Location = New System.Drawing.Point(734, 49)
        Me.N_INDEX.Name = "N_INDEX"
        Me.N_INDEX.Size = New System.Drawing.Size(13, 15)
        Me.N_INDEX.TabIndex = 89
        Me.N_INDEX.Text = "1"
        Me.N_INDEX.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(692, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Index :"
        Me.Label1.Visible = False
        '
        'BtnMNT
        '
        Me.BtnMNT.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMNT.ForeColor = System.Drawing.Color.Navy
        Me.BtnMNT.Location = New System.Drawing.Point(353, 75)
        Me.BtnMNT.Name = "BtnMNT"
        Me.BtnMNT.Size = New System.Drawing.Size(124, 36)
        Me.BtnMNT.TabIndex = 75
        Me.BtnMNT.Text = "1 - Monter"
        Me.BtnMNT.UseVisualStyleBackColor = True
        '
        'TxtDet
        '
        Me.TxtDet.BackColor = System.Drawing.Color.White
        Me.TxtDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtDet.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDet.ForeColor = System.Drawing.Color.Black
        Me.TxtDet.Location = New System.Drawing.Point(573, 116)
        Me.TxtDet.Multiline = True
        Me.TxtDet.Name = "TxtDet"
        Me.TxtDet.ReadOnly = True
        Me.TxtDet.Size = New System.Drawing.Size(172, 183)
        Me.TxtDet.TabIndex = 100
        Me.TxtDet.Visible = False
        '
        'BtnUNMNT
        '
        Me.BtnUNMNT.Enabled = False
        Me.BtnUNMNT.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUNMNT.ForeColor = System.Drawing.Color.Navy
        Me.BtnUNMNT.Location = New System.Drawing.Point(353, 263)
        Me.BtnUNMNT.Name = "BtnUNMNT"
        Me.BtnUNMNT.Size = New System.Drawing.Size(124, 36)
        Me.BtnUNMNT.TabIndex = 83
        Me.BtnUNMNT.Text = "3 - Démonter"
        Me.BtnUNMNT.UseVisualStyleBackColor = False
        '
        'GrpVersMnt
        '
        Me.GrpVersMnt.Controls.Add(Me.Rd1ED)
        Me.GrpVersMnt.Controls.Add(Me.Rd86)
        Me.GrpVersMnt.Controls.Add(Me.Rd64)
        Me.GrpVersMnt.ForeColor = System.Drawing.Color.DarkGreen
        Me.GrpVersMnt.Location = New System.Drawing.Point(185, 11)
        Me.GrpVersMnt.Name = "GrpVersMnt"
        Me.GrpVersMnt.Size = New System.Drawing.Size(497, 43)
        Me.GrpVersMnt.TabIndex = 86
        Me.GrpVersMnt.TabStop = False
        Me.GrpVersMnt.Text = "Choisissez la version"
        Me.GrpVersMnt.Visible = False
        '
        'Rd1ED
        '
        Me.Rd1ED.AutoSize = True
        Me.Rd1ED.ForeColor = System.Drawing.Color.Black
        Me.Rd1ED.Location = New System.Drawing.Point(160, 20)
        Me.Rd1ED.Name = "Rd1ED"
        Me.Rd1ED.Size = New System.Drawing.Size(152, 19)
        Me.Rd1ED.TabIndex = 90
        Me.Rd1ED.TabStop = True
        Me.Rd1ED.Text = "J'ai qu'une seule version"
        Me.Rd1ED.UseVisualStyleBackColor = True
        '
        'Rd86
        '
        Me.Rd86.AutoSize = True
        Me.Rd86.ForeColor = System.Drawing.Color.Black
        Me.Rd86.Location = New System.Drawing.Point(93, 19)
        Me.Rd86.Name = "Rd86"
        Me.Rd86.Size = New System.Drawing.Size(43, 19)
        Me.Rd86.TabIndex = 85
        Me.Rd86.TabStop = True
        Me.Rd86.Text = "x86"
        Me.Rd86.UseVisualStyleBackColor = True
        '
        'Rd64
        '
        Me.Rd64.AutoSize = True
        Me.Rd64.ForeColor = System.Drawing.Color.Black
        Me.Rd64.Location = New System.Drawing.Point(16, 19)
        Me.Rd64.Name = "Rd64"
        Me.Rd64.Size = New System.Drawing.Size(43, 19)
        Me.Rd64.TabIndex = 84
        Me.Rd64.TabStop = True
        Me.Rd64.Text = "x64"
        Me.Rd64.UseVisualStyleBackColor = True
        '
        'TxtMOUNT
        '
        Me.TxtMOUNT.Location = New System.Drawing.Point(251, 83)
        Me.TxtMOUNT.Name = "TxtMOUNT"
        Me.TxtMOUNT.ReadOnly = True
        Me.TxtMOUNT.Size = New System.Drawing.Size(228, 23)
        Me.TxtMOUNT.TabIndex = 77
        Me.TxtMOUNT.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(248, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 15)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "L'image sera montée dans :"
        Me.Label6.Visible = False
        '
        'TabOOBE
        '
        Me.TabOOBE.Controls.Add(Me.GrpOOBE)
        Me.TabOOBE.Controls.Add(Me.Button6)
        Me.TabOOBE.Controls.Add(Me.Button5)
        Me.TabOOBE.Location = New System.Drawing.Point(4, 35)
        Me.TabOOBE.Name = "TabOOBE"
        Me.TabOOBE.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOOBE.Size = New System.Drawing.Size(786, 327)
        Me.TabOOBE.TabIndex = 10
        Me.TabOOBE.Text = "Install OOBE"
        Me.TabOOBE.UseVisualStyleBackColor = True
        '
        'GrpOOBE
        '
        Me.GrpOOBE.Controls.Add(Me.GroupBox1)
        Me.GrpOOBE.Controls.Add(Me.LbChemin)
        Me.GrpOOBE.Controls.Add(Me.LbInfoInstallOOBE)
        Me.GrpOOBE.Enabled = False
        Me.GrpOOBE.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpOOBE.ForeColor = System.Drawing.Color.Navy
        Me.GrpOOBE.Location = New System.Drawing.Point(-4, 5)
        Me.GrpOOBE.Name = "GrpOOBE"
        Me.GrpOOBE.Size = New System.Drawing.Size(786, 319)
        Me.GrpOOBE.TabIndex = 88
        Me.GrpOOBE.TabStop = False
        Me.GrpOOBE.Text = "%OEM% Folder"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.LbDesIumOOBE)
        Me.GroupBox1.Controls.Add(Me.BtnAddIumOOBE)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(771, 274)
        Me.GroupBox1.TabIndex = 115
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "IumOOBE"
        '
        'LbDesIumOOBE
        '
        Me.LbDesIumOOBE.AutoSize = True
        Me.LbDesIumOOBE.ForeColor = System.Drawing.Color.Black
        Me.LbDesIumOOBE.Location = New System.Drawing.Point(5, 26)
        Me.LbDesIumOOBE.Name = "LbDesIumOOBE"
        Me.LbDesIumOOBE.Size = New System.Drawing.Size(484, 195)
        Me.LbDesIumOOBE.TabIndex = 2
        Me.LbDesIumOOBE.Text = resources.GetString("LbDesIumOOBE.Text")
        '
        'BtnAddIumOOBE
        '
        Me.BtnAddIumOOBE.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddIumOOBE.Location = New System.Drawing.Point(297, 230)
        Me.BtnAddIumOOBE.Name = "BtnAddIumOOBE"
        Me.BtnAddIumOOBE.Size = New System.Drawing.Size(182, 36)
        Me.BtnAddIumOOBE.TabIndex = 1
        Me.BtnAddIumOOBE.Text = "Intégrer IumOOBE"
        Me.BtnAddIumOOBE.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(489, 29)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(280, 215)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 114
        Me.PictureBox3.TabStop = False
        '
        'LbChemin
        '
        Me.LbChemin.AutoSize = True
        Me.LbChemin.Location = New System.Drawing.Point(725, 24)
        Me.LbChemin.Name = "LbChemin"
        Me.LbChemin.Size = New System.Drawing.Size(47, 15)
        Me.LbChemin.TabIndex = 117
        Me.LbChemin.Text = "Label19"
        Me.LbChemin.Visible = False
        '
        'LbInfoInstallOOBE
        '
        Me.LbInfoInstallOOBE.AutoSize = True
        Me.LbInfoInstallOOBE.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.LbInfoInstallOOBE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbInfoInstallOOBE.Location = New System.Drawing.Point(12, 17)
        Me.LbInfoInstallOOBE.Name = "LbInfoInstallOOBE"
        Me.LbInfoInstallOOBE.Size = New System.Drawing.Size(441, 21)
        Me.LbInfoInstallOOBE.TabIndex = 113
        Me.LbInfoInstallOOBE.Text = "Modifier la dernière phase d'installation de Windows 10 ou 11"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(632, 91)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "prjtpath"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(618, 48)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "iumtemp"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabDIK
        '
        Me.TabDIK.Controls.Add(Me.CkLnkDIK)
        Me.TabDIK.Controls.Add(Me.CkFullDIK)
        Me.TabDIK.Controls.Add(Me.PictureBox4)
        Me.TabDIK.Controls.Add(Me.LbDesDIK)
        Me.TabDIK.Controls.Add(Me.BtnAddDIK)
        Me.TabDIK.Controls.Add(Me.LbInfoSetupDIK)
        Me.TabDIK.Controls.Add(Me.PgBar)
        Me.TabDIK.Location = New System.Drawing.Point(4, 35)
        Me.TabDIK.Name = "TabDIK"
        Me.TabDIK.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDIK.Size = New System.Drawing.Size(786, 327)
        Me.TabDIK.TabIndex = 11
        Me.TabDIK.Text = "Setup DIK"
        Me.TabDIK.UseVisualStyleBackColor = True
        '
        'CkLnkDIK
        '
        Me.CkLnkDIK.AutoSize = True
        Me.CkLnkDIK.Enabled = False
        Me.CkLnkDIK.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CkLnkDIK.ForeColor = System.Drawing.Color.Navy
        Me.CkLnkDIK.Location = New System.Drawing.Point(264, 220)
        Me.CkLnkDIK.Name = "CkLnkDIK"
        Me.CkLnkDIK.Size = New System.Drawing.Size(205, 38)
        Me.CkLnkDIK.TabIndex = 125
        Me.CkLnkDIK.Text = "Setup Online " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(assistant de téléchargement)"
        Me.CkLnkDIK.UseVisualStyleBackColor = True
        Me.CkLnkDIK.Visible = False
        '
        'CkFullDIK
        '
        Me.CkFullDIK.AutoSize = True
        Me.CkFullDIK.Checked = True
        Me.CkFullDIK.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CkFullDIK.ForeColor = System.Drawing.Color.Navy
        Me.CkFullDIK.Location = New System.Drawing.Point(27, 229)
        Me.CkFullDIK.Name = "CkFullDIK"
        Me.CkFullDIK.Size = New System.Drawing.Size(165, 21)
        Me.CkFullDIK.TabIndex = 124
        Me.CkFullDIK.TabStop = True
        Me.CkFullDIK.Text = "Setup Offline (complet)"
        Me.CkFullDIK.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(497, 95)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(280, 215)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 123
        Me.PictureBox4.TabStop = False
        '
        'LbDesDIK
        '
        Me.LbDesDIK.AutoSize = True
        Me.LbDesDIK.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDesDIK.Location = New System.Drawing.Point(24, 53)
        Me.LbDesDIK.Name = "LbDesDIK"
        Me.LbDesDIK.Size = New System.Drawing.Size(555, 153)
        Me.LbDesDIK.TabIndex = 122
        Me.LbDesDIK.Text = resources.GetString("LbDesDIK.Text")
        '
        'BtnAddDIK
        '
        Me.BtnAddDIK.Enabled = False
        Me.BtnAddDIK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddDIK.ForeColor = System.Drawing.Color.Navy
        Me.BtnAddDIK.Location = New System.Drawing.Point(292, 273)
        Me.BtnAddDIK.Name = "BtnAddDIK"
        Me.BtnAddDIK.Size = New System.Drawing.Size(197, 36)
        Me.BtnAddDIK.TabIndex = 120
        Me.BtnAddDIK.Text = "Ajouter DIK Wizard"
        Me.BtnAddDIK.UseVisualStyleBackColor = True
        '
        'LbInfoSetupDIK
        '
        Me.LbInfoSetupDIK.AutoSize = True
        Me.LbInfoSetupDIK.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.LbInfoSetupDIK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbInfoSetupDIK.ForeColor = System.Drawing.Color.Navy
        Me.LbInfoSetupDIK.Location = New System.Drawing.Point(23, 19)
        Me.LbInfoSetupDIK.Name = "LbInfoSetupDIK"
        Me.LbInfoSetupDIK.Size = New System.Drawing.Size(309, 21)
        Me.LbInfoSetupDIK.TabIndex = 119
        Me.LbInfoSetupDIK.Text = "Ajouter le setup DIK Wizard dans 'C:\install'"
        '
        'PgBar
        '
        Me.PgBar.Location = New System.Drawing.Point(19, 287)
        Me.PgBar.Name = "PgBar"
        Me.PgBar.Size = New System.Drawing.Size(100, 11)
        Me.PgBar.TabIndex = 118
        Me.PgBar.Visible = False
        '
        'TabAbout
        '
        Me.TabAbout.Controls.Add(Me.PictureBox7)
        Me.TabAbout.Controls.Add(Me.CmbLng)
        Me.TabAbout.Controls.Add(Me.PictureBox5)
        Me.TabAbout.Controls.Add(Me.Label17)
        Me.TabAbout.Controls.Add(Me.LinkLabel1)
        Me.TabAbout.Controls.Add(Me.LbAboutDes)
        Me.TabAbout.Controls.Add(Me.GrpCloseApp)
        Me.TabAbout.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabAbout.Location = New System.Drawing.Point(4, 35)
        Me.TabAbout.Name = "TabAbout"
        Me.TabAbout.Size = New System.Drawing.Size(786, 327)
        Me.TabAbout.TabIndex = 5
        Me.TabAbout.Text = "À propos"
        Me.TabAbout.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(682, 237)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(59, 53)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 110
        Me.PictureBox7.TabStop = False
        '
        'CmbLng
        '
        Me.CmbLng.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLng.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbLng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CmbLng.FormattingEnabled = True
        Me.CmbLng.Items.AddRange(New Object() {"English", "Français"})
        Me.CmbLng.Location = New System.Drawing.Point(652, 10)
        Me.CmbLng.Name = "CmbLng"
        Me.CmbLng.Size = New System.Drawing.Size(125, 21)
        Me.CmbLng.TabIndex = 109
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(26, 236)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(86, 74)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 93
        Me.PictureBox5.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(118, 263)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(321, 20)
        Me.Label17.TabIndex = 92
        Me.Label17.Text = "Setup Patchium : Windows 10, 11 (1809 - 24H2)"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Underline)
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.LinkLabel1.LinkVisited = True
        Me.LinkLabel1.Location = New System.Drawing.Point(676, 293)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(76, 20)
        Me.LinkLabel1.TabIndex = 7
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "patchtools.example"
        '
        'LbAboutDes
        '
        Me.LbAboutDes.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.LbAboutDes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LbAboutDes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAboutDes.Location = New System.Drawing.Point(26, 38)
        Me.LbAboutDes.Name = "LbAboutDes"
        Me.LbAboutDes.Size = New System.Drawing.Size(738, 192)
        Me.LbAboutDes.TabIndex = 5
        Me.LbAboutDes.Text = resources.GetString("LbAboutDes.Text")
        '
        'GrpCloseApp
        '
        Me.GrpCloseApp.Controls.Add(Me.GrpIsoC)
        Me.GrpCloseApp.Controls.Add(Me.CkDelZT_ClApps)
        Me.GrpCloseApp.Controls.Add(Me.TxtLABEL)
        Me.GrpCloseApp.Controls.Add(Me.Label7)
        Me.GrpCloseApp.Enabled = False
        Me.GrpCloseApp.Location = New System.Drawing.Point(188, 8)
        Me.GrpCloseApp.Name = "GrpCloseApp"
        Me.GrpCloseApp.Size = New System.Drawing.Size(277, 201)
        Me.GrpCloseApp.TabIndex = 1
        Me.GrpCloseApp.TabStop = False
        Me.GrpCloseApp.Text = "A la fermeture du programme"
        Me.GrpCloseApp.Visible = False
        '
        'GrpIsoC
        '
        Me.GrpIsoC.Controls.Add(Me.CkDelZT_IsoC)
        Me.GrpIsoC.Enabled = False
        Me.GrpIsoC.Location = New System.Drawing.Point(7, 98)
        Me.GrpIsoC.Name = "GrpIsoC"
        Me.GrpIsoC.Size = New System.Drawing.Size(249, 95)
        Me.GrpIsoC.TabIndex = 2
        Me.GrpIsoC.TabStop = False
        Me.GrpIsoC.Text = "Lorsque mon ISO est terminée"
        '
        'CkDelZT_IsoC
        '
        Me.CkDelZT_IsoC.AutoSize = True
        Me.CkDelZT_IsoC.Location = New System.Drawing.Point(6, 34)
        Me.CkDelZT_IsoC.Name = "CkDelZT_IsoC"
        Me.CkDelZT_IsoC.Size = New System.Drawing.Size(406, 34)
        Me.CkDelZT_IsoC.TabIndex = 0
        Me.CkDelZT_IsoC.Text = "Supprimer la Zone de travail" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Si décochée, une confirmation vous sera demandée" & _
            " lors de la fermeture."
        Me.CkDelZT_IsoC.UseVisualStyleBackColor = True
        '
        'CkDelZT_ClApps
        '
        Me.CkDelZT_ClApps.AutoSize = True
        Me.CkDelZT_ClApps.Location = New System.Drawing.Point(7, 22)
        Me.CkDelZT_ClApps.Name = "CkDelZT_ClApps"
        Me.CkDelZT_ClApps.Size = New System.Drawing.Size(174, 19)
        Me.CkDelZT_ClApps.TabIndex = 0
        Me.CkDelZT_ClApps.Text = "Supprimer la Zone de travail"
        Me.CkDelZT_ClApps.UseVisualStyleBackColor = True
        '
        'TabSettings
        '
        Me.TabSettings.Controls.Add(Me.GrpAutres)
        Me.TabSettings.Controls.Add(Me.GrpReseau)
        Me.TabSettings.Controls.Add(Me.GrpLangs)
        Me.TabSettings.Location = New System.Drawing.Point(4, 35)
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.Size = New System.Drawing.Size(786, 327)
        Me.TabSettings.TabIndex = 9
        Me.TabSettings.Text = "Paramètres"
        Me.TabSettings.UseVisualStyleBackColor = True
        '
        'GrpAutres
        '
        Me.GrpAutres.Controls.Add(Me.BtnAutresOK)
        Me.GrpAutres.Controls.Add(Me.CkSoundBoot)
        Me.GrpAutres.Enabled = False
        Me.GrpAutres.Location = New System.Drawing.Point(280, 148)
        Me.GrpAutres.Name = "GrpAutres"
        Me.GrpAutres.Size = New System.Drawing.Size(346, 129)
        Me.GrpAutres.TabIndex = 2
        Me.GrpAutres.TabStop = False
        Me.GrpAutres.Text = "Autres"
        '
        'BtnAutresOK
        '
        Me.BtnAutresOK.Location = New System.Drawing.Point(195, 79)
        Me.BtnAutresOK.Name = "BtnAutresOK"
        Me.BtnAutresOK.Size = New System.Drawing.Size(92, 31)
        Me.BtnAutresOK.TabIndex = 1
        Me.BtnAutresOK.Text = "Appliquer"
        Me.BtnAutresOK.UseVisualStyleBackColor = True
        '
        'CkSoundBoot
        '
        Me.CkSoundBoot.AutoSize = True
        Me.CkSoundBoot.Location = New System.Drawing.Point(15, 25)
        Me.CkSoundBoot.Name = "CkSoundBoot"
        Me.CkSoundBoot.Size = New System.Drawing.Size(223, 25)
        Me.CkSoundBoot.TabIndex = 0
        Me.CkSoundBoot.Text = "Activer le son de démarrage"
        Me.CkSoundBoot.UseVisualStyleBackColor = True
        '
        'GrpReseau
        '
        Me.GrpReseau.Controls.Add(Me.BtnReseauOK)
        Me.GrpReseau.Controls.Add(Me.CkPeNet)
        Me.GrpReseau.Enabled = False
        Me.GrpReseau.Location = New System.Drawing.Point(279, 10)
        Me.GrpReseau.Name = "GrpReseau"
        Me.GrpReseau.Size = New System.Drawing.Size(347, 128)
        Me.GrpReseau.TabIndex = 1
        Me.GrpReseau.TabStop = False
        Me.GrpReseau.Text = "Réseau"
        '
        'BtnReseauOK
        '
        Me.BtnReseauOK.Location = New System.Drawing.Point(196, 76)
        Me.BtnReseauOK.Name = "BtnReseauOK"
        Me.BtnReseauOK.Size = New System.Drawing.Size(92, 31)
        Me.BtnReseauOK.TabIndex = 1
        Me.BtnReseauOK.Text = "Appliquer"
        Me.BtnReseauOK.UseVisualStyleBackColor = True
        '
        'CkPeNet
        '
        Me.CkPeNet.AutoSize = True
        Me.CkPeNet.Location = New System.Drawing.Point(16, 22)
        Me.CkPeNet.Name = "CkPeNet"
        Me.CkPeNet.Size = New System.Drawing.Size(339, 25)
        Me.CkPeNet.TabIndex = 0
        Me.CkPeNet.Text = "Activer le réseau au démarrage (PE Network)"
        Me.CkPeNet.UseVisualStyleBackColor = True
        '
        'GrpLangs
        '
        Me.GrpLangs.Controls.Add(Me.Label11)
        Me.GrpLangs.Controls.Add(Me.LbLang2)
        Me.GrpLangs.Controls.Add(Me.LbLang1)
        Me.GrpLangs.Controls.Add(Me.BtnLangOK)
        Me.GrpLangs.Controls.Add(Me.ComboLang2)
        Me.GrpLangs.Controls.Add(Me.ComboLang1)
        Me.GrpLangs.Enabled = False
        Me.GrpLangs.Location = New System.Drawing.Point(10, 10)
        Me.GrpLangs.Name = "GrpLangs"
        Me.GrpLangs.Size = New System.Drawing.Size(263, 198)
        Me.GrpLangs.TabIndex = 0
        Me.GrpLangs.TabStop = False
        Me.GrpLangs.Text = "Langues de clavier"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 42)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Note : Permutation possible avec " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SHIFT + ALT"
        '
        'LbLang2
        '
        Me.LbLang2.AutoSize = True
        Me.LbLang2.Location = New System.Drawing.Point(17, 75)
        Me.LbLang2.Name = "LbLang2"
        Me.LbLang2.Size = New System.Drawing.Size(215, 21)
        Me.LbLang2.TabIndex = 4
        Me.LbLang2.Text = "Préférence Clavier secondaire"
        '
        'LbLang1
        '
        Me.LbLang1.AutoSize = True
        Me.LbLang1.Location = New System.Drawing.Point(20, 22)
        Me.LbLang1.Name = "LbLang1"
        Me.LbLang1.Size = New System.Drawing.Size(136, 21)
        Me.LbLang1.TabIndex = 3
        Me.LbLang1.Text = "Préférence Clavier"
        '
        'BtnLangOK
        '
        Me.BtnLangOK.Location = New System.Drawing.Point(149, 158)
        Me.BtnLangOK.Name = "BtnLangOK"
        Me.BtnLangOK.Size = New System.Drawing.Size(93, 31)
        Me.BtnLangOK.TabIndex = 2
        Me.BtnLangOK.Text = "Appliquer"
        Me.BtnLangOK.UseVisualStyleBackColor = True
        '
        'ComboLang2
        '
        Me.ComboLang2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLang2.FormattingEnabled = True
        Me.ComboLang2.Items.AddRange(New Object() {"0000040c " & Global.Microsoft.VisualBasic.ChrW(9) & "Français (AZERTY)", "00000402 " & Global.Microsoft.VisualBasic.ChrW(9) & "Bulgarian", "0000041a " & Global.Microsoft.VisualBasic.ChrW(9) & "Croatian", "00000405 " & Global.Microsoft.VisualBasic.ChrW(9) & "Czech", "00000406 " & Global.Microsoft.VisualBasic.ChrW(9) & "Danish", "00000413 " & Global.Microsoft.VisualBasic.ChrW(9) & "Dutch (Standard)", "00000813 " & Global.Microsoft.VisualBasic.ChrW(9) & "Dutch (Belgian)", "00000409 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (United States)", "00000809 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (United Kingdom)", "00001009 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (Canadian)", "00001409 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (New Zealand)", "00000c09 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (Australian)", "00001809 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (Irish)", "0000040b " & Global.Microsoft.VisualBasic.ChrW(9) & "Finnish", "0000080c " & Global.Microsoft.VisualBasic.ChrW(9) & "French (Belgian)", "0000100c " & Global.Microsoft.VisualBasic.ChrW(9) & "French (Swiss)", "00000c0c " & Global.Microsoft.VisualBasic.ChrW(9) & "French (Canadian)", "00000407 " & Global.Microsoft.VisualBasic.ChrW(9) & "German (Standard)", "00000807 " & Global.Microsoft.VisualBasic.ChrW(9) & "German (Swiss)", "00000c07 " & Global.Microsoft.VisualBasic.ChrW(9) & "German (Austrian)", "00000408 " & Global.Microsoft.VisualBasic.ChrW(9) & "Greek", "0000040e " & Global.Microsoft.VisualBasic.ChrW(9) & "Hungarian", "0000040f " & Global.Microsoft.VisualBasic.ChrW(9) & "Icelandic", "00000410 " & Global.Microsoft.VisualBasic.ChrW(9) & "Italian (Standard)", "00000810 " & Global.Microsoft.VisualBasic.ChrW(9) & "Italian (Swiss)", "00000414 " & Global.Microsoft.VisualBasic.ChrW(9) & "Norwegian (Bokmal)", "00000814 " & Global.Microsoft.VisualBasic.ChrW(9) & "Norwegian (Nynorsk)", "00000415 " & Global.Microsoft.VisualBasic.ChrW(9) & "Polish", "00000816 " & Global.Microsoft.VisualBasic.ChrW(9) & "Portuguese (Standard)", "00000416 " & Global.Microsoft.VisualBasic.ChrW(9) & "Portuguese (Brazilian)", "00000418 " & Global.Microsoft.VisualBasic.ChrW(9) & "Romanian", "00000419 " & Global.Microsoft.VisualBasic.ChrW(9) & "Russian", "0000041b " & Global.Microsoft.VisualBasic.ChrW(9) & "Slovak", "00000424 " & Global.Microsoft.VisualBasic.ChrW(9) & "Slovenian", "0000080a " & Global.Microsoft.VisualBasic.ChrW(9) & "Spanish (Mexican)", "0000040a " & Global.Microsoft.VisualBasic.ChrW(9) & "Spanish (Traditional Sort)", "00000c0a " & Global.Microsoft.VisualBasic.ChrW(9) & "Spanish (Modern Sort)", "0000041d " & Global.Microsoft.VisualBasic.ChrW(9) & "Swedish", "0000041f " & Global.Microsoft.VisualBasic.ChrW(9) & "Turkish"})
        Me.ComboLang2.Location = New System.Drawing.Point(20, 93)
        Me.ComboLang2.Name = "ComboLang2"
        Me.ComboLang2.Size = New System.Drawing.Size(222, 29)
        Me.ComboLang2.TabIndex = 1
        '
        'ComboLang1
        '
        Me.ComboLang1.AutoCompleteCustomSource.AddRange(New String() {"France (AZERTY) - 40C"})
        Me.ComboLang1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLang1.FormattingEnabled = True
        Me.ComboLang1.Items.AddRange(New Object() {"0000040c " & Global.Microsoft.VisualBasic.ChrW(9) & "Français (AZERTY)", "00000402 " & Global.Microsoft.VisualBasic.ChrW(9) & "Bulgarian", "0000041a " & Global.Microsoft.VisualBasic.ChrW(9) & "Croatian", "00000405 " & Global.Microsoft.VisualBasic.ChrW(9) & "Czech", "00000406 " & Global.Microsoft.VisualBasic.ChrW(9) & "Danish", "00000413 " & Global.Microsoft.VisualBasic.ChrW(9) & "Dutch (Standard)", "00000813 " & Global.Microsoft.VisualBasic.ChrW(9) & "Dutch (Belgian)", "00000409 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (United States)", "00000809 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (United Kingdom)", "00001009 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (Canadian)", "00001409 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (New Zealand)", "00000c09 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (Australian)", "00001809 " & Global.Microsoft.VisualBasic.ChrW(9) & "English (Irish)", "0000040b " & Global.Microsoft.VisualBasic.ChrW(9) & "Finnish", "0000080c " & Global.Microsoft.VisualBasic.ChrW(9) & "French (Belgian)", "0000100c " & Global.Microsoft.VisualBasic.ChrW(9) & "French (Swiss)", "00000c0c " & Global.Microsoft.VisualBasic.ChrW(9) & "French (Canadian)", "00000407 " & Global.Microsoft.VisualBasic.ChrW(9) & "German (Standard)", "00000807 " & Global.Microsoft.VisualBasic.ChrW(9) & "German (Swiss)", "00000c07 " & Global.Microsoft.VisualBasic.ChrW(9) & "German (Austrian)", "00000408 " & Global.Microsoft.VisualBasic.ChrW(9) & "Greek", "0000040e " & Global.Microsoft.VisualBasic.ChrW(9) & "Hungarian", "0000040f " & Global.Microsoft.VisualBasic.ChrW(9) & "Icelandic", "00000410 " & Global.Microsoft.VisualBasic.ChrW(9) & "Italian (Standard)", "00000810 " & Global.Microsoft.VisualBasic.ChrW(9) & "Italian (Swiss)", "00000414 " & Global.Microsoft.VisualBasic.ChrW(9) & "Norwegian (Bokmal)", "00000814 " & Global.Microsoft.VisualBasic.ChrW(9) & "Norwegian (Nynorsk)", "00000415 " & Global.Microsoft.VisualBasic.ChrW(9) & "Polish", "00000816 " & Global.Microsoft.VisualBasic.ChrW(9) & "Portuguese (Standard)", "00000416 " & Global.Microsoft.VisualBasic.ChrW(9) & "Portuguese (Brazilian)", "00000418 " & Global.Microsoft.VisualBasic.ChrW(9) & "Romanian", "00000419 " & Global.Microsoft.VisualBasic.ChrW(9) & "Russian", "0000041b " & Global.Microsoft.VisualBasic.ChrW(9) & "Slovak", "00000424 " & Global.Microsoft.VisualBasic.ChrW(9) & "Slovenian", "0000080a " & Global.Microsoft.VisualBasic.ChrW(9) & "Spanish (Mexican)", "0000040a " & Global.Microsoft.VisualBasic.ChrW(9) & "Spanish (Traditional Sort)", "00000c0a " & Global.Microsoft.VisualBasic.ChrW(9) & "Spanish (Modern Sort)", "0000041d " & Global.Microsoft.VisualBasic.ChrW(9) & "Swedish", "0000041f " & Global.Microsoft.VisualBasic.ChrW(9) & "Turkish"})
        Me.ComboLang1.Location = New System.Drawing.Point(20, 40)
        Me.ComboLang1.Name = "ComboLang1"
        Me.ComboLang1.Size = New System.Drawing.Size(222, 29)
        Me.ComboLang1.TabIndex = 0
        '
        'TabInt
        '
        Me.TabInt.Controls.Add(Me.GrpPatchs)
        Me.TabInt.Controls.Add(Me.GrpDrivers)
        Me.TabInt.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TabInt.Location = New System.Drawing.Point(4, 35)
        Me.TabInt.Name = "TabInt"
        Me.TabInt.Size = New System.Drawing.Size(786, 327)
        Me.TabInt.TabIndex = 6
        Me.TabInt.Text = "Intégrer"
        Me.TabInt.UseVisualStyleBackColor = True
        '
        'GrpPatchs
        '
        Me.GrpPatchs.Controls.Add(Me.Label15)
        Me.GrpPatchs.Controls.Add(Me.BtnIntegPatch)
        Me.GrpPatchs.Enabled = False
        Me.GrpPatchs.Location = New System.Drawing.Point(10, 3)
        Me.GrpPatchs.Name = "GrpPatchs"
        Me.GrpPatchs.Size = New System.Drawing.Size(616, 129)
        Me.GrpPatchs.TabIndex = 95
        Me.GrpPatchs.TabStop = False
        Me.GrpPatchs.Text = "Intégration Patch RALDETRO"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(433, 30)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Les patchs permettent d'ajouter des fonctions, de mettre à jour certains éléments" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ou de corriger ce" & _
            "rtains problèmes dans IumPE."
        '
        'BtnIntegPatch
        '
        Me.BtnIntegPatch.Location = New System.Drawing.Point(487, 50)
        Me.BtnIntegPatch.Name = "BtnIntegPatch"
        Me.BtnIntegPatch.Size = New System.Drawing.Size(110, 39)
        Me.BtnIntegPatch.TabIndex = 0
        Me.BtnIntegPatch.Text = "Parcourir et patcher"
        Me.BtnIntegPatch.UseVisualStyleBackColor = True
        '
        'GrpDrivers
        '
        Me.GrpDrivers.Controls.Add(Me.LbInfInteg)
        Me.GrpDrivers.Controls.Add(Me.CkDrivers)
        Me.GrpDrivers.Controls.Add(Me.BtnIntegDrivers)
        Me.GrpDrivers.Controls.Add(Me.BtnDrivers)
        Me.GrpDrivers.Controls.Add(Me.TxtDrivers)
        Me.GrpDrivers.Controls.Add(Me.Label14)
        Me.GrpDrivers.Enabled = False
        Me.GrpDrivers.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpDrivers.Location = New System.Drawing.Point(10, 138)
        Me.GrpDrivers.Name = "GrpDrivers"
        Me.GrpDrivers.Size = New System.Drawing.Size(616, 129)
        Me.GrpDrivers.TabIndex = 94
        Me.GrpDrivers.TabStop = False
        Me.GrpDrivers.Text = "Intégration Pilotes"
        '
        'LbInfInteg
        '
        Me.LbInfInteg.AutoSize = True
        Me.LbInfInteg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LbInfInteg.Location = New System.Drawing.Point(8, 19)
        Me.LbInfInteg.Name = "LbInfInteg"
        Me.LbInfInteg.Size = New System.Drawing.Size(187, 15)
        Me.LbInfInteg.TabIndex = 95
        Me.LbInfInteg.Text = "Vous devez monter l'image avant !"
        Me.LbInfInteg.Visible = False
        '
        'CkDrivers
        '
        Me.CkDrivers.AutoSize = True
        Me.CkDrivers.Checked = True
        Me.CkDrivers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkDrivers.Enabled = False
        Me.CkDrivers.Location = New System.Drawing.Point(11, 94)
        Me.CkDrivers.Name = "CkDrivers"
        Me.CkDrivers.Size = New System.Drawing.Size(123, 19)
        Me.CkDrivers.TabIndex = 93
        Me.CkDrivers.Text = "Intégrer les Drivers"
        Me.CkDrivers.UseVisualStyleBackColor = True
        '
        'BtnIntegDrivers
        '
        Me.BtnIntegDrivers.Enabled = False
        Me.BtnIntegDrivers.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnIntegDrivers.ForeColor = System.Drawing.Color.Black
        Me.BtnIntegDrivers.Location = New System.Drawing.Point(487, 65)
        Me.BtnIntegDrivers.Name = "BtnIntegDrivers"
        Me.BtnIntegDrivers.Size = New System.Drawing.Size(110, 39)
        Me.BtnIntegDrivers.TabIndex = 75
        Me.BtnIntegDrivers.Text = "Intégrer"
        Me.BtnIntegDrivers.UseVisualStyleBackColor = True
        '
        'BtnDrivers
        '
        Me.BtnDrivers.Location = New System.Drawing.Point(321, 65)
        Me.BtnDrivers.Name = "BtnDrivers"
        Me.BtnDrivers.Size = New System.Drawing.Size(75, 23)
        Me.BtnDrivers.TabIndex = 89
        Me.BtnDrivers.Text = "Parcourir..."
        Me.BtnDrivers.UseVisualStyleBackColor = True
        '
        'TxtDrivers
        '
        Me.TxtDrivers.Location = New System.Drawing.Point(11, 65)
        Me.TxtDrivers.Name = "TxtDrivers"
        Me.TxtDrivers.ReadOnly = True
        Me.TxtDrivers.Size = New System.Drawing.Size(304, 23)
        Me.TxtDrivers.TabIndex = 89
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(173, 15)
        Me.Label14.TabIndex = 89
        Me.Label14.Text = "Emplacement des Drivers (*.inf)"
        '
        'TabATI
        '
        Me.TabATI.Controls.Add(Me.GrpAcronis)
        Me.TabATI.Controls.Add(Me.Button4)
        Me.TabATI.Controls.Add(Me.Button3)
        Me.TabATI.Controls.Add(Me.Button2)
        Me.TabATI.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TabATI.Location = New System.Drawing.Point(4, 35)
        Me.TabATI.Name = "TabATI"
        Me.TabATI.Padding = New System.Windows.Forms.Padding(3)
        Me.TabATI.Size = New System.Drawing.Size(786, 327)
        Me.TabATI.TabIndex = 8
        Me.TabATI.Text = "Intégrer Acronis True Image"
        Me.TabATI.UseVisualStyleBackColor = True
        '
        'GrpAcronis
        '
        Me.GrpAcronis.Controls.Add(Me.LabelErrAcronis)
        Me.GrpAcronis.Controls.Add(Me.BtnIntATImage)
        Me.GrpAcronis.Controls.Add(Me.Label10)
        Me.GrpAcronis.Enabled = False
        Me.GrpAcronis.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GrpAcronis.Location = New System.Drawing.Point(7, 7)
        Me.GrpAcronis.Name = "GrpAcronis"
        Me.GrpAcronis.Size = New System.Drawing.Size(619, 256)
        Me.GrpAcronis.TabIndex = 5
        Me.GrpAcronis.TabStop = False
        Me.GrpAcronis.Text = "Intégration Acronis True Image"
        '
        'LabelErrAcronis
        '
        Me.LabelErrAcronis.AutoSize = True
        Me.LabelErrAcronis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelErrAcronis.Location = New System.Drawing.Point(185, 24)
        Me.LabelErrAcronis.Name = "LabelErrAcronis"
        Me.LabelErrAcronis.Size = New System.Drawing.Size(392, 15)
        Me.LabelErrAcronis.TabIndex = 2
        Me.LabelErrAcronis.Text = "Acronis True Image n'est pas détecté sur votre système, veuillez l'installer."
        '
        'BtnIntATImage
        '
        Me.BtnIntATImage.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.BtnIntATImage.Location = New System.Drawing.Point(18, 173)
        Me.BtnIntATImage.Name = "BtnIntATImage"
        Me.BtnIntATImage.Size = New System.Drawing.Size(182, 57)
        Me.BtnIntATImage.TabIndex = 0
        Me.BtnIntATImage.Text = "Intégrer Acronis True Image"
        Me.BtnIntATImage.UseVisualStyleBackColor = True
        Me.BtnIntATImage.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(561, 120)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(502, 260)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(340, 260)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(421, 260)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'LbStatus
        '
        Me.LbStatus.AutoSize = True
        Me.LbStatus.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbStatus.ForeColor = System.Drawing.Color.White
        Me.LbStatus.Location = New System.Drawing.Point(4, 382)
        Me.LbStatus.Name = "LbStatus"
        Me.LbStatus.Size = New System.Drawing.Size(35, 20)
        Me.LbStatus.TabIndex = 89
        Me.LbStatus.Text = "Prêt"
        '
        'TxtCons
        '
        Me.TxtCons.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.TxtCons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCons.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCons.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtCons.Location = New System.Drawing.Point(-3, 417)
        Me.TxtCons.Multiline = True
        Me.TxtCons.Name = "TxtCons"
        Me.TxtCons.ReadOnly = True
        Me.TxtCons.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.TxtCons.Size = New System.Drawing.Size(795, 151)
        Me.TxtCons.TabIndex = 98
        '
        'BWorkCiso
        '
        Me.BWorkCiso.WorkerReportsProgress = True
        '
        'BtnSaveISO
        '
        Me.BtnSaveISO.BackColor = System.Drawing.Color.White
        Me.BtnSaveISO.Enabled = False
        Me.BtnSaveISO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnSaveISO.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSaveISO.Location = New System.Drawing.Point(550, 382)
        Me.BtnSaveISO.Name = "BtnSaveISO"
        Me.BtnSaveISO.Size = New System.Drawing.Size(31, 23)
        Me.BtnSaveISO.TabIndex = 99
        Me.BtnSaveISO.Text = "..."
        Me.BtnSaveISO.UseVisualStyleBackColor = False
        Me.BtnSaveISO.Visible = False
        '
        'SaveISO_old
        '
        Me.SaveISO_old.Description = "Emplacement de votre ISO Custom"
        '
        'Prjt
        '
        Me.Prjt.Description = "Choisir l'emplacement de la zone de travail"
        '
        'FolderDrivers
        '
        Me.FolderDrivers.Description = "Emplacement de vos Drivers"
        '
        'FolderMSU
        '
        Me.FolderMSU.Description = "Emplacement des MAJ Windows"
        '
        'SaveISO
        '
        Me.SaveISO.FileName = "Dium4_IumPE_Modder"
        Me.SaveISO.Filter = "Image ISO (*.iso)|*.iso"
        Me.SaveISO.Title = "Emplacement de votre ISO Custom (attention il ne doit pas être " &
    "dans Setuppi_Temp !)"
        '
        'OpenFileAriumUpdate
        '
        Me.OpenFileAriumUpdate.Filter = "Patch IumPE Modder (*.raldetro)|*raldetro"
        '
        'OpenBatch
        '
        Me.OpenBatch.Filter = "BATCH CMD (*.cmd)|*.cmd|BATCH BAT (*.bat)|*bat"
        Me.OpenBatch.Title = "Choisir un fichier batch"
        '
        'OpenFileMIKIT
        '
        Me.OpenFileMIKIT.Filter = "WinPE (*.zip)|*.zip"
        Me.OpenFileMIKIT.Title = "Choisir un Module Mikit"
        '
        'CkBootOldSetup
        '
        Me.CkBootOldSetup.AutoSize = True
        Me.CkBootOldSetup.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CkBootOldSetup.Location = New System.Drawing.Point(11, 57)
        Me.CkBootOldSetup.Name = "CkBootOldSetup"
        Me.CkBootOldSetup.Size = New System.Drawing.Size(285, 23)
        Me.CkBootOldSetup.TabIndex = 2
        Me.CkBootOldSetup.Text = "Utiliser l'ancien Setup (24h2 et supérieurs)"
        Me.CkBootOldSetup.UseVisualStyleBackColor = True
        '
        'CkBootDisableBL
        '
        Me.CkBootDisableBL.AutoSize = True
        Me.CkBootDisableBL.Enabled = False
        Me.CkBootDisableBL.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CkBootDisableBL.Location = New System.Drawing.Point(11, 87)
        Me.CkBootDisableBL.Name = "CkBootDisableBL"
        Me.CkBootDisableBL.Size = New System.Drawing.Size(323, 23)
        Me.CkBootDisableBL.TabIndex = 3
        Me.CkBootDisableBL.Text = "Désactiver chiffrement auto (24h2 et supérieurs)"
        Me.CkBootDisableBL.UseVisualStyleBackColor = True
        Me.CkBootDisableBL.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 237)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(279, 21)
        Me.Label3.TabIndex = 118
        Me.Label3.Text = "+ Bitlocker Automatic Encryption = Off"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(795, 567)
        Me.Controls.Add(Me.BtnSaveISO)
        Me.Controls.Add(Me.TxtCons)
        Me.Controls.Add(Me.LbStatus)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.TxtEMPL_ISO)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtNameISO)
        Me.Controls.Add(Me.BtnCreateISO)
        Me.Controls.Add(Me.BtnDecompISO)
        Me.Controls.Add(Me.TxtBTravail)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup Patchium"
        Me.TabControl1.ResumeLayout(False)
        Me.TabAcc.ResumeLayout(False)
        Me.TabAcc.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabInstall.ResumeLayout(False)
        Me.GrpInstall.ResumeLayout(False)
        Me.GrpInstall.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMnt.ResumeLayout(False)
        Me.GrpPE.ResumeLayout(False)
        Me.GrpPE.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpModifsBoot.ResumeLayout(False)
        Me.GrpModifsBoot.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpVersMnt.ResumeLayout(False)
        Me.GrpVersMnt.PerformLayout()
        Me.TabOOBE.ResumeLayout(False)
        Me.GrpOOBE.ResumeLayout(False)
        Me.GrpOOBE.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDIK.ResumeLayout(False)
        Me.TabDIK.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAbout.ResumeLayout(False)
        Me.TabAbout.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCloseApp.ResumeLayout(False)
        Me.GrpCloseApp.PerformLayout()
        Me.GrpIsoC.ResumeLayout(False)
        Me.GrpIsoC.PerformLayout()
        Me.TabSettings.ResumeLayout(False)
        Me.GrpAutres.ResumeLayout(False)
        Me.GrpAutres.PerformLayout()
        Me.GrpReseau.ResumeLayout(False)
        Me.GrpReseau.PerformLayout()
        Me.GrpLangs.ResumeLayout(False)
        Me.GrpLangs.PerformLayout()
        Me.TabInt.ResumeLayout(False)
        Me.GrpPatchs.ResumeLayout(False)
        Me.GrpPatchs.PerformLayout()
        Me.GrpDrivers.ResumeLayout(False)
        Me.GrpDrivers.PerformLayout()
        Me.TabATI.ResumeLayout(False)
        Me.GrpAcronis.ResumeLayout(False)
        Me.GrpAcronis.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
