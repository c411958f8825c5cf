Partial Class f77ManutFichaBenefCore
    Inherits VBLibrary.VB6Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ManutFichaBenefCore))
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.OpTipo_000 = New VBLibrary.VB6OptionButton
        Me.OpTipo_001 = New VBLibrary.VB6OptionButton
        Me.TxNroDep = New VBLibrary.VB6TextBox
        Me.TxNomeDep = New VBLibrary.VB6TextBox
        Me.TxFolha = New VBLibrary.VB6TextBox
        Me.TxCarac = New VBLibrary.VB6TextBox
        Me.TxRubrica = New VBLibrary.VB6TextBox
        Me.TxBeneficio = New VBLibrary.VB6TextBox
        Me.TxFornecedor = New VBLibrary.VB6TextBox
        Me.TxBeneficioNome = New VBLibrary.VB6TextBox
        Me.TxFornecedorNome = New VBLibrary.VB6TextBox
        Me.TxRubricaNome = New VBLibrary.VB6TextBox
        Me.TxFolhaNome = New VBLibrary.VB6TextBox
        Me.TxFolhaNomeAprop = New VBLibrary.VB6TextBox
        Me.TxFolhaAprop = New VBLibrary.VB6TextBox
        Me.MskIniVig = New VBLibrary.VB6MaskEdBox
        Me.MskCompet = New VBLibrary.VB6MaskEdBox
        Me.MskFimVig = New VBLibrary.VB6MaskEdBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label14 = New VBLibrary.VB6Label
        Me.Label15 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.cmdExcluiReemb = New VBLibrary.VB6CommandButton
        Me.cmdIncluiReemb = New VBLibrary.VB6CommandButton
        Me.frReembolso = New VBLibrary.VB6Frame
        Me.cmdCancelaReemb = New VBLibrary.VB6CommandButton
        Me.txvrReembAnoAnt = New VBLibrary.VB6TextBox
        Me.txvrReembAnoAtu = New VBLibrary.VB6TextBox
        Me.txPrest = New VBLibrary.VB6TextBox
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton
        Me.frContratante = New VBLibrary.VB6Frame
        Me.optESTpInsc_001 = New VBLibrary.VB6OptionButton
        Me.optESTpInsc_000 = New VBLibrary.VB6OptionButton
        Me.MskNrInsc = New VBLibrary.VB6MaskEdBox
        Me.Frame5 = New VBLibrary.VB6Frame
        Me.txNroSeq = New VBLibrary.VB6TextBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.cmdGravaReemb = New VBLibrary.VB6CommandButton
        Me.lblAviso = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.grGridRe = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.grGridCo = New VBLibrary.VB6MSFlexGrid
        Me.frCoparticipacao = New VBLibrary.VB6Frame
        Me.cmdCancelaCopart = New VBLibrary.VB6CommandButton
        Me.txvrCoparticipacao = New VBLibrary.VB6TextBox
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.optESTpInscCo_000 = New VBLibrary.VB6OptionButton
        Me.optESTpInscCo_001 = New VBLibrary.VB6OptionButton
        Me.MskNrInscCo = New VBLibrary.VB6MaskEdBox
        Me.txPrestCo = New VBLibrary.VB6TextBox
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.txNroSeqCo = New VBLibrary.VB6TextBox
        Me.Label17 = New VBLibrary.VB6Label
        Me.cmdGravaCopart = New VBLibrary.VB6CommandButton
        Me.Label20 = New VBLibrary.VB6Label
        Me.Label19 = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.cmdIncluiCopart = New VBLibrary.VB6CommandButton
        Me.cmdExcluiCopart = New VBLibrary.VB6CommandButton
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.PL1 = New CRPLst80.PL
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frReembolso.SuspendLayout()
        Me.frContratante.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me.grGridRe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.grGridCo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frCoparticipacao.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Frame4)
        Me.Frame3.Controls.Add(Me.TxNroDep)
        Me.Frame3.Controls.Add(Me.TxNomeDep)
        Me.Frame3.Controls.Add(Me.TxFolha)
        Me.Frame3.Controls.Add(Me.TxCarac)
        Me.Frame3.Controls.Add(Me.TxRubrica)
        Me.Frame3.Controls.Add(Me.TxBeneficio)
        Me.Frame3.Controls.Add(Me.TxFornecedor)
        Me.Frame3.Controls.Add(Me.TxBeneficioNome)
        Me.Frame3.Controls.Add(Me.TxFornecedorNome)
        Me.Frame3.Controls.Add(Me.TxRubricaNome)
        Me.Frame3.Controls.Add(Me.TxFolhaNome)
        Me.Frame3.Controls.Add(Me.TxFolhaNomeAprop)
        Me.Frame3.Controls.Add(Me.TxFolhaAprop)
        Me.Frame3.Controls.Add(Me.MskIniVig)
        Me.Frame3.Controls.Add(Me.MskCompet)
        Me.Frame3.Controls.Add(Me.MskFimVig)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 360)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(501, 196)
        Me.Frame3.TabIndex = 10
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Dados do Registro"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.OpTipo_000)
        Me.Frame4.Controls.Add(Me.OpTipo_001)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(16, 11)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(185, 32)
        Me.Frame4.TabIndex = 38
        Me.Frame4.TabStop = False
        '
        'OpTipo_000
        '
        Me.OpTipo_000.BackColor = System.Drawing.SystemColors.Control
        Me.OpTipo_000.Checked = True
        Me.OpTipo_000.Enabled = False
        Me.OpTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpTipo_000.Location = New System.Drawing.Point(4, 12)
        Me.OpTipo_000.Name = "OpTipo_000"
        Me.OpTipo_000.Size = New System.Drawing.Size(61, 16)
        Me.OpTipo_000.TabIndex = 40
        Me.OpTipo_000.TabStop = True
        Me.OpTipo_000.Text = "Titular"
        Me.OpTipo_000.UseVisualStyleBackColor = False
        '
        'OpTipo_001
        '
        Me.OpTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.OpTipo_001.Enabled = False
        Me.OpTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpTipo_001.Location = New System.Drawing.Point(80, 12)
        Me.OpTipo_001.Name = "OpTipo_001"
        Me.OpTipo_001.Size = New System.Drawing.Size(88, 16)
        Me.OpTipo_001.TabIndex = 39
        Me.OpTipo_001.TabStop = True
        Me.OpTipo_001.Text = "Dependente"
        Me.OpTipo_001.UseVisualStyleBackColor = False
        '
        'TxNroDep
        '
        Me.TxNroDep.Enabled = False
        Me.TxNroDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNroDep.Location = New System.Drawing.Point(76, 45)
        Me.TxNroDep.Name = "TxNroDep"
        Me.TxNroDep.Size = New System.Drawing.Size(57, 20)
        Me.TxNroDep.TabIndex = 25
        '
        'TxNomeDep
        '
        Me.TxNomeDep.Enabled = False
        Me.TxNomeDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNomeDep.Location = New System.Drawing.Point(172, 45)
        Me.TxNomeDep.Name = "TxNomeDep"
        Me.TxNomeDep.Size = New System.Drawing.Size(321, 20)
        Me.TxNomeDep.TabIndex = 24
        '
        'TxFolha
        '
        Me.TxFolha.Enabled = False
        Me.TxFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFolha.Location = New System.Drawing.Point(76, 87)
        Me.TxFolha.Name = "TxFolha"
        Me.TxFolha.Size = New System.Drawing.Size(57, 20)
        Me.TxFolha.TabIndex = 22
        '
        'TxCarac
        '
        Me.TxCarac.Enabled = False
        Me.TxCarac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxCarac.Location = New System.Drawing.Point(393, 108)
        Me.TxCarac.Name = "TxCarac"
        Me.TxCarac.Size = New System.Drawing.Size(100, 20)
        Me.TxCarac.TabIndex = 21
        '
        'TxRubrica
        '
        Me.TxRubrica.Enabled = False
        Me.TxRubrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRubrica.Location = New System.Drawing.Point(76, 129)
        Me.TxRubrica.Name = "TxRubrica"
        Me.TxRubrica.Size = New System.Drawing.Size(57, 20)
        Me.TxRubrica.TabIndex = 19
        '
        'TxBeneficio
        '
        Me.TxBeneficio.Enabled = False
        Me.TxBeneficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxBeneficio.Location = New System.Drawing.Point(76, 171)
        Me.TxBeneficio.Name = "TxBeneficio"
        Me.TxBeneficio.Size = New System.Drawing.Size(57, 20)
        Me.TxBeneficio.TabIndex = 18
        '
        'TxFornecedor
        '
        Me.TxFornecedor.Enabled = False
        Me.TxFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFornecedor.Location = New System.Drawing.Point(76, 150)
        Me.TxFornecedor.Name = "TxFornecedor"
        Me.TxFornecedor.Size = New System.Drawing.Size(57, 20)
        Me.TxFornecedor.TabIndex = 17
        '
        'TxBeneficioNome
        '
        Me.TxBeneficioNome.Enabled = False
        Me.TxBeneficioNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxBeneficioNome.Location = New System.Drawing.Point(136, 171)
        Me.TxBeneficioNome.Name = "TxBeneficioNome"
        Me.TxBeneficioNome.Size = New System.Drawing.Size(357, 20)
        Me.TxBeneficioNome.TabIndex = 16
        '
        'TxFornecedorNome
        '
        Me.TxFornecedorNome.Enabled = False
        Me.TxFornecedorNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFornecedorNome.Location = New System.Drawing.Point(136, 150)
        Me.TxFornecedorNome.Name = "TxFornecedorNome"
        Me.TxFornecedorNome.Size = New System.Drawing.Size(357, 20)
        Me.TxFornecedorNome.TabIndex = 15
        '
        'TxRubricaNome
        '
        Me.TxRubricaNome.Enabled = False
        Me.TxRubricaNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRubricaNome.Location = New System.Drawing.Point(136, 129)
        Me.TxRubricaNome.Name = "TxRubricaNome"
        Me.TxRubricaNome.Size = New System.Drawing.Size(357, 20)
        Me.TxRubricaNome.TabIndex = 14
        '
        'TxFolhaNome
        '
        Me.TxFolhaNome.Enabled = False
        Me.TxFolhaNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFolhaNome.Location = New System.Drawing.Point(136, 87)
        Me.TxFolhaNome.Name = "TxFolhaNome"
        Me.TxFolhaNome.Size = New System.Drawing.Size(357, 20)
        Me.TxFolhaNome.TabIndex = 13
        '
        'TxFolhaNomeAprop
        '
        Me.TxFolhaNomeAprop.Enabled = False
        Me.TxFolhaNomeAprop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFolhaNomeAprop.Location = New System.Drawing.Point(136, 66)
        Me.TxFolhaNomeAprop.Name = "TxFolhaNomeAprop"
        Me.TxFolhaNomeAprop.Size = New System.Drawing.Size(357, 20)
        Me.TxFolhaNomeAprop.TabIndex = 12
        '
        'TxFolhaAprop
        '
        Me.TxFolhaAprop.Enabled = False
        Me.TxFolhaAprop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFolhaAprop.Location = New System.Drawing.Point(76, 66)
        Me.TxFolhaAprop.Name = "TxFolhaAprop"
        Me.TxFolhaAprop.Size = New System.Drawing.Size(57, 20)
        Me.TxFolhaAprop.TabIndex = 11
        '
        'MskIniVig
        '
        Me.MskIniVig.ClipMode = CType(1, VBLibrary.MSMask.ClipModeConstants)
        Me.MskIniVig.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskIniVig.Enabled = False
        Me.MskIniVig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskIniVig.HidePromptOnLeave = True
        Me.MskIniVig.Location = New System.Drawing.Point(171, 108)
        Me.MskIniVig.Mask = "##/##/####"
        Me.MskIniVig.Name = "MskIniVig"
        Me.MskIniVig.ResetOnPrompt = False
        Me.MskIniVig.ResetOnSpace = False
        Me.MskIniVig.Size = New System.Drawing.Size(77, 20)
        Me.MskIniVig.TabIndex = 20
        Me.MskIniVig.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'MskCompet
        '
        Me.MskCompet.AllowPromptAsInput = False
        Me.MskCompet.ClipMode = CType(1, VBLibrary.MSMask.ClipModeConstants)
        Me.MskCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskCompet.Enabled = False
        Me.MskCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskCompet.HidePromptOnLeave = True
        Me.MskCompet.Location = New System.Drawing.Point(76, 108)
        Me.MskCompet.Mask = "####\/##"
        Me.MskCompet.Name = "MskCompet"
        Me.MskCompet.ResetOnPrompt = False
        Me.MskCompet.ResetOnSpace = False
        Me.MskCompet.Size = New System.Drawing.Size(57, 20)
        Me.MskCompet.TabIndex = 23
        Me.MskCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'MskFimVig
        '
        Me.MskFimVig.ClipMode = CType(1, VBLibrary.MSMask.ClipModeConstants)
        Me.MskFimVig.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskFimVig.Enabled = False
        Me.MskFimVig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskFimVig.HidePromptOnLeave = True
        Me.MskFimVig.Location = New System.Drawing.Point(274, 108)
        Me.MskFimVig.Mask = "##/##/####"
        Me.MskFimVig.Name = "MskFimVig"
        Me.MskFimVig.ResetOnPrompt = False
        Me.MskFimVig.ResetOnSpace = False
        Me.MskFimVig.Size = New System.Drawing.Size(77, 20)
        Me.MskFimVig.TabIndex = 26
        Me.MskFimVig.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Beneficiário"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(38, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Folha"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(2, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Competência"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(134, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Início"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(249, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Fim"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(353, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Carac."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(27, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Rubrica"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(10, 153)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Fornecedor"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(18, 174)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Benefício"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(134, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Nome"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Apropriadora"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(516, 171)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(466, 387)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 5
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdExcluiReemb)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdIncluiReemb)
        Me.SSTab1_TabPage0.Controls.Add(Me.frReembolso)
        Me.SSTab1_TabPage0.Controls.Add(Me.grGridRe)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(458, 359)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Reembolsos"
        '
        'cmdExcluiReemb
        '
        Me.cmdExcluiReemb.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcluiReemb.Enabled = False
        Me.cmdExcluiReemb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcluiReemb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcluiReemb.Location = New System.Drawing.Point(376, 182)
        Me.cmdExcluiReemb.Name = "cmdExcluiReemb"
        Me.cmdExcluiReemb.Size = New System.Drawing.Size(77, 22)
        Me.cmdExcluiReemb.TabIndex = 43
        Me.cmdExcluiReemb.Text = "Exclui"
        Me.cmdExcluiReemb.UseVisualStyleBackColor = False
        '
        'cmdIncluiReemb
        '
        Me.cmdIncluiReemb.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiReemb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiReemb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiReemb.Location = New System.Drawing.Point(296, 182)
        Me.cmdIncluiReemb.Name = "cmdIncluiReemb"
        Me.cmdIncluiReemb.Size = New System.Drawing.Size(77, 22)
        Me.cmdIncluiReemb.TabIndex = 42
        Me.cmdIncluiReemb.Text = "Inclui"
        Me.cmdIncluiReemb.UseVisualStyleBackColor = False
        '
        'frReembolso
        '
        Me.frReembolso.BackColor = System.Drawing.SystemColors.Control
        Me.frReembolso.Controls.Add(Me.cmdCancelaReemb)
        Me.frReembolso.Controls.Add(Me.txvrReembAnoAnt)
        Me.frReembolso.Controls.Add(Me.txvrReembAnoAtu)
        Me.frReembolso.Controls.Add(Me.txPrest)
        Me.frReembolso.Controls.Add(Me.cmdPlist_000)
        Me.frReembolso.Controls.Add(Me.frContratante)
        Me.frReembolso.Controls.Add(Me.Frame5)
        Me.frReembolso.Controls.Add(Me.cmdGravaReemb)
        Me.frReembolso.Controls.Add(Me.lblAviso)
        Me.frReembolso.Controls.Add(Me.Label12)
        Me.frReembolso.Controls.Add(Me.Label16)
        Me.frReembolso.Controls.Add(Me.Label11)
        Me.frReembolso.Enabled = False
        Me.frReembolso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frReembolso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frReembolso.Location = New System.Drawing.Point(13, 207)
        Me.frReembolso.Name = "frReembolso"
        Me.frReembolso.Size = New System.Drawing.Size(440, 145)
        Me.frReembolso.TabIndex = 7
        Me.frReembolso.TabStop = False
        Me.frReembolso.Text = "Reembolso"
        '
        'cmdCancelaReemb
        '
        Me.cmdCancelaReemb.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelaReemb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelaReemb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelaReemb.Location = New System.Drawing.Point(349, 92)
        Me.cmdCancelaReemb.Name = "cmdCancelaReemb"
        Me.cmdCancelaReemb.Size = New System.Drawing.Size(81, 21)
        Me.cmdCancelaReemb.TabIndex = 75
        Me.cmdCancelaReemb.Text = "Cancela"
        Me.cmdCancelaReemb.UseVisualStyleBackColor = False
        '
        'txvrReembAnoAnt
        '
        Me.txvrReembAnoAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txvrReembAnoAnt.Location = New System.Drawing.Point(139, 120)
        Me.txvrReembAnoAnt.Name = "txvrReembAnoAnt"
        Me.txvrReembAnoAnt.Size = New System.Drawing.Size(112, 20)
        Me.txvrReembAnoAnt.TabIndex = 57
        '
        'txvrReembAnoAtu
        '
        Me.txvrReembAnoAtu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txvrReembAnoAtu.Location = New System.Drawing.Point(12, 120)
        Me.txvrReembAnoAtu.Name = "txvrReembAnoAtu"
        Me.txvrReembAnoAtu.Size = New System.Drawing.Size(116, 20)
        Me.txvrReembAnoAtu.TabIndex = 55
        '
        'txPrest
        '
        Me.txPrest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPrest.HelpContextID = 80
        Me.txPrest.Location = New System.Drawing.Point(140, 32)
        Me.txPrest.Name = "txPrest"
        Me.txPrest.Size = New System.Drawing.Size(269, 20)
        Me.txPrest.TabIndex = 49
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(412, 31)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 48
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'frContratante
        '
        Me.frContratante.BackColor = System.Drawing.SystemColors.Control
        Me.frContratante.Controls.Add(Me.optESTpInsc_001)
        Me.frContratante.Controls.Add(Me.optESTpInsc_000)
        Me.frContratante.Controls.Add(Me.MskNrInsc)
        Me.frContratante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frContratante.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frContratante.Location = New System.Drawing.Point(12, 56)
        Me.frContratante.Name = "frContratante"
        Me.frContratante.Size = New System.Drawing.Size(289, 43)
        Me.frContratante.TabIndex = 47
        Me.frContratante.TabStop = False
        Me.frContratante.Text = "Inscrição do Estabelecimento Contratante"
        '
        'optESTpInsc_001
        '
        Me.optESTpInsc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optESTpInsc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optESTpInsc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optESTpInsc_001.Location = New System.Drawing.Point(65, 19)
        Me.optESTpInsc_001.Name = "optESTpInsc_001"
        Me.optESTpInsc_001.Size = New System.Drawing.Size(47, 16)
        Me.optESTpInsc_001.TabIndex = 52
        Me.optESTpInsc_001.TabStop = True
        Me.optESTpInsc_001.Text = "CPF"
        Me.optESTpInsc_001.UseVisualStyleBackColor = False
        '
        'optESTpInsc_000
        '
        Me.optESTpInsc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optESTpInsc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optESTpInsc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optESTpInsc_000.Location = New System.Drawing.Point(6, 19)
        Me.optESTpInsc_000.Name = "optESTpInsc_000"
        Me.optESTpInsc_000.Size = New System.Drawing.Size(55, 16)
        Me.optESTpInsc_000.TabIndex = 51
        Me.optESTpInsc_000.TabStop = True
        Me.optESTpInsc_000.Text = "CNPJ"
        Me.optESTpInsc_000.UseVisualStyleBackColor = False
        '
        'MskNrInsc
        '
        Me.MskNrInsc.ClipMode = CType(1, VBLibrary.MSMask.ClipModeConstants)
        Me.MskNrInsc.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskNrInsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskNrInsc.HidePromptOnLeave = True
        Me.MskNrInsc.Location = New System.Drawing.Point(117, 16)
        Me.MskNrInsc.Name = "MskNrInsc"
        Me.MskNrInsc.ResetOnPrompt = False
        Me.MskNrInsc.ResetOnSpace = False
        Me.MskNrInsc.Size = New System.Drawing.Size(165, 20)
        Me.MskNrInsc.TabIndex = 54
        Me.MskNrInsc.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.txNroSeq)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(12, 12)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(121, 41)
        Me.Frame5.TabIndex = 44
        Me.Frame5.TabStop = False
        '
        'txNroSeq
        '
        Me.txNroSeq.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txNroSeq.Enabled = False
        Me.txNroSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroSeq.Location = New System.Drawing.Point(59, 14)
        Me.txNroSeq.Name = "txNroSeq"
        Me.txNroSeq.Size = New System.Drawing.Size(56, 20)
        Me.txNroSeq.TabIndex = 45
        Me.txNroSeq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Nro.Seq."
        '
        'cmdGravaReemb
        '
        Me.cmdGravaReemb.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGravaReemb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGravaReemb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGravaReemb.Location = New System.Drawing.Point(349, 116)
        Me.cmdGravaReemb.Name = "cmdGravaReemb"
        Me.cmdGravaReemb.Size = New System.Drawing.Size(81, 21)
        Me.cmdGravaReemb.TabIndex = 59
        Me.cmdGravaReemb.Text = "Grava"
        Me.cmdGravaReemb.UseVisualStyleBackColor = False
        '
        'lblAviso
        '
        Me.lblAviso.BackColor = System.Drawing.SystemColors.Control
        Me.lblAviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAviso.ForeColor = System.Drawing.Color.Blue
        Me.lblAviso.Location = New System.Drawing.Point(255, 123)
        Me.lblAviso.Name = "lblAviso"
        Me.lblAviso.Size = New System.Drawing.Size(88, 13)
        Me.lblAviso.TabIndex = 76
        Me.lblAviso.Text = "(<Enter> Grava)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(136, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(121, 13)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "Reemb. Anos Anteriores"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(9, 102)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Reemb. Ano Calendário"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(137, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "Prestador"
        '
        'grGridRe
        '
        Me.grGridRe.AllowBigSelection = False
        Me.grGridRe.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.Flat
        Me.grGridRe.BackColorBkg = System.Drawing.Color.Empty
        Me.grGridRe.BackColorFixed = System.Drawing.Color.Empty
        Me.grGridRe.BackColorSel = System.Drawing.Color.Empty
        Me.grGridRe.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.None
        Me.grGridRe.Cols = 8
        Me.grGridRe.FixedCols = 0
        Me.grGridRe.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.None
        Me.grGridRe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGridRe.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGridRe.ForeColorSel = System.Drawing.Color.Empty
        Me.grGridRe.FormatString = Nothing
        Me.grGridRe.GridColor = System.Drawing.Color.Empty
        Me.grGridRe.GridColorFixed = System.Drawing.Color.Empty
        Me.grGridRe.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.None
        Me.grGridRe.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.None
        Me.grGridRe.GridLineWidth = CType(0, Short)
        Me.grGridRe.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.Never
        Me.grGridRe.Location = New System.Drawing.Point(3, 15)
        Me.grGridRe.Name = "grGridRe"
        Me.grGridRe.Redraw = False
        Me.grGridRe.Size = New System.Drawing.Size(445, 160)
        Me.grGridRe.TabIndex = 6
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.grGridCo)
        Me.SSTab1_TabPage1.Controls.Add(Me.frCoparticipacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdIncluiCopart)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdExcluiCopart)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(458, 359)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Coparticipação"
        '
        'grGridCo
        '
        Me.grGridCo.AllowBigSelection = False
        Me.grGridCo.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.Flat
        Me.grGridCo.BackColorBkg = System.Drawing.Color.Empty
        Me.grGridCo.BackColorFixed = System.Drawing.Color.Empty
        Me.grGridCo.BackColorSel = System.Drawing.Color.Empty
        Me.grGridCo.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.None
        Me.grGridCo.Cols = 8
        Me.grGridCo.FixedCols = 0
        Me.grGridCo.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.None
        Me.grGridCo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGridCo.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGridCo.ForeColorSel = System.Drawing.Color.Empty
        Me.grGridCo.FormatString = Nothing
        Me.grGridCo.GridColor = System.Drawing.Color.Empty
        Me.grGridCo.GridColorFixed = System.Drawing.Color.Empty
        Me.grGridCo.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.None
        Me.grGridCo.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.None
        Me.grGridCo.GridLineWidth = CType(0, Short)
        Me.grGridCo.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.Never
        Me.grGridCo.Location = New System.Drawing.Point(3, 15)
        Me.grGridCo.Name = "grGridCo"
        Me.grGridCo.Redraw = False
        Me.grGridCo.Size = New System.Drawing.Size(445, 160)
        Me.grGridCo.TabIndex = 8
        '
        'frCoparticipacao
        '
        Me.frCoparticipacao.BackColor = System.Drawing.SystemColors.Control
        Me.frCoparticipacao.Controls.Add(Me.cmdCancelaCopart)
        Me.frCoparticipacao.Controls.Add(Me.txvrCoparticipacao)
        Me.frCoparticipacao.Controls.Add(Me.Frame2)
        Me.frCoparticipacao.Controls.Add(Me.txPrestCo)
        Me.frCoparticipacao.Controls.Add(Me.cmdPlist_001)
        Me.frCoparticipacao.Controls.Add(Me.Frame1)
        Me.frCoparticipacao.Controls.Add(Me.cmdGravaCopart)
        Me.frCoparticipacao.Controls.Add(Me.Label20)
        Me.frCoparticipacao.Controls.Add(Me.Label19)
        Me.frCoparticipacao.Controls.Add(Me.Label18)
        Me.frCoparticipacao.Enabled = False
        Me.frCoparticipacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCoparticipacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCoparticipacao.Location = New System.Drawing.Point(13, 207)
        Me.frCoparticipacao.Name = "frCoparticipacao"
        Me.frCoparticipacao.Size = New System.Drawing.Size(440, 145)
        Me.frCoparticipacao.TabIndex = 9
        Me.frCoparticipacao.TabStop = False
        Me.frCoparticipacao.Text = "Coparticipação"
        '
        'cmdCancelaCopart
        '
        Me.cmdCancelaCopart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelaCopart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelaCopart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelaCopart.Location = New System.Drawing.Point(349, 92)
        Me.cmdCancelaCopart.Name = "cmdCancelaCopart"
        Me.cmdCancelaCopart.Size = New System.Drawing.Size(81, 21)
        Me.cmdCancelaCopart.TabIndex = 74
        Me.cmdCancelaCopart.Text = "Cancela"
        Me.cmdCancelaCopart.UseVisualStyleBackColor = False
        '
        'txvrCoparticipacao
        '
        Me.txvrCoparticipacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txvrCoparticipacao.Location = New System.Drawing.Point(12, 120)
        Me.txvrCoparticipacao.Name = "txvrCoparticipacao"
        Me.txvrCoparticipacao.Size = New System.Drawing.Size(116, 20)
        Me.txvrCoparticipacao.TabIndex = 69
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optESTpInscCo_000)
        Me.Frame2.Controls.Add(Me.optESTpInscCo_001)
        Me.Frame2.Controls.Add(Me.MskNrInscCo)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 56)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(296, 44)
        Me.Frame2.TabIndex = 72
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Inscrição do Estabelecimento Contratante"
        '
        'optESTpInscCo_000
        '
        Me.optESTpInscCo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optESTpInscCo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optESTpInscCo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optESTpInscCo_000.Location = New System.Drawing.Point(7, 19)
        Me.optESTpInscCo_000.Name = "optESTpInscCo_000"
        Me.optESTpInscCo_000.Size = New System.Drawing.Size(55, 17)
        Me.optESTpInscCo_000.TabIndex = 66
        Me.optESTpInscCo_000.TabStop = True
        Me.optESTpInscCo_000.Text = "CNPJ"
        Me.optESTpInscCo_000.UseVisualStyleBackColor = False
        '
        'optESTpInscCo_001
        '
        Me.optESTpInscCo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optESTpInscCo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optESTpInscCo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optESTpInscCo_001.Location = New System.Drawing.Point(65, 19)
        Me.optESTpInscCo_001.Name = "optESTpInscCo_001"
        Me.optESTpInscCo_001.Size = New System.Drawing.Size(47, 18)
        Me.optESTpInscCo_001.TabIndex = 67
        Me.optESTpInscCo_001.TabStop = True
        Me.optESTpInscCo_001.Text = "CPF"
        Me.optESTpInscCo_001.UseVisualStyleBackColor = False
        '
        'MskNrInscCo
        '
        Me.MskNrInscCo.ClipMode = CType(1, VBLibrary.MSMask.ClipModeConstants)
        Me.MskNrInscCo.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskNrInscCo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskNrInscCo.HidePromptOnLeave = True
        Me.MskNrInscCo.Location = New System.Drawing.Point(117, 16)
        Me.MskNrInscCo.Name = "MskNrInscCo"
        Me.MskNrInscCo.ResetOnPrompt = False
        Me.MskNrInscCo.ResetOnSpace = False
        Me.MskNrInscCo.Size = New System.Drawing.Size(165, 20)
        Me.MskNrInscCo.TabIndex = 68
        Me.MskNrInscCo.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txPrestCo
        '
        Me.txPrestCo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPrestCo.HelpContextID = 80
        Me.txPrestCo.Location = New System.Drawing.Point(140, 31)
        Me.txPrestCo.Name = "txPrestCo"
        Me.txPrestCo.Size = New System.Drawing.Size(269, 20)
        Me.txPrestCo.TabIndex = 65
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(412, 30)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 64
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txNroSeqCo)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(121, 41)
        Me.Frame1.TabIndex = 61
        Me.Frame1.TabStop = False
        '
        'txNroSeqCo
        '
        Me.txNroSeqCo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txNroSeqCo.Enabled = False
        Me.txNroSeqCo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroSeqCo.Location = New System.Drawing.Point(58, 14)
        Me.txNroSeqCo.Name = "txNroSeqCo"
        Me.txNroSeqCo.Size = New System.Drawing.Size(56, 20)
        Me.txNroSeqCo.TabIndex = 62
        Me.txNroSeqCo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 63
        Me.Label17.Text = "Nro.Seq."
        '
        'cmdGravaCopart
        '
        Me.cmdGravaCopart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGravaCopart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGravaCopart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGravaCopart.Location = New System.Drawing.Point(349, 116)
        Me.cmdGravaCopart.Name = "cmdGravaCopart"
        Me.cmdGravaCopart.Size = New System.Drawing.Size(81, 21)
        Me.cmdGravaCopart.TabIndex = 71
        Me.cmdGravaCopart.Text = "Grava"
        Me.cmdGravaCopart.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(136, 124)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 13)
        Me.Label20.TabIndex = 77
        Me.Label20.Text = "(<Enter> Grava)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(12, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78, 13)
        Me.Label19.TabIndex = 73
        Me.Label19.Text = "Coparticipação"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(137, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 70
        Me.Label18.Text = "Prestador"
        '
        'cmdIncluiCopart
        '
        Me.cmdIncluiCopart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiCopart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiCopart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiCopart.Location = New System.Drawing.Point(296, 182)
        Me.cmdIncluiCopart.Name = "cmdIncluiCopart"
        Me.cmdIncluiCopart.Size = New System.Drawing.Size(77, 22)
        Me.cmdIncluiCopart.TabIndex = 58
        Me.cmdIncluiCopart.Text = "Inclui"
        Me.cmdIncluiCopart.UseVisualStyleBackColor = False
        '
        'cmdExcluiCopart
        '
        Me.cmdExcluiCopart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcluiCopart.Enabled = False
        Me.cmdExcluiCopart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcluiCopart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcluiCopart.Location = New System.Drawing.Point(376, 182)
        Me.cmdExcluiCopart.Name = "cmdExcluiCopart"
        Me.cmdExcluiCopart.Size = New System.Drawing.Size(77, 22)
        Me.cmdExcluiCopart.TabIndex = 60
        Me.cmdExcluiCopart.Text = "Exclui"
        Me.cmdExcluiCopart.UseVisualStyleBackColor = False
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
        Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.Flat
        Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrid.BackColorSel = System.Drawing.Color.Empty
        Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.None
        Me.grGrid.Cols = 8
        Me.grGrid.FixedCols = 0
        Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.None
        Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.None
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.None
        Me.grGrid.GridLineWidth = CType(0, Short)
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.Never
        Me.grGrid.Location = New System.Drawing.Point(5, 94)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.Size = New System.Drawing.Size(501, 260)
        Me.grGrid.TabIndex = 4
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(984, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(984, 49)
        Me.Picture1.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(16, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(326, 13)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Manutenção da Ficha de Reembolsos e Coparticipações"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(36, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(527, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Lista os lancamentos de reembolsos e coparticipações do benefício selecionado e pe" & _
            "rmite a sua manutenção."
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(484, 548)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 12
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(512, 89)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(461, 76)
        Me.CRMATR1.TabIndex = 15
        '
        'f77ManutFichaBenefCore
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.grGrid)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Picture1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77ManutFichaBenefCore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Manutenção da Ficha Financeira dos Benefícios - Reembolsos/Coparticipações"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.frReembolso.ResumeLayout(False)
        Me.frReembolso.PerformLayout()
        Me.frContratante.ResumeLayout(False)
        Me.frContratante.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.grGridRe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        CType(Me.grGridCo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frCoparticipacao.ResumeLayout(False)
        Me.frCoparticipacao.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
