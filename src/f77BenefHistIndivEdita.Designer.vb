<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BenefHistIndivEdita
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    Private components As System.ComponentModel.IContainer
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefHistIndivEdita))
        Me.fraDataInclusaoBeneficio = New VBLibrary.VB6Frame()
        Me.mskDataInclusaoBenefico = New VBLibrary.VB6MaskEdBox()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.chkEnquadramento = New VBLibrary.VB6CheckBox()
        Me.txTpBenef = New VBLibrary.VB6TextBox()
        Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.cbFaixa = New VBLibrary.VB6ComboBox()
        Me.txDenomPlano = New VBLibrary.VB6TextBox()
        Me.txDenomBenef = New VBLibrary.VB6TextBox()
        Me.txPtsUsados = New VBLibrary.VB6TextBox()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.txObserv = New VBLibrary.VB6TextBox()
        Me.txFaixa = New VBLibrary.VB6TextBox()
        Me.txCodPlano = New VBLibrary.VB6TextBox()
        Me.txCodBenef = New VBLibrary.VB6TextBox()
        Me.txPontos = New VBLibrary.VB6TextBox()
        Me.frTipo = New VBLibrary.VB6Frame()
        Me.optTipo_001 = New VBLibrary.VB6OptionButton()
        Me.optTipo_002 = New VBLibrary.VB6OptionButton()
        Me.optTipo_000 = New VBLibrary.VB6OptionButton()
        Me.PL1 = New CRPLst80.PL()
        Me.txeDtOcorr = New VBLibrary.VB6MaskEdBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblTpBenef = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.fraDataInclusaoBeneficio.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frTipo.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraDataInclusaoBeneficio
        '
        Me.fraDataInclusaoBeneficio.BackColor = System.Drawing.SystemColors.Control
        Me.fraDataInclusaoBeneficio.Controls.Add(Me.mskDataInclusaoBenefico)
        Me.fraDataInclusaoBeneficio.Controls.Add(Me.Label10)
        Me.fraDataInclusaoBeneficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDataInclusaoBeneficio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDataInclusaoBeneficio.Location = New System.Drawing.Point(8, 392)
        Me.fraDataInclusaoBeneficio.Name = "fraDataInclusaoBeneficio"
        Me.fraDataInclusaoBeneficio.Size = New System.Drawing.Size(172, 47)
        Me.fraDataInclusaoBeneficio.TabIndex = 32
        Me.fraDataInclusaoBeneficio.TabStop = False
        Me.fraDataInclusaoBeneficio.Text = "Data de Inclusão do Benefício"
        Me.fraDataInclusaoBeneficio.Visible = False
        '
        'mskDataInclusaoBenefico
        '
        Me.mskDataInclusaoBenefico.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataInclusaoBenefico.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataInclusaoBenefico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataInclusaoBenefico.HidePromptOnLeave = True
        Me.mskDataInclusaoBenefico.Location = New System.Drawing.Point(56, 20)
        Me.mskDataInclusaoBenefico.Mask = "##/##/####"
        Me.mskDataInclusaoBenefico.Name = "mskDataInclusaoBenefico"
        Me.mskDataInclusaoBenefico.ResetOnPrompt = False
        Me.mskDataInclusaoBenefico.ResetOnSpace = False
        Me.mskDataInclusaoBenefico.Size = New System.Drawing.Size(78, 20)
        Me.mskDataInclusaoBenefico.TabIndex = 33
        Me.mskDataInclusaoBenefico.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(24, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "De:"
        '
        'chkEnquadramento
        '
        Me.chkEnquadramento.BackColor = System.Drawing.SystemColors.Control
        Me.chkEnquadramento.Checked = True
        Me.chkEnquadramento.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnquadramento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnquadramento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnquadramento.Location = New System.Drawing.Point(116, 272)
        Me.chkEnquadramento.Name = "chkEnquadramento"
        Me.chkEnquadramento.Size = New System.Drawing.Size(150, 16)
        Me.chkEnquadramento.TabIndex = 31
        Me.chkEnquadramento.Text = "Enquadram. Automático"
        Me.chkEnquadramento.UseVisualStyleBackColor = False
        '
        'txTpBenef
        '
        Me.txTpBenef.Enabled = False
        Me.txTpBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTpBenef.Location = New System.Drawing.Point(116, 292)
        Me.txTpBenef.Name = "txTpBenef"
        Me.txTpBenef.Size = New System.Drawing.Size(37, 20)
        Me.txTpBenef.TabIndex = 28
        '
        'cmdPlst_002
        '
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(156, 291)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_002.TabIndex = 27
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(389, 45)
        Me.Picture1.TabIndex = 23
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(114, 13)
        Me.lblTitulo.TabIndex = 25
        Me.lblTitulo.Text = "<Manut. Histórico>"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(246, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Dados de manutenção do Histórico de Benefícios."
        '
        'cbFaixa
        '
        Me.cbFaixa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFaixa.Location = New System.Drawing.Point(116, 244)
        Me.cbFaixa.Name = "cbFaixa"
        Me.cbFaixa.Size = New System.Drawing.Size(229, 21)
        Me.cbFaixa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFaixa.TabIndex = 22
        '
        'txDenomPlano
        '
        Me.txDenomPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomPlano.Location = New System.Drawing.Point(116, 192)
        Me.txDenomPlano.Name = "txDenomPlano"
        Me.txDenomPlano.Size = New System.Drawing.Size(261, 20)
        Me.txDenomPlano.TabIndex = 7
        '
        'txDenomBenef
        '
        Me.txDenomBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomBenef.Location = New System.Drawing.Point(116, 152)
        Me.txDenomBenef.Name = "txDenomBenef"
        Me.txDenomBenef.Size = New System.Drawing.Size(261, 20)
        Me.txDenomBenef.TabIndex = 5
        '
        'txPtsUsados
        '
        Me.txPtsUsados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPtsUsados.Location = New System.Drawing.Point(284, 316)
        Me.txPtsUsados.Name = "txPtsUsados"
        Me.txPtsUsados.Size = New System.Drawing.Size(61, 20)
        Me.txPtsUsados.TabIndex = 10
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Enabled = False
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(88, 191)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 6
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(88, 151)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 4
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'txObserv
        '
        Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObserv.Location = New System.Drawing.Point(8, 356)
        Me.txObserv.MaxLength = 50
        Me.txObserv.Name = "txObserv"
        Me.txObserv.Size = New System.Drawing.Size(373, 20)
        Me.txObserv.TabIndex = 11
        '
        'txFaixa
        '
        Me.txFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFaixa.Location = New System.Drawing.Point(116, 220)
        Me.txFaixa.MaxLength = 30
        Me.txFaixa.Name = "txFaixa"
        Me.txFaixa.Size = New System.Drawing.Size(229, 20)
        Me.txFaixa.TabIndex = 8
        '
        'txCodPlano
        '
        Me.txCodPlano.Enabled = False
        Me.txCodPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPlano.Location = New System.Drawing.Point(8, 192)
        Me.txCodPlano.MaxLength = 8
        Me.txCodPlano.Name = "txCodPlano"
        Me.txCodPlano.Size = New System.Drawing.Size(77, 20)
        Me.txCodPlano.TabIndex = 14
        '
        'txCodBenef
        '
        Me.txCodBenef.Enabled = False
        Me.txCodBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodBenef.Location = New System.Drawing.Point(8, 152)
        Me.txCodBenef.MaxLength = 8
        Me.txCodBenef.Name = "txCodBenef"
        Me.txCodBenef.Size = New System.Drawing.Size(77, 20)
        Me.txCodBenef.TabIndex = 13
        '
        'txPontos
        '
        Me.txPontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPontos.Location = New System.Drawing.Point(116, 316)
        Me.txPontos.MaxLength = 4
        Me.txPontos.Name = "txPontos"
        Me.txPontos.Size = New System.Drawing.Size(61, 20)
        Me.txPontos.TabIndex = 9
        '
        'frTipo
        '
        Me.frTipo.BackColor = System.Drawing.SystemColors.Control
        Me.frTipo.Controls.Add(Me.optTipo_001)
        Me.frTipo.Controls.Add(Me.optTipo_002)
        Me.frTipo.Controls.Add(Me.optTipo_000)
        Me.frTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTipo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTipo.Location = New System.Drawing.Point(120, 92)
        Me.frTipo.Name = "frTipo"
        Me.frTipo.Size = New System.Drawing.Size(257, 39)
        Me.frTipo.TabIndex = 12
        Me.frTipo.TabStop = False
        Me.frTipo.Text = "Tipo da ocorrência"
        '
        'optTipo_001
        '
        Me.optTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_001.Location = New System.Drawing.Point(96, 16)
        Me.optTipo_001.Name = "optTipo_001"
        Me.optTipo_001.Size = New System.Drawing.Size(72, 17)
        Me.optTipo_001.TabIndex = 2
        Me.optTipo_001.TabStop = True
        Me.optTipo_001.Text = "Alteração"
        Me.optTipo_001.UseVisualStyleBackColor = False
        '
        'optTipo_002
        '
        Me.optTipo_002.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_002.Location = New System.Drawing.Point(180, 16)
        Me.optTipo_002.Name = "optTipo_002"
        Me.optTipo_002.Size = New System.Drawing.Size(72, 17)
        Me.optTipo_002.TabIndex = 3
        Me.optTipo_002.TabStop = True
        Me.optTipo_002.Text = "&Exclusão"
        Me.optTipo_002.UseVisualStyleBackColor = False
        '
        'optTipo_000
        '
        Me.optTipo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_000.Location = New System.Drawing.Point(12, 16)
        Me.optTipo_000.Name = "optTipo_000"
        Me.optTipo_000.Size = New System.Drawing.Size(68, 17)
        Me.optTipo_000.TabIndex = 1
        Me.optTipo_000.TabStop = True
        Me.optTipo_000.Text = "&Inclusão"
        Me.optTipo_000.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(8, 220)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 33
        '
        'txeDtOcorr
        '
        Me.txeDtOcorr.AllowPromptAsInput = False
        Me.txeDtOcorr.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtOcorr.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtOcorr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtOcorr.HidePromptOnLeave = True
        Me.txeDtOcorr.Location = New System.Drawing.Point(8, 108)
        Me.txeDtOcorr.Mask = "##/##/####"
        Me.txeDtOcorr.Name = "txeDtOcorr"
        Me.txeDtOcorr.ResetOnPrompt = False
        Me.txeDtOcorr.ResetOnSpace = False
        Me.txeDtOcorr.Size = New System.Drawing.Size(81, 20)
        Me.txeDtOcorr.TabIndex = 0
        Me.txeDtOcorr.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(389, 39)
        Me.CRTBAR1.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 295)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Tipo de Beneficiário"
        '
        'lblTpBenef
        '
        Me.lblTpBenef.BackColor = System.Drawing.SystemColors.Control
        Me.lblTpBenef.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTpBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTpBenef.ForeColor = System.Drawing.Color.Blue
        Me.lblTpBenef.Location = New System.Drawing.Point(182, 295)
        Me.lblTpBenef.Name = "lblTpBenef"
        Me.lblTpBenef.Size = New System.Drawing.Size(197, 13)
        Me.lblTpBenef.TabIndex = 29
        Me.lblTpBenef.Text = "TpBnf"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(204, 319)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Pontos usados"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 339)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Observação"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(53, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Faixa/Valor"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Cód. do Plano"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Cód. do Benefício"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(18, 319)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Número de Pontos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Data da ocorrência"
        '
        'f77BenefHistIndivEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(389, 446)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.fraDataInclusaoBeneficio)
        Me.Controls.Add(Me.chkEnquadramento)
        Me.Controls.Add(Me.txTpBenef)
        Me.Controls.Add(Me.cmdPlst_002)
        Me.Controls.Add(Me.cbFaixa)
        Me.Controls.Add(Me.txDenomPlano)
        Me.Controls.Add(Me.txDenomBenef)
        Me.Controls.Add(Me.txPtsUsados)
        Me.Controls.Add(Me.cmdPlst_001)
        Me.Controls.Add(Me.cmdPlst_000)
        Me.Controls.Add(Me.txObserv)
        Me.Controls.Add(Me.txFaixa)
        Me.Controls.Add(Me.txCodPlano)
        Me.Controls.Add(Me.txCodBenef)
        Me.Controls.Add(Me.txPontos)
        Me.Controls.Add(Me.frTipo)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txeDtOcorr)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblTpBenef)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 20202100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BenefHistIndivEdita"
        Me.Text = "Histórico Individual de Benefícios"
        Me.fraDataInclusaoBeneficio.ResumeLayout(False)
        Me.fraDataInclusaoBeneficio.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frTipo.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public WithEvents fraDataInclusaoBeneficio As VBLibrary.VB6Frame
    Public WithEvents mskDataInclusaoBenefico As VBLibrary.VB6MaskEdBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents chkEnquadramento As VBLibrary.VB6CheckBox
    Public WithEvents txTpBenef As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_002 As VBLibrary.VB6CommandButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents cbFaixa As VBLibrary.VB6ComboBox
    Public WithEvents txDenomPlano As VBLibrary.VB6TextBox
    Public WithEvents txDenomBenef As VBLibrary.VB6TextBox
    Public WithEvents txPtsUsados As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txObserv As VBLibrary.VB6TextBox
    Public WithEvents txFaixa As VBLibrary.VB6TextBox
    Public WithEvents txCodPlano As VBLibrary.VB6TextBox
    Public WithEvents txCodBenef As VBLibrary.VB6TextBox
    Public WithEvents txPontos As VBLibrary.VB6TextBox
    Public WithEvents frTipo As VBLibrary.VB6Frame
    Public WithEvents optTipo_001 As VBLibrary.VB6OptionButton
    Public WithEvents optTipo_002 As VBLibrary.VB6OptionButton
    Public WithEvents optTipo_000 As VBLibrary.VB6OptionButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents txeDtOcorr As VBLibrary.VB6MaskEdBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblTpBenef As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
End Class
