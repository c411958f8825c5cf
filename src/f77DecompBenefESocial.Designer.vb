Partial Class f77DecompBenefESocial
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77DecompBenefESocial))
		Me.CRMATR1 = New CRSelMat80.CRMATR
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.lblTitulo = New VBLibrary.VB6Label
		Me.Label96 = New VBLibrary.VB6Label
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Frame2 = New VBLibrary.VB6Frame
		Me.cmdGera = New VBLibrary.VB6CommandButton
		Me.Label1 = New VBLibrary.VB6Label
		Me.Frame6 = New VBLibrary.VB6Frame
		Me.frmfiltros = New VBLibrary.VB6Frame
		Me.lstDados_000 = New VBLibrary.VB6ListBox
		Me.cmdTodDes_000 = New VBLibrary.VB6CommandButton
		Me.cmdTodSel_000 = New VBLibrary.VB6CommandButton
		Me.Frame7 = New VBLibrary.VB6Frame
		Me.opSelPeriodo_001 = New VBLibrary.VB6OptionButton
		Me.opSelPeriodo_000 = New VBLibrary.VB6OptionButton
		Me.txeCompet_000 = New VBLibrary.VB6MaskEdBox
		Me.txeCompet_001 = New VBLibrary.VB6MaskEdBox
		Me.txeAnoRef = New VBLibrary.VB6MaskEdBox
		Me.Label17 = New VBLibrary.VB6Label
		Me.Label18 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.Frame5 = New VBLibrary.VB6Frame
		Me.optFolhaTodos = New VBLibrary.VB6OptionButton
		Me.optFolhaCorrente = New VBLibrary.VB6OptionButton
		Me.chkRemoveDecompCalcFolha = New VBLibrary.VB6CheckBox
		Me.lblBenef1_001 = New VBLibrary.VB6Label
		Me.Label2 = New VBLibrary.VB6Label
		Me.Frame4 = New VBLibrary.VB6Frame
		Me.chkExistBenef = New VBLibrary.VB6CheckBox
		Me.opFormaDecomposicao_002 = New VBLibrary.VB6OptionButton
		Me.opFormaDecomposicao_001 = New VBLibrary.VB6OptionButton
		Me.opFormaDecomposicao_000 = New VBLibrary.VB6OptionButton
		Me.Frame3 = New VBLibrary.VB6Frame
		Me.optProcTodos = New VBLibrary.VB6OptionButton
		Me.optProcCorrente = New VBLibrary.VB6OptionButton
		Me.chkRemoveDecomposicao = New VBLibrary.VB6CheckBox
		Me.lblBenef1_000 = New VBLibrary.VB6Label
		Me.Frame1 = New VBLibrary.VB6Frame
		Me.opAssIndBenef_002 = New VBLibrary.VB6OptionButton
		Me.opAssIndBenef_001 = New VBLibrary.VB6OptionButton
		Me.opAssIndBenef_000 = New VBLibrary.VB6OptionButton
		Me.lblHistDesc = New VBLibrary.VB6Label
		CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.frmfiltros.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'CRMATR1
		'
		Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRMATR1.Location = New System.Drawing.Point(9, 17)
		Me.CRMATR1.Margin = New System.Windows.Forms.Padding(4)
		Me.CRMATR1.MaximumSize = New System.Drawing.Size(1041, 147)
		Me.CRMATR1.MinimumSize = New System.Drawing.Size(468, 76)
		Me.CRMATR1.Name = "CRMATR1"
		Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
		Me.CRMATR1.Size = New System.Drawing.Size(468, 76)
		Me.CRMATR1.TabIndex = 22
		'
		'Picture1
		'
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.lblTitulo)
		Me.Picture1.Controls.Add(Me.Label96)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Margin = New System.Windows.Forms.Padding(4)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(901, 59)
		Me.Picture1.TabIndex = 0
		'
		'lblTitulo
		'
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(12, 6)
		Me.lblTitulo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(167, 13)
		Me.lblTitulo.TabIndex = 1
		Me.lblTitulo.Text = "Decomposição do Benefício"
		'
		'Label96
		'
		Me.Label96.AutoSize = True
		Me.Label96.BackColor = System.Drawing.SystemColors.Control
		Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label96.Location = New System.Drawing.Point(42, 27)
		Me.Label96.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label96.Name = "Label96"
		Me.Label96.Size = New System.Drawing.Size(294, 13)
		Me.Label96.TabIndex = 2
		Me.Label96.Text = "Rotina de decomposição do valor de desconto do benefício."
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 59)
		Me.CRTBAR1.Margin = New System.Windows.Forms.Padding(4)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(901, 39)
		Me.CRTBAR1.TabIndex = 3
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.cmdGera)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(508, 496)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(385, 61)
		Me.Frame2.TabIndex = 28
		Me.Frame2.TabStop = False
		'
		'cmdGera
		'
		Me.cmdGera.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdGera.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGera.Location = New System.Drawing.Point(220, 20)
		Me.cmdGera.Name = "cmdGera"
		Me.cmdGera.Size = New System.Drawing.Size(152, 26)
		Me.cmdGera.TabIndex = 21
		Me.cmdGera.Text = "Geração Decomposição"
		Me.cmdGera.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Blue
		Me.Label1.Location = New System.Drawing.Point(8, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(209, 45)
		Me.Label1.TabIndex = 38
		Me.Label1.Text = "Em caso de dúvida sobre qual forma de decomposição utilizar, consulte o suporte d" & _
		"o Humanus."
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.frmfiltros)
		Me.Frame6.Controls.Add(Me.Label4)
		Me.Frame6.Controls.Add(Me.CRMATR1)
		Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(12, 104)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(489, 333)
		Me.Frame6.TabIndex = 27
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Abrangência do Processo"
		'
		'frmfiltros
		'
		Me.frmfiltros.BackColor = System.Drawing.SystemColors.Control
		Me.frmfiltros.Controls.Add(Me.lstDados_000)
		Me.frmfiltros.Controls.Add(Me.cmdTodDes_000)
		Me.frmfiltros.Controls.Add(Me.cmdTodSel_000)
		Me.frmfiltros.Controls.Add(Me.Frame7)
		Me.frmfiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmfiltros.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmfiltros.Location = New System.Drawing.Point(12, 88)
		Me.frmfiltros.Name = "frmfiltros"
		Me.frmfiltros.Size = New System.Drawing.Size(465, 217)
		Me.frmfiltros.TabIndex = 23
		Me.frmfiltros.TabStop = False
		'
		'lstDados_000
		'
		Me.lstDados_000.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstDados_000.ItemDataValues = "lstDados\r0"
		Me.lstDados_000.ItemHeight = 15
		Me.lstDados_000.Location = New System.Drawing.Point(14, 19)
		Me.lstDados_000.Name = "lstDados_000"
		Me.lstDados_000.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.lstDados_000.Size = New System.Drawing.Size(325, 154)
		Me.lstDados_000.TabIndex = 43
		'
		'cmdTodDes_000
		'
		Me.cmdTodDes_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTodDes_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTodDes_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTodDes_000.Location = New System.Drawing.Point(122, 184)
		Me.cmdTodDes_000.Name = "cmdTodDes_000"
		Me.cmdTodDes_000.Size = New System.Drawing.Size(105, 21)
		Me.cmdTodDes_000.TabIndex = 42
		Me.cmdTodDes_000.Text = "&Desmarca Todos"
		Me.cmdTodDes_000.UseVisualStyleBackColor = False
		'
		'cmdTodSel_000
		'
		Me.cmdTodSel_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTodSel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTodSel_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTodSel_000.Location = New System.Drawing.Point(234, 184)
		Me.cmdTodSel_000.Name = "cmdTodSel_000"
		Me.cmdTodSel_000.Size = New System.Drawing.Size(105, 21)
		Me.cmdTodSel_000.TabIndex = 41
		Me.cmdTodSel_000.Text = "&Seleciona Todos"
		Me.cmdTodSel_000.UseVisualStyleBackColor = False
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me.opSelPeriodo_001)
		Me.Frame7.Controls.Add(Me.opSelPeriodo_000)
		Me.Frame7.Controls.Add(Me.txeCompet_000)
		Me.Frame7.Controls.Add(Me.txeCompet_001)
		Me.Frame7.Controls.Add(Me.txeAnoRef)
		Me.Frame7.Controls.Add(Me.Label17)
		Me.Frame7.Controls.Add(Me.Label18)
		Me.Frame7.Controls.Add(Me.Label3)
		Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(348, 12)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.Size = New System.Drawing.Size(105, 193)
		Me.Frame7.TabIndex = 24
		Me.Frame7.TabStop = False
		'
		'opSelPeriodo_001
		'
		Me.opSelPeriodo_001.BackColor = System.Drawing.SystemColors.Control
		Me.opSelPeriodo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opSelPeriodo_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opSelPeriodo_001.Location = New System.Drawing.Point(8, 20)
		Me.opSelPeriodo_001.Name = "opSelPeriodo_001"
		Me.opSelPeriodo_001.Size = New System.Drawing.Size(90, 19)
		Me.opSelPeriodo_001.TabIndex = 26
		Me.opSelPeriodo_001.TabStop = True
		Me.opSelPeriodo_001.Text = "Competência"
		Me.opSelPeriodo_001.UseVisualStyleBackColor = False
		'
		'opSelPeriodo_000
		'
		Me.opSelPeriodo_000.BackColor = System.Drawing.SystemColors.Control
		Me.opSelPeriodo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opSelPeriodo_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opSelPeriodo_000.Location = New System.Drawing.Point(8, 129)
		Me.opSelPeriodo_000.Name = "opSelPeriodo_000"
		Me.opSelPeriodo_000.Size = New System.Drawing.Size(77, 15)
		Me.opSelPeriodo_000.TabIndex = 25
		Me.opSelPeriodo_000.TabStop = True
		Me.opSelPeriodo_000.Text = "Anual"
		Me.opSelPeriodo_000.UseVisualStyleBackColor = False
		'
		'txeCompet_000
		'
		Me.txeCompet_000.AllowPromptAsInput = False
		Me.txeCompet_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeCompet_000.HidePromptOnLeave = True
		Me.txeCompet_000.Location = New System.Drawing.Point(20, 56)
		Me.txeCompet_000.Name = "txeCompet_000"
		Me.txeCompet_000.ResetOnPrompt = False
		Me.txeCompet_000.ResetOnSpace = False
		Me.txeCompet_000.Size = New System.Drawing.Size(67, 20)
		Me.txeCompet_000.TabIndex = 27
		Me.txeCompet_000.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txeCompet_001
		'
		Me.txeCompet_001.AllowPromptAsInput = False
		Me.txeCompet_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeCompet_001.HidePromptOnLeave = True
		Me.txeCompet_001.Location = New System.Drawing.Point(20, 94)
		Me.txeCompet_001.Name = "txeCompet_001"
		Me.txeCompet_001.ResetOnPrompt = False
		Me.txeCompet_001.ResetOnSpace = False
		Me.txeCompet_001.Size = New System.Drawing.Size(67, 20)
		Me.txeCompet_001.TabIndex = 28
		Me.txeCompet_001.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txeAnoRef
		'
		Me.txeAnoRef.AllowPromptAsInput = False
		Me.txeAnoRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeAnoRef.Format = "####"
		Me.txeAnoRef.HidePromptOnLeave = True
		Me.txeAnoRef.Location = New System.Drawing.Point(24, 163)
		Me.txeAnoRef.Name = "txeAnoRef"
		Me.txeAnoRef.ResetOnPrompt = False
		Me.txeAnoRef.ResetOnSpace = False
		Me.txeAnoRef.Size = New System.Drawing.Size(57, 20)
		Me.txeAnoRef.TabIndex = 29
		Me.txeAnoRef.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(17, 40)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(41, 13)
		Me.Label17.TabIndex = 32
		Me.Label17.Text = "Inicial"
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(17, 79)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(37, 13)
		Me.Label18.TabIndex = 31
		Me.Label18.Text = "Final"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(21, 147)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(53, 13)
		Me.Label3.TabIndex = 30
		Me.Label3.Text = "Ano-Base"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Blue
		Me.Label4.Location = New System.Drawing.Point(8, 312)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(463, 17)
		Me.Label4.TabIndex = 33
		Me.Label4.Text = "O enquadramento sempre ocorre conforme a data de pagamento da folha de pagamento." & _
		""
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.optFolhaTodos)
		Me.Frame5.Controls.Add(Me.optFolhaCorrente)
		Me.Frame5.Controls.Add(Me.chkRemoveDecompCalcFolha)
		Me.Frame5.Controls.Add(Me.lblBenef1_001)
		Me.Frame5.Controls.Add(Me.Label2)
		Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(508, 212)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Size = New System.Drawing.Size(385, 149)
		Me.Frame5.TabIndex = 26
		Me.Frame5.TabStop = False
		'
		'optFolhaTodos
		'
		Me.optFolhaTodos.BackColor = System.Drawing.SystemColors.Control
		Me.optFolhaTodos.Enabled = False
		Me.optFolhaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optFolhaTodos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFolhaTodos.Location = New System.Drawing.Point(240, 40)
		Me.optFolhaTodos.Name = "optFolhaTodos"
		Me.optFolhaTodos.Size = New System.Drawing.Size(125, 21)
		Me.optFolhaTodos.TabIndex = 37
		Me.optFolhaTodos.TabStop = True
		Me.optFolhaTodos.Text = "Todos Benefícios"
		Me.optFolhaTodos.UseVisualStyleBackColor = False
		'
		'optFolhaCorrente
		'
		Me.optFolhaCorrente.BackColor = System.Drawing.SystemColors.Control
		Me.optFolhaCorrente.Enabled = False
		Me.optFolhaCorrente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optFolhaCorrente.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFolhaCorrente.Location = New System.Drawing.Point(36, 40)
		Me.optFolhaCorrente.Name = "optFolhaCorrente"
		Me.optFolhaCorrente.Size = New System.Drawing.Size(157, 17)
		Me.optFolhaCorrente.TabIndex = 36
		Me.optFolhaCorrente.TabStop = True
		Me.optFolhaCorrente.Text = "Somente Benefício corrente"
		Me.optFolhaCorrente.UseVisualStyleBackColor = False
		'
		'chkRemoveDecompCalcFolha
		'
		Me.chkRemoveDecompCalcFolha.BackColor = System.Drawing.SystemColors.Control
		Me.chkRemoveDecompCalcFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRemoveDecompCalcFolha.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRemoveDecompCalcFolha.Location = New System.Drawing.Point(16, 16)
		Me.chkRemoveDecompCalcFolha.Name = "chkRemoveDecompCalcFolha"
		Me.chkRemoveDecompCalcFolha.Size = New System.Drawing.Size(314, 17)
		Me.chkRemoveDecompCalcFolha.TabIndex = 17
		Me.chkRemoveDecompCalcFolha.Text = "Remove Decomposições Geradas pelo Cálculo da Folha"
		Me.ToolTip1.SetToolTip(Me.chkRemoveDecompCalcFolha, "Todas as decomposições de valores já geradas através do cálculo da folha de pagame" & _
		"nto serão removidas conforme o filtro (ano-base ou competência) antes de ser inc" & _
		"iado o processo.")
		Me.chkRemoveDecompCalcFolha.UseVisualStyleBackColor = False
		'
		'lblBenef1_001
		'
		Me.lblBenef1_001.BackColor = System.Drawing.SystemColors.Control
		Me.lblBenef1_001.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblBenef1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBenef1_001.ForeColor = System.Drawing.Color.Blue
		Me.lblBenef1_001.Location = New System.Drawing.Point(16, 64)
		Me.lblBenef1_001.Name = "lblBenef1_001"
		Me.lblBenef1_001.Size = New System.Drawing.Size(353, 17)
		Me.lblBenef1_001.TabIndex = 40
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Blue
		Me.Label2.Location = New System.Drawing.Point(8, 89)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(369, 56)
		Me.Label2.TabIndex = 18
		Me.Label2.Text = resources.GetString("Label2.Text")
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.chkExistBenef)
		Me.Frame4.Controls.Add(Me.opFormaDecomposicao_002)
		Me.Frame4.Controls.Add(Me.opFormaDecomposicao_001)
		Me.Frame4.Controls.Add(Me.opFormaDecomposicao_000)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(12, 444)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(489, 113)
		Me.Frame4.TabIndex = 25
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Forma de Decomposição"
		'
		'chkExistBenef
		'
		Me.chkExistBenef.BackColor = System.Drawing.SystemColors.Control
		Me.chkExistBenef.Enabled = False
		Me.chkExistBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExistBenef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExistBenef.Location = New System.Drawing.Point(32, 88)
		Me.chkExistBenef.Name = "chkExistBenef"
		Me.chkExistBenef.Size = New System.Drawing.Size(415, 17)
		Me.chkExistBenef.TabIndex = 15
		Me.chkExistBenef.Text = "Atribui Somente se o Colaborador possuir o benefício em Opção Individual"
		Me.chkExistBenef.UseVisualStyleBackColor = False
		'
		'opFormaDecomposicao_002
		'
		Me.opFormaDecomposicao_002.BackColor = System.Drawing.SystemColors.Control
		Me.opFormaDecomposicao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opFormaDecomposicao_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opFormaDecomposicao_002.Location = New System.Drawing.Point(16, 68)
		Me.opFormaDecomposicao_002.Name = "opFormaDecomposicao_002"
		Me.opFormaDecomposicao_002.Size = New System.Drawing.Size(384, 17)
		Me.opFormaDecomposicao_002.TabIndex = 14
		Me.opFormaDecomposicao_002.TabStop = True
		Me.opFormaDecomposicao_002.Text = "Atribuição Direta da Rubrica Descontada ao Titular do Benefício"
		Me.ToolTip1.SetToolTip(Me.opFormaDecomposicao_002, "Este processo não efetua nenhum recálculo ou rateio, simplesmente atribui ao titu" & _
		"lar o desconto do benefício efetuado na folha de pagamento.")
		Me.opFormaDecomposicao_002.UseVisualStyleBackColor = False
		'
		'opFormaDecomposicao_001
		'
		Me.opFormaDecomposicao_001.BackColor = System.Drawing.SystemColors.Control
		Me.opFormaDecomposicao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opFormaDecomposicao_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opFormaDecomposicao_001.Location = New System.Drawing.Point(16, 48)
		Me.opFormaDecomposicao_001.Name = "opFormaDecomposicao_001"
		Me.opFormaDecomposicao_001.Size = New System.Drawing.Size(431, 17)
		Me.opFormaDecomposicao_001.TabIndex = 13
		Me.opFormaDecomposicao_001.TabStop = True
		Me.opFormaDecomposicao_001.Text = "Rateio Simples (Desconto Dividido pelo Número de Beneficiários.)"
		Me.ToolTip1.SetToolTip(Me.opFormaDecomposicao_001, "Após a utilização da função CalcBeneficio, o cálculo do desconto foi complementado" & _
		" na regra, ou seja, o desconto não ficou só ao encargo da CalcBeneficio.")
		Me.opFormaDecomposicao_001.UseVisualStyleBackColor = False
		'
		'opFormaDecomposicao_000
		'
		Me.opFormaDecomposicao_000.BackColor = System.Drawing.SystemColors.Control
		Me.opFormaDecomposicao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opFormaDecomposicao_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opFormaDecomposicao_000.Location = New System.Drawing.Point(16, 28)
		Me.opFormaDecomposicao_000.Name = "opFormaDecomposicao_000"
		Me.opFormaDecomposicao_000.Size = New System.Drawing.Size(461, 18)
		Me.opFormaDecomposicao_000.TabIndex = 12
		Me.opFormaDecomposicao_000.TabStop = True
		Me.opFormaDecomposicao_000.Text = "Reproduzindo a Função CalcBenefício (A CalcBeneficio é Auto-suficiente)"
		Me.ToolTip1.SetToolTip(Me.opFormaDecomposicao_000, "A função CalcBenefício faz todo cálculo do desconto, não há complemento de instruç" & _
		"ões na regra.")
		Me.opFormaDecomposicao_000.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.optProcTodos)
		Me.Frame3.Controls.Add(Me.optProcCorrente)
		Me.Frame3.Controls.Add(Me.chkRemoveDecomposicao)
		Me.Frame3.Controls.Add(Me.lblBenef1_000)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(508, 104)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(385, 101)
		Me.Frame3.TabIndex = 24
		Me.Frame3.TabStop = False
		'
		'optProcTodos
		'
		Me.optProcTodos.BackColor = System.Drawing.SystemColors.Control
		Me.optProcTodos.Enabled = False
		Me.optProcTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optProcTodos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optProcTodos.Location = New System.Drawing.Point(240, 42)
		Me.optProcTodos.Name = "optProcTodos"
		Me.optProcTodos.Size = New System.Drawing.Size(125, 21)
		Me.optProcTodos.TabIndex = 35
		Me.optProcTodos.TabStop = True
		Me.optProcTodos.Text = "Todos Benefícios"
		Me.optProcTodos.UseVisualStyleBackColor = False
		'
		'optProcCorrente
		'
		Me.optProcCorrente.BackColor = System.Drawing.SystemColors.Control
		Me.optProcCorrente.Enabled = False
		Me.optProcCorrente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optProcCorrente.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optProcCorrente.Location = New System.Drawing.Point(36, 42)
		Me.optProcCorrente.Name = "optProcCorrente"
		Me.optProcCorrente.Size = New System.Drawing.Size(157, 17)
		Me.optProcCorrente.TabIndex = 34
		Me.optProcCorrente.TabStop = True
		Me.optProcCorrente.Text = "Somente Benefício corrente"
		Me.optProcCorrente.UseVisualStyleBackColor = False
		'
		'chkRemoveDecomposicao
		'
		Me.chkRemoveDecomposicao.BackColor = System.Drawing.SystemColors.Control
		Me.chkRemoveDecomposicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRemoveDecomposicao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRemoveDecomposicao.Location = New System.Drawing.Point(16, 19)
		Me.chkRemoveDecomposicao.Name = "chkRemoveDecomposicao"
		Me.chkRemoveDecomposicao.Size = New System.Drawing.Size(339, 17)
		Me.chkRemoveDecomposicao.TabIndex = 10
		Me.chkRemoveDecomposicao.Text = "Remove Decomposições Geradas pelo Processo Corrente"
		Me.ToolTip1.SetToolTip(Me.chkRemoveDecomposicao, "Todas as decomposições de valores já geradas através desta opção serão removidas c" & _
		"onforme o filtro (ano-base ou competência) antes de ser inciado o processo.")
		Me.chkRemoveDecomposicao.UseVisualStyleBackColor = False
		'
		'lblBenef1_000
		'
		Me.lblBenef1_000.BackColor = System.Drawing.SystemColors.Control
		Me.lblBenef1_000.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblBenef1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBenef1_000.ForeColor = System.Drawing.Color.Blue
		Me.lblBenef1_000.Location = New System.Drawing.Point(16, 68)
		Me.lblBenef1_000.Name = "lblBenef1_000"
		Me.lblBenef1_000.Size = New System.Drawing.Size(353, 17)
		Me.lblBenef1_000.TabIndex = 39
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.opAssIndBenef_002)
		Me.Frame1.Controls.Add(Me.opAssIndBenef_001)
		Me.Frame1.Controls.Add(Me.opAssIndBenef_000)
		Me.Frame1.Controls.Add(Me.lblHistDesc)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(508, 368)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(385, 121)
		Me.Frame1.TabIndex = 23
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Assinalamento Individual Base do Processo de Decomposição"
		'
		'opAssIndBenef_002
		'
		Me.opAssIndBenef_002.BackColor = System.Drawing.SystemColors.Control
		Me.opAssIndBenef_002.Checked = True
		Me.opAssIndBenef_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAssIndBenef_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAssIndBenef_002.Location = New System.Drawing.Point(16, 64)
		Me.opAssIndBenef_002.Name = "opAssIndBenef_002"
		Me.opAssIndBenef_002.Size = New System.Drawing.Size(361, 19)
		Me.opAssIndBenef_002.TabIndex = 7
		Me.opAssIndBenef_002.TabStop = True
		Me.opAssIndBenef_002.Text = "Assinalamento Atualmente Vigente somente se não houver histórico."
		Me.opAssIndBenef_002.UseVisualStyleBackColor = False
		'
		'opAssIndBenef_001
		'
		Me.opAssIndBenef_001.BackColor = System.Drawing.SystemColors.Control
		Me.opAssIndBenef_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAssIndBenef_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAssIndBenef_001.Location = New System.Drawing.Point(16, 44)
		Me.opAssIndBenef_001.Name = "opAssIndBenef_001"
		Me.opAssIndBenef_001.Size = New System.Drawing.Size(364, 19)
		Me.opAssIndBenef_001.TabIndex = 6
		Me.opAssIndBenef_001.TabStop = True
		Me.opAssIndBenef_001.Text = "Histórico de Benefícios Concedidos."
		Me.opAssIndBenef_001.UseVisualStyleBackColor = False
		'
		'opAssIndBenef_000
		'
		Me.opAssIndBenef_000.BackColor = System.Drawing.SystemColors.Control
		Me.opAssIndBenef_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAssIndBenef_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAssIndBenef_000.Location = New System.Drawing.Point(16, 24)
		Me.opAssIndBenef_000.Name = "opAssIndBenef_000"
		Me.opAssIndBenef_000.Size = New System.Drawing.Size(357, 19)
		Me.opAssIndBenef_000.TabIndex = 5
		Me.opAssIndBenef_000.TabStop = True
		Me.opAssIndBenef_000.Text = "Assinalamento Atualmente Vigente (Opção Individual de Benefícios)"
		Me.opAssIndBenef_000.UseVisualStyleBackColor = False
		'
		'lblHistDesc
		'
		Me.lblHistDesc.BackColor = System.Drawing.SystemColors.Control
		Me.lblHistDesc.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblHistDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHistDesc.ForeColor = System.Drawing.Color.Blue
		Me.lblHistDesc.Location = New System.Drawing.Point(8, 88)
		Me.lblHistDesc.Name = "lblHistDesc"
		Me.lblHistDesc.Size = New System.Drawing.Size(365, 41)
		Me.lblHistDesc.TabIndex = 8
		Me.lblHistDesc.Text = "Informa ao processo de decomposição a origem do assinalamento individual dos bene" & _
		"ficiários utilizado no recálculo do desconto de cada beneficiário."
		'
		'f77DecompBenefESocial
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(901, 569)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.HelpContextID = 130102000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(119, 110)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77DecompBenefESocial"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Benefícios"
		CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.frmfiltros.ResumeLayout(False)
		Me.Frame7.ResumeLayout(False)
		Me.Frame7.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
