Imports VBLibrary

Partial Class f77BenefProgrGlobal
	Inherits VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefProgrGlobal))
        Me.Picture1 = New VB6PictureBox
        Me.Label7 = New VB6Label
        Me.Label2 = New VB6Label
        Me.SSTab1 = New VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.cbTpBeneficiario = New VB6ComboBox
        Me.frBnfProp = New VB6Frame
        Me.cmdPList_002 = New VB6CommandButton
        Me.cmdPList_001 = New VB6CommandButton
        Me.chkEnquadramento = New VB6CheckBox
        Me.txCodBenef = New VB6TextBox
        Me.txCodPlano = New VB6TextBox
        Me.cbFaixa = New VB6ComboBox
        Me.lblPlano = New VB6Label
        Me.lblBenef = New VB6Label
        Me.Label8 = New VB6Label
        Me.Label10 = New VB6Label
        Me.Label14 = New VB6Label
        Me.Frame3 = New VB6Frame
        Me.optQuem_000 = New VB6OptionButton
        Me.optQuem_001 = New VB6OptionButton
        Me.Label5 = New VB6Label
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame1 = New VB6Frame
        Me.Frame4 = New VB6Frame
        Me.optOperacao_000 = New VB6OptionButton
        Me.optOperacao_001 = New VB6OptionButton
        Me.txPtsUsados = New VB6TextBox
        Me.txeDtIniVigencia = New VB6MaskEdBox
        Me.Label16 = New VB6Label
        Me.Label15 = New VB6Label
        Me.lblTitNroPontos = New VB6Label
        Me.Frame2 = New VB6Frame
        Me.opOrdem_001 = New VB6OptionButton
        Me.opOrdem_000 = New VB6OptionButton
        Me.SSTab2 = New VB6SSTab
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage
        Me.Frame5 = New VB6Frame
        Me.cbTpPes = New VB6ComboBox
        Me.chkTpPessoa = New VB6CheckBox
        Me.txCodGPS = New VB6TextBox
        Me.cmdPList_003 = New VB6CommandButton
        Me.cbCond = New VB6ComboBox
        Me.txTpContr = New VB6TextBox
        Me.cmdPList_000 = New VB6CommandButton
        Me.cbFilial = New VB6ComboBox
        Me.txeDataAdmissao = New VB6MaskEdBox
        Me.Label9 = New VB6Label
        Me.Label4 = New VB6Label
        Me.lblGPS = New VB6Label
        Me.Label13 = New VB6Label
        Me.Label6 = New VB6Label
        Me.Label1 = New VB6Label
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage
        Me.lstLotac = New VB6CheckedListBox
        Me.cmdSelLotacTodos = New VB6CommandButton
        Me.cmdDesmLotacTodos = New VB6CommandButton
        Me.SSTab2_TabPage2 = New System.Windows.Forms.TabPage
        Me.lstCargo = New VB6CheckedListBox
        Me.cmdSelCrgTodos = New VB6CommandButton
        Me.cmdDesmCrgTodos = New VB6CommandButton
        Me.SSTab2_TabPage3 = New System.Windows.Forms.TabPage
        Me.lstSind = New VB6CheckedListBox
        Me.cmdDesmSindTodos = New VB6CommandButton
        Me.cmdSelSindTodos = New VB6CommandButton
        Me.SSTab2_TabPage4 = New System.Windows.Forms.TabPage
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.Label12 = New VB6Label
        Me.Label3 = New VB6Label
        Me.List1 = New VB6CheckedListBox
        Me.cmdDesmarcaTodos = New VB6CommandButton
        Me.cmdSelTodos = New VB6CommandButton
        Me.cmdInicialFiltros = New VB6CommandButton
        Me.cmdPrograma = New VB6CommandButton
        Me.cmdExecSelec = New VB6CommandButton
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.lblTipoTransferencia = New VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frBnfProp.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.SSTab2_TabPage1.SuspendLayout()
        Me.SSTab2_TabPage2.SuspendLayout()
        Me.SSTab2_TabPage3.SuspendLayout()
        Me.SSTab2_TabPage4.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(861, 49)
        Me.Picture1.TabIndex = 57
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(204, 13)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "Programação Global de Benefícios"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(36, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(175, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Programação Global de Benefícios."
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(363, 280)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(489, 185)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 29
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cbTpBeneficiario)
        Me.SSTab1_TabPage0.Controls.Add(Me.frBnfProp)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(481, 157)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Benefício Proposto"
        '
        'cbTpBeneficiario
        '
        Me.cbTpBeneficiario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpBeneficiario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpBeneficiario.Location = New System.Drawing.Point(252, 20)
        Me.cbTpBeneficiario.Name = "cbTpBeneficiario"
        Me.cbTpBeneficiario.Size = New System.Drawing.Size(221, 21)
        Me.cbTpBeneficiario.Style = VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpBeneficiario.TabIndex = 54
        '
        'frBnfProp
        '
        Me.frBnfProp.BackColor = System.Drawing.SystemColors.Control
        Me.frBnfProp.Controls.Add(Me.cmdPList_002)
        Me.frBnfProp.Controls.Add(Me.cmdPList_001)
        Me.frBnfProp.Controls.Add(Me.chkEnquadramento)
        Me.frBnfProp.Controls.Add(Me.txCodBenef)
        Me.frBnfProp.Controls.Add(Me.txCodPlano)
        Me.frBnfProp.Controls.Add(Me.cbFaixa)
        Me.frBnfProp.Controls.Add(Me.lblPlano)
        Me.frBnfProp.Controls.Add(Me.lblBenef)
        Me.frBnfProp.Controls.Add(Me.Label8)
        Me.frBnfProp.Controls.Add(Me.Label10)
        Me.frBnfProp.Controls.Add(Me.Label14)
        Me.frBnfProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frBnfProp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frBnfProp.Location = New System.Drawing.Point(16, 44)
        Me.frBnfProp.Name = "frBnfProp"
        Me.frBnfProp.Size = New System.Drawing.Size(457, 113)
        Me.frBnfProp.TabIndex = 33
        Me.frBnfProp.TabStop = False
        Me.frBnfProp.Text = "Benefício Proposto"
        '
        'cmdPList_002
        '
        Me.cmdPList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_002.DisabledPicture = CType(resources.GetObject("cmdPList_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_002.Enabled = False
        Me.cmdPList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_002.Location = New System.Drawing.Point(146, 43)
        Me.cmdPList_002.Name = "cmdPList_002"
        Me.cmdPList_002.Picture = CType(resources.GetObject("cmdPList_002.Picture"), System.Drawing.Image)
        Me.cmdPList_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_002.TabIndex = 53
        Me.cmdPList_002.Text = "..."
        Me.cmdPList_002.UseVisualStyleBackColor = False
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.DisabledPicture = CType(resources.GetObject("cmdPList_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(146, 19)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Picture = CType(resources.GetObject("cmdPList_001.Picture"), System.Drawing.Image)
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 52
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'chkEnquadramento
        '
        Me.chkEnquadramento.BackColor = System.Drawing.SystemColors.Control
        Me.chkEnquadramento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnquadramento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnquadramento.Location = New System.Drawing.Point(62, 92)
        Me.chkEnquadramento.Name = "chkEnquadramento"
        Me.chkEnquadramento.Size = New System.Drawing.Size(146, 17)
        Me.chkEnquadramento.TabIndex = 37
        Me.chkEnquadramento.Text = "Enquadram. Automático"
        Me.chkEnquadramento.UseVisualStyleBackColor = False
        '
        'txCodBenef
        '
        Me.txCodBenef.Enabled = False
        Me.txCodBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodBenef.Location = New System.Drawing.Point(62, 20)
        Me.txCodBenef.MaxLength = 8
        Me.txCodBenef.Name = "txCodBenef"
        Me.txCodBenef.Size = New System.Drawing.Size(81, 20)
        Me.txCodBenef.TabIndex = 36
        '
        'txCodPlano
        '
        Me.txCodPlano.Enabled = False
        Me.txCodPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPlano.Location = New System.Drawing.Point(62, 44)
        Me.txCodPlano.Name = "txCodPlano"
        Me.txCodPlano.Size = New System.Drawing.Size(81, 20)
        Me.txCodPlano.TabIndex = 35
        '
        'cbFaixa
        '
        Me.cbFaixa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFaixa.Location = New System.Drawing.Point(62, 68)
        Me.cbFaixa.Name = "cbFaixa"
        Me.cbFaixa.Size = New System.Drawing.Size(189, 21)
        Me.cbFaixa.Style = VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFaixa.TabIndex = 34
        '
        'lblPlano
        '
        Me.lblPlano.AutoSize = True
        Me.lblPlano.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlano.ForeColor = System.Drawing.Color.Blue
        Me.lblPlano.Location = New System.Drawing.Point(172, 47)
        Me.lblPlano.Name = "lblPlano"
        Me.lblPlano.Size = New System.Drawing.Size(34, 13)
        Me.lblPlano.TabIndex = 42
        Me.lblPlano.Text = "Plano"
        '
        'lblBenef
        '
        Me.lblBenef.AutoSize = True
        Me.lblBenef.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenef.ForeColor = System.Drawing.Color.Blue
        Me.lblBenef.Location = New System.Drawing.Point(172, 24)
        Me.lblBenef.Name = "lblBenef"
        Me.lblBenef.Size = New System.Drawing.Size(35, 13)
        Me.lblBenef.TabIndex = 41
        Me.lblBenef.Text = "Benef"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Benefício"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(25, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Plano"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(27, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Faixa"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.optQuem_000)
        Me.Frame3.Controls.Add(Me.optQuem_001)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(16, 4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(225, 37)
        Me.Frame3.TabIndex = 30
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Benefício atribuído para:"
        '
        'optQuem_000
        '
        Me.optQuem_000.BackColor = System.Drawing.SystemColors.Control
        Me.optQuem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQuem_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQuem_000.Location = New System.Drawing.Point(12, 16)
        Me.optQuem_000.Name = "optQuem_000"
        Me.optQuem_000.Size = New System.Drawing.Size(104, 17)
        Me.optQuem_000.TabIndex = 32
        Me.optQuem_000.TabStop = True
        Me.optQuem_000.Text = "&Colaboradores"
        Me.optQuem_000.UseVisualStyleBackColor = False
        '
        'optQuem_001
        '
        Me.optQuem_001.BackColor = System.Drawing.SystemColors.Control
        Me.optQuem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQuem_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQuem_001.Location = New System.Drawing.Point(121, 16)
        Me.optQuem_001.Name = "optQuem_001"
        Me.optQuem_001.Size = New System.Drawing.Size(100, 17)
        Me.optQuem_001.TabIndex = 31
        Me.optQuem_001.TabStop = True
        Me.optQuem_001.Text = "&Dependentes"
        Me.optQuem_001.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(247, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Tipo de Beneficiário"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(481, 157)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Operação"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Frame4)
        Me.Frame1.Controls.Add(Me.txPtsUsados)
        Me.Frame1.Controls.Add(Me.txeDtIniVigencia)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.lblTitNroPontos)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(457, 149)
        Me.Frame1.TabIndex = 43
        Me.Frame1.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.optOperacao_000)
        Me.Frame4.Controls.Add(Me.optOperacao_001)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(28, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(353, 65)
        Me.Frame4.TabIndex = 45
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Operação"
        '
        'optOperacao_000
        '
        Me.optOperacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOperacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOperacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOperacao_000.Location = New System.Drawing.Point(12, 20)
        Me.optOperacao_000.Name = "optOperacao_000"
        Me.optOperacao_000.Size = New System.Drawing.Size(169, 17)
        Me.optOperacao_000.TabIndex = 47
        Me.optOperacao_000.TabStop = True
        Me.optOperacao_000.Text = "Incluir o Benefício Proposto"
        Me.optOperacao_000.UseVisualStyleBackColor = False
        '
        'optOperacao_001
        '
        Me.optOperacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOperacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOperacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOperacao_001.Location = New System.Drawing.Point(12, 40)
        Me.optOperacao_001.Name = "optOperacao_001"
        Me.optOperacao_001.Size = New System.Drawing.Size(173, 17)
        Me.optOperacao_001.TabIndex = 46
        Me.optOperacao_001.TabStop = True
        Me.optOperacao_001.Text = "&Excluir o Benefício Proposto"
        Me.optOperacao_001.UseVisualStyleBackColor = False
        '
        'txPtsUsados
        '
        Me.txPtsUsados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPtsUsados.Location = New System.Drawing.Point(264, 92)
        Me.txPtsUsados.MaxLength = 4
        Me.txPtsUsados.Multiline = True
        Me.txPtsUsados.Name = "txPtsUsados"
        Me.txPtsUsados.Size = New System.Drawing.Size(61, 19)
        Me.txPtsUsados.TabIndex = 44
        Me.txPtsUsados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txeDtIniVigencia
        '
        Me.txeDtIniVigencia.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtIniVigencia.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtIniVigencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtIniVigencia.HidePromptOnLeave = True
        Me.txeDtIniVigencia.Location = New System.Drawing.Point(264, 116)
        Me.txeDtIniVigencia.Mask = "####\/##"
        Me.txeDtIniVigencia.Name = "txeDtIniVigencia"
        Me.txeDtIniVigencia.ResetOnPrompt = False
        Me.txeDtIniVigencia.ResetOnSpace = False
        Me.txeDtIniVigencia.Size = New System.Drawing.Size(61, 20)
        Me.txeDtIniVigencia.TabIndex = 48
        Me.txeDtIniVigencia.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(125, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 13)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "Número de pontos usados"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(35, 119)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(221, 13)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "A operação acima  passa a vigorar a partir de"
        '
        'lblTitNroPontos
        '
        Me.lblTitNroPontos.AutoSize = True
        Me.lblTitNroPontos.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitNroPontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitNroPontos.ForeColor = System.Drawing.Color.Blue
        Me.lblTitNroPontos.Location = New System.Drawing.Point(32, 76)
        Me.lblTitNroPontos.Name = "lblTitNroPontos"
        Me.lblTitNroPontos.Size = New System.Drawing.Size(161, 13)
        Me.lblTitNroPontos.TabIndex = 49
        Me.lblTitNroPontos.Text = "Número de pontos por Benefício"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opOrdem_001)
        Me.Frame2.Controls.Add(Me.opOrdem_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 88)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(345, 45)
        Me.Frame2.TabIndex = 25
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Ordem de Exibição"
        '
        'opOrdem_001
        '
        Me.opOrdem_001.BackColor = System.Drawing.SystemColors.Control
        Me.opOrdem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOrdem_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opOrdem_001.Location = New System.Drawing.Point(180, 20)
        Me.opOrdem_001.Name = "opOrdem_001"
        Me.opOrdem_001.Size = New System.Drawing.Size(100, 16)
        Me.opOrdem_001.TabIndex = 27
        Me.opOrdem_001.TabStop = True
        Me.opOrdem_001.Text = "Matrícula"
        Me.opOrdem_001.UseVisualStyleBackColor = False
        '
        'opOrdem_000
        '
        Me.opOrdem_000.BackColor = System.Drawing.SystemColors.Control
        Me.opOrdem_000.Checked = True
        Me.opOrdem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOrdem_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opOrdem_000.Location = New System.Drawing.Point(32, 20)
        Me.opOrdem_000.Name = "opOrdem_000"
        Me.opOrdem_000.Size = New System.Drawing.Size(84, 16)
        Me.opOrdem_000.TabIndex = 26
        Me.opOrdem_000.TabStop = True
        Me.opOrdem_000.Text = "Alfabética"
        Me.opOrdem_000.UseVisualStyleBackColor = False
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage2)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage3)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage4)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(363, 88)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(489, 169)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = 0
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 6
        Me.SSTab2.TabMaxWidth = 0
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame5)
        Me.SSTab2_TabPage0.Controls.Add(Me.txCodGPS)
        Me.SSTab2_TabPage0.Controls.Add(Me.cmdPList_003)
        Me.SSTab2_TabPage0.Controls.Add(Me.cbCond)
        Me.SSTab2_TabPage0.Controls.Add(Me.txTpContr)
        Me.SSTab2_TabPage0.Controls.Add(Me.cmdPList_000)
        Me.SSTab2_TabPage0.Controls.Add(Me.cbFilial)
        Me.SSTab2_TabPage0.Controls.Add(Me.txeDataAdmissao)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label9)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label4)
        Me.SSTab2_TabPage0.Controls.Add(Me.lblGPS)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label13)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label6)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label1)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(481, 141)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Parâmetros de Seleção"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.cbTpPes)
        Me.Frame5.Controls.Add(Me.chkTpPessoa)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(88, 32)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(379, 51)
        Me.Frame5.TabIndex = 66
        Me.Frame5.TabStop = False
        '
        'cbTpPes
        '
        Me.cbTpPes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPes.Location = New System.Drawing.Point(10, 14)
        Me.cbTpPes.Name = "cbTpPes"
        Me.cbTpPes.Size = New System.Drawing.Size(191, 21)
        Me.cbTpPes.Style = VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpPes.TabIndex = 68
        '
        'chkTpPessoa
        '
        Me.chkTpPessoa.BackColor = System.Drawing.SystemColors.Control
        Me.chkTpPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTpPessoa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTpPessoa.Location = New System.Drawing.Point(207, 11)
        Me.chkTpPessoa.Name = "chkTpPessoa"
        Me.chkTpPessoa.Size = New System.Drawing.Size(170, 31)
        Me.chkTpPessoa.TabIndex = 67
        Me.chkTpPessoa.Text = "Somente o Tipo de Pessoa Específicamente Selecionado"
        Me.ToolTip1.SetToolTip(Me.chkTpPessoa, "Somente o tipo de pessoa específicamente selecionado é filtrado, ou seja, não atra" & _
                "vés do código de agrupamento do tipo de pessoa.")
        Me.chkTpPessoa.UseVisualStyleBackColor = False
        '
        'txCodGPS
        '
        Me.txCodGPS.Enabled = False
        Me.txCodGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodGPS.Location = New System.Drawing.Point(88, 115)
        Me.txCodGPS.MaxLength = 4
        Me.txCodGPS.Name = "txCodGPS"
        Me.txCodGPS.Size = New System.Drawing.Size(53, 20)
        Me.txCodGPS.TabIndex = 22
        Me.txCodGPS.TabStop = False
        '
        'cmdPList_003
        '
        Me.cmdPList_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_003.DisabledPicture = CType(resources.GetObject("cmdPList_003.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_003.Location = New System.Drawing.Point(144, 114)
        Me.cmdPList_003.Name = "cmdPList_003"
        Me.cmdPList_003.Picture = CType(resources.GetObject("cmdPList_003.Picture"), System.Drawing.Image)
        Me.cmdPList_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_003.TabIndex = 21
        Me.cmdPList_003.Text = "..."
        Me.cmdPList_003.UseVisualStyleBackColor = False
        '
        'cbCond
        '
        Me.cbCond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCond.Location = New System.Drawing.Point(88, 89)
        Me.cbCond.Name = "cbCond"
        Me.cbCond.Size = New System.Drawing.Size(117, 21)
        Me.cbCond.Style = VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbCond.TabIndex = 16
        '
        'txTpContr
        '
        Me.txTpContr.BackColor = System.Drawing.Color.White
        Me.txTpContr.Enabled = False
        Me.txTpContr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTpContr.ForeColor = System.Drawing.Color.Black
        Me.txTpContr.Location = New System.Drawing.Point(392, 90)
        Me.txTpContr.Name = "txTpContr"
        Me.txTpContr.Size = New System.Drawing.Size(53, 20)
        Me.txTpContr.TabIndex = 15
        Me.txTpContr.Tag = "TIPCONTR"
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.DisabledPicture = CType(resources.GetObject("cmdPList_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(448, 89)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Picture = CType(resources.GetObject("cmdPList_000.Picture"), System.Drawing.Image)
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 14
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(88, 5)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(379, 21)
        Me.cbFilial.Style = VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 13
        '
        'txeDataAdmissao
        '
        Me.txeDataAdmissao.AllowPromptAsInput = False
        Me.txeDataAdmissao.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataAdmissao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataAdmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataAdmissao.HidePromptOnLeave = True
        Me.txeDataAdmissao.Location = New System.Drawing.Point(209, 90)
        Me.txeDataAdmissao.Mask = "##/##/####"
        Me.txeDataAdmissao.Name = "txeDataAdmissao"
        Me.txeDataAdmissao.ResetOnPrompt = False
        Me.txeDataAdmissao.ResetOnSpace = False
        Me.txeDataAdmissao.Size = New System.Drawing.Size(81, 20)
        Me.txeDataAdmissao.TabIndex = 17
        Me.txeDataAdmissao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(33, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 34)
        Me.Label9.TabIndex = 69
        Me.Label9.Text = "Tipo de Pessoa"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(55, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "GPS"
        '
        'lblGPS
        '
        Me.lblGPS.BackColor = System.Drawing.SystemColors.Control
        Me.lblGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGPS.ForeColor = System.Drawing.Color.Blue
        Me.lblGPS.Location = New System.Drawing.Point(168, 118)
        Me.lblGPS.Name = "lblGPS"
        Me.lblGPS.Size = New System.Drawing.Size(309, 13)
        Me.lblGPS.TabIndex = 23
        Me.lblGPS.Text = "lblGPS"
        '
        'Label13
        '
        Me.Label13.Appearance = VB6AppearanceConstants.vbAppearFlat
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Window
        Me.Label13.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(300, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Tipo de Contrato"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(57, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Filial"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Admissão"
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.lstLotac)
        Me.SSTab2_TabPage1.Controls.Add(Me.cmdSelLotacTodos)
        Me.SSTab2_TabPage1.Controls.Add(Me.cmdDesmLotacTodos)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(481, 141)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Lotações"
        '
        'lstLotac
        '
        Me.lstLotac.CheckOnClick = True
        Me.lstLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotac.ItemDataValues = "lstLotac\r0"
        Me.lstLotac.Location = New System.Drawing.Point(8, 12)
        Me.lstLotac.Name = "lstLotac"
        Me.lstLotac.Size = New System.Drawing.Size(317, 109)
        Me.lstLotac.TabIndex = 7
        '
        'cmdSelLotacTodos
        '
        Me.cmdSelLotacTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelLotacTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSelLotacTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelLotacTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelLotacTodos.Location = New System.Drawing.Point(340, 16)
        Me.cmdSelLotacTodos.Name = "cmdSelLotacTodos"
        Me.cmdSelLotacTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdSelLotacTodos.TabIndex = 8
        Me.cmdSelLotacTodos.Text = "&Seleciona Todos"
        Me.cmdSelLotacTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmLotacTodos
        '
        Me.cmdDesmLotacTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmLotacTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDesmLotacTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmLotacTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmLotacTodos.Location = New System.Drawing.Point(340, 42)
        Me.cmdDesmLotacTodos.Name = "cmdDesmLotacTodos"
        Me.cmdDesmLotacTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmLotacTodos.TabIndex = 9
        Me.cmdDesmLotacTodos.Text = "&Desmarca Todos"
        Me.cmdDesmLotacTodos.UseVisualStyleBackColor = False
        '
        'SSTab2_TabPage2
        '
        Me.SSTab2_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage2.Controls.Add(Me.lstCargo)
        Me.SSTab2_TabPage2.Controls.Add(Me.cmdSelCrgTodos)
        Me.SSTab2_TabPage2.Controls.Add(Me.cmdDesmCrgTodos)
        Me.SSTab2_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage2.Name = "SSTab2_TabPage2"
        Me.SSTab2_TabPage2.Size = New System.Drawing.Size(481, 141)
        Me.SSTab2_TabPage2.TabIndex = 2
        Me.SSTab2_TabPage2.Text = "Cargos"
        '
        'lstCargo
        '
        Me.lstCargo.CheckOnClick = True
        Me.lstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCargo.ItemDataValues = "lstCargo\r0"
        Me.lstCargo.Location = New System.Drawing.Point(8, 12)
        Me.lstCargo.Name = "lstCargo"
        Me.lstCargo.Size = New System.Drawing.Size(317, 109)
        Me.lstCargo.TabIndex = 10
        '
        'cmdSelCrgTodos
        '
        Me.cmdSelCrgTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelCrgTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSelCrgTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelCrgTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelCrgTodos.Location = New System.Drawing.Point(340, 16)
        Me.cmdSelCrgTodos.Name = "cmdSelCrgTodos"
        Me.cmdSelCrgTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdSelCrgTodos.TabIndex = 11
        Me.cmdSelCrgTodos.Text = "&Seleciona Todos"
        Me.cmdSelCrgTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmCrgTodos
        '
        Me.cmdDesmCrgTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmCrgTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDesmCrgTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmCrgTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmCrgTodos.Location = New System.Drawing.Point(340, 42)
        Me.cmdDesmCrgTodos.Name = "cmdDesmCrgTodos"
        Me.cmdDesmCrgTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmCrgTodos.TabIndex = 12
        Me.cmdDesmCrgTodos.Text = "&Desmarca Todos"
        Me.cmdDesmCrgTodos.UseVisualStyleBackColor = False
        '
        'SSTab2_TabPage3
        '
        Me.SSTab2_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage3.Controls.Add(Me.lstSind)
        Me.SSTab2_TabPage3.Controls.Add(Me.cmdDesmSindTodos)
        Me.SSTab2_TabPage3.Controls.Add(Me.cmdSelSindTodos)
        Me.SSTab2_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage3.Name = "SSTab2_TabPage3"
        Me.SSTab2_TabPage3.Size = New System.Drawing.Size(481, 141)
        Me.SSTab2_TabPage3.TabIndex = 3
        Me.SSTab2_TabPage3.Text = "Sindicatos"
        '
        'lstSind
        '
        Me.lstSind.CheckOnClick = True
        Me.lstSind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSind.ItemDataValues = "lstSind\r0"
        Me.lstSind.Location = New System.Drawing.Point(8, 12)
        Me.lstSind.Name = "lstSind"
        Me.lstSind.Size = New System.Drawing.Size(317, 109)
        Me.lstSind.Sorted = True
        Me.lstSind.TabIndex = 63
        '
        'cmdDesmSindTodos
        '
        Me.cmdDesmSindTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmSindTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDesmSindTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmSindTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmSindTodos.Location = New System.Drawing.Point(340, 42)
        Me.cmdDesmSindTodos.Name = "cmdDesmSindTodos"
        Me.cmdDesmSindTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmSindTodos.TabIndex = 64
        Me.cmdDesmSindTodos.Text = "&Desmarca Todos"
        Me.cmdDesmSindTodos.UseVisualStyleBackColor = False
        '
        'cmdSelSindTodos
        '
        Me.cmdSelSindTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelSindTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSelSindTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelSindTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelSindTodos.Location = New System.Drawing.Point(340, 16)
        Me.cmdSelSindTodos.Name = "cmdSelSindTodos"
        Me.cmdSelSindTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdSelSindTodos.TabIndex = 65
        Me.cmdSelSindTodos.Text = "&Seleciona Todos"
        Me.cmdSelSindTodos.UseVisualStyleBackColor = False
        '
        'SSTab2_TabPage4
        '
        Me.SSTab2_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage4.Controls.Add(Me.CRMATR1)
        Me.SSTab2_TabPage4.Controls.Add(Me.Label12)
        Me.SSTab2_TabPage4.Controls.Add(Me.Label3)
        Me.SSTab2_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage4.Name = "SSTab2_TabPage4"
        Me.SSTab2_TabPage4.Size = New System.Drawing.Size(481, 141)
        Me.SSTab2_TabPage4.TabIndex = 4
        Me.SSTab2_TabPage4.Text = "Colaborador Específico"
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(5, 27)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(461, 76)
        Me.CRMATR1.TabIndex = 60
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(8, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(248, 13)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Seleciona somente o colaborador acima informado."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 15)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Colaborador Específico"
        '
        'List1
        '
        Me.List1.CheckOnClick = True
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 143)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(345, 319)
        Me.List1.TabIndex = 0
        '
        'cmdDesmarcaTodos
        '
        Me.cmdDesmarcaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos.Location = New System.Drawing.Point(220, 472)
        Me.cmdDesmarcaTodos.Name = "cmdDesmarcaTodos"
        Me.cmdDesmarcaTodos.Size = New System.Drawing.Size(133, 22)
        Me.cmdDesmarcaTodos.TabIndex = 5
        Me.cmdDesmarcaTodos.Text = "Desmarca Todos"
        Me.cmdDesmarcaTodos.UseVisualStyleBackColor = False
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(84, 472)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(133, 22)
        Me.cmdSelTodos.TabIndex = 4
        Me.cmdSelTodos.Text = "Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'cmdInicialFiltros
        '
        Me.cmdInicialFiltros.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInicialFiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInicialFiltros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInicialFiltros.Location = New System.Drawing.Point(636, 256)
        Me.cmdInicialFiltros.Name = "cmdInicialFiltros"
        Me.cmdInicialFiltros.Size = New System.Drawing.Size(100, 22)
        Me.cmdInicialFiltros.TabIndex = 3
        Me.cmdInicialFiltros.Text = "Inicializa Filtros"
        Me.cmdInicialFiltros.UseVisualStyleBackColor = False
        '
        'cmdPrograma
        '
        Me.cmdPrograma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrograma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrograma.Location = New System.Drawing.Point(701, 472)
        Me.cmdPrograma.Name = "cmdPrograma"
        Me.cmdPrograma.Size = New System.Drawing.Size(150, 22)
        Me.cmdPrograma.TabIndex = 2
        Me.cmdPrograma.Text = "Processa Programação"
        Me.cmdPrograma.UseVisualStyleBackColor = False
        '
        'cmdExecSelec
        '
        Me.cmdExecSelec.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExecSelec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExecSelec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExecSelec.Location = New System.Drawing.Point(742, 256)
        Me.cmdExecSelec.Name = "cmdExecSelec"
        Me.cmdExecSelec.Size = New System.Drawing.Size(109, 22)
        Me.cmdExecSelec.TabIndex = 1
        Me.cmdExecSelec.Text = "Executa Seleção"
        Me.cmdExecSelec.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(420, 472)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 58
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(861, 39)
        Me.CRTBAR1.TabIndex = 56
        '
        'lblTipoTransferencia
        '
        Me.lblTipoTransferencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipoTransferencia.BorderStyle = VB6BorderStyleConstants.vbFixedSingle
        Me.lblTipoTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoTransferencia.ForeColor = System.Drawing.Color.Blue
        Me.lblTipoTransferencia.Location = New System.Drawing.Point(363, 260)
        Me.lblTipoTransferencia.Name = "lblTipoTransferencia"
        Me.lblTipoTransferencia.Size = New System.Drawing.Size(125, 17)
        Me.lblTipoTransferencia.TabIndex = 28
        Me.lblTipoTransferencia.Text = "Programação Coletiva"
        '
        'f77BenefProgrGlobal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(861, 501)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.SSTab2)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.cmdDesmarcaTodos)
        Me.Controls.Add(Me.cmdSelTodos)
        Me.Controls.Add(Me.cmdInicialFiltros)
        Me.Controls.Add(Me.cmdPrograma)
        Me.Controls.Add(Me.cmdExecSelec)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lblTipoTransferencia)
        Me.HelpContextID = 60203250
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(56, 43)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77BenefProgrGlobal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Benefícios Individuais"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.frBnfProp.ResumeLayout(False)
        Me.frBnfProp.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.SSTab2_TabPage0.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.SSTab2_TabPage2.ResumeLayout(False)
        Me.SSTab2_TabPage3.ResumeLayout(False)
        Me.SSTab2_TabPage4.ResumeLayout(False)
        Me.SSTab2_TabPage4.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
