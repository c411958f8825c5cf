<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BenefOpcaoIndivEdita
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_003, cmdPlst_004, cmdPlst_002, cmdPlst_000, cmdPlst_001})
        MyBase.ObjectIsInitializing = False
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal [disposing] As Boolean)
        Try
            If [disposing] AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose([disposing])
        End Try
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefOpcaoIndivEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.stBar = New VBLibrary.VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PL1 = New CRPLst80.PL()
        Me.grBnfDep = New VBLibrary.VB6MSFlexGrid()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.fraDataInclusaoBeneficio = New VBLibrary.VB6Frame()
        Me.mskDataInclusaoBenefico = New VBLibrary.VB6MaskEdBox()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.txRepasse = New VBLibrary.VB6TextBox()
        Me.txIdentificacao = New VBLibrary.VB6TextBox()
        Me.cmdPlst_003 = New VBLibrary.VB6CommandButton()
        Me.cmdPlst_004 = New VBLibrary.VB6CommandButton()
        Me.txUnNeg = New VBLibrary.VB6TextBox()
        Me.txCodPrest = New VBLibrary.VB6TextBox()
        Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
        Me.chkEnquadramento = New VBLibrary.VB6CheckBox()
        Me.txCodBenef = New VBLibrary.VB6TextBox()
        Me.txCodPlano = New VBLibrary.VB6TextBox()
        Me.cbFaixa = New VBLibrary.VB6ComboBox()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.mskDtInclusao = New VBLibrary.VB6MaskEdBox()
        Me.mskDtExclusao = New VBLibrary.VB6MaskEdBox()
        Me.mskDtEnvio = New VBLibrary.VB6MaskEdBox()
        Me.lblInclusao = New VBLibrary.VB6Label()
        Me.lblExclusao = New VBLibrary.VB6Label()
        Me.lblEnvio = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblPrest = New VBLibrary.VB6Label()
        Me.lblNroPontos = New VBLibrary.VB6Label()
        Me.lblTitNroPts = New VBLibrary.VB6Label()
        Me.lblPlano = New VBLibrary.VB6Label()
        Me.lblBenef = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grBnfDep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.fraDataInclusaoBeneficio.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(605, 49)
        Me.Picture1.TabIndex = 35
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 13)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Benefícios Flexíveis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(36, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(309, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Cadastro de Benefícios Flexíveis e sua vinculação com Cargos."
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 86)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.None
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 86)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(311, 22)
        Me.stBar_Control.TabIndex = 12
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "650" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Número do Beneficiário"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = True
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4499" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Nome do Beneficiário"
        '
        'stBar_Panel3
        '
        Me.stBar_Panel3.AutoSize = False
        Me.stBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel3.DoubleClickEnabled = True
        Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.Name = "stBar_Panel3"
        Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel3.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Tipo de Beneficiário"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(564, 284)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 37
        '
        'grBnfDep
        '
        Me.grBnfDep.AllowBigSelection = False
        Me.grBnfDep.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grBnfDep.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grBnfDep.BackColorBkg = System.Drawing.Color.Empty
        Me.grBnfDep.BackColorFixed = System.Drawing.Color.Empty
        Me.grBnfDep.BackColorSel = System.Drawing.Color.Empty
        Me.grBnfDep.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grBnfDep.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grBnfDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grBnfDep.ForeColorFixed = System.Drawing.Color.Empty
        Me.grBnfDep.ForeColorSel = System.Drawing.Color.Red
        Me.grBnfDep.FormatString = Nothing
        Me.grBnfDep.GridColor = System.Drawing.Color.Empty
        Me.grBnfDep.GridColorFixed = System.Drawing.Color.Empty
        Me.grBnfDep.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grBnfDep.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grBnfDep.GridLineWidth = 0
        Me.grBnfDep.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grBnfDep.Location = New System.Drawing.Point(10, 108)
        Me.grBnfDep.Name = "grBnfDep"
        Me.grBnfDep.Redraw = False
        Me.grBnfDep.Size = New System.Drawing.Size(591, 161)
        Me.grBnfDep.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(605, 39)
        Me.CRTBAR1.TabIndex = 34
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.fraDataInclusaoBeneficio)
        Me.frEdicao.Controls.Add(Me.txRepasse)
        Me.frEdicao.Controls.Add(Me.txIdentificacao)
        Me.frEdicao.Controls.Add(Me.cmdPlst_003)
        Me.frEdicao.Controls.Add(Me.cmdPlst_004)
        Me.frEdicao.Controls.Add(Me.txUnNeg)
        Me.frEdicao.Controls.Add(Me.txCodPrest)
        Me.frEdicao.Controls.Add(Me.cmdPlst_002)
        Me.frEdicao.Controls.Add(Me.chkEnquadramento)
        Me.frEdicao.Controls.Add(Me.txCodBenef)
        Me.frEdicao.Controls.Add(Me.txCodPlano)
        Me.frEdicao.Controls.Add(Me.cbFaixa)
        Me.frEdicao.Controls.Add(Me.cmdPlst_000)
        Me.frEdicao.Controls.Add(Me.cmdPlst_001)
        Me.frEdicao.Controls.Add(Me.mskDtInclusao)
        Me.frEdicao.Controls.Add(Me.mskDtExclusao)
        Me.frEdicao.Controls.Add(Me.mskDtEnvio)
        Me.frEdicao.Controls.Add(Me.lblInclusao)
        Me.frEdicao.Controls.Add(Me.lblExclusao)
        Me.frEdicao.Controls.Add(Me.lblEnvio)
        Me.frEdicao.Controls.Add(Me.Label8)
        Me.frEdicao.Controls.Add(Me.Label6)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Controls.Add(Me.lblPrest)
        Me.frEdicao.Controls.Add(Me.lblNroPontos)
        Me.frEdicao.Controls.Add(Me.lblTitNroPts)
        Me.frEdicao.Controls.Add(Me.lblPlano)
        Me.frEdicao.Controls.Add(Me.lblBenef)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(8, 276)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(589, 201)
        Me.frEdicao.TabIndex = 1
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<...>"
        '
        'fraDataInclusaoBeneficio
        '
        Me.fraDataInclusaoBeneficio.BackColor = System.Drawing.SystemColors.Control
        Me.fraDataInclusaoBeneficio.Controls.Add(Me.mskDataInclusaoBenefico)
        Me.fraDataInclusaoBeneficio.Controls.Add(Me.Label10)
        Me.fraDataInclusaoBeneficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDataInclusaoBeneficio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDataInclusaoBeneficio.Location = New System.Drawing.Point(376, 16)
        Me.fraDataInclusaoBeneficio.Name = "fraDataInclusaoBeneficio"
        Me.fraDataInclusaoBeneficio.Size = New System.Drawing.Size(173, 47)
        Me.fraDataInclusaoBeneficio.TabIndex = 38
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
        Me.mskDataInclusaoBenefico.TabIndex = 39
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
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "De:"
        '
        'txRepasse
        '
        Me.txRepasse.Enabled = False
        Me.txRepasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRepasse.Location = New System.Drawing.Point(121, 147)
        Me.txRepasse.Name = "txRepasse"
        Me.txRepasse.Size = New System.Drawing.Size(67, 20)
        Me.txRepasse.TabIndex = 24
        '
        'txIdentificacao
        '
        Me.txIdentificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIdentificacao.Location = New System.Drawing.Point(120, 124)
        Me.txIdentificacao.Name = "txIdentificacao"
        Me.txIdentificacao.Size = New System.Drawing.Size(148, 20)
        Me.txIdentificacao.TabIndex = 23
        '
        'cmdPlst_003
        '
        Me.cmdPlst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_003.Location = New System.Drawing.Point(193, 147)
        Me.cmdPlst_003.Name = "cmdPlst_003"
        Me.cmdPlst_003.Picture = CType(resources.GetObject("cmdPlst_003.Picture"), System.Drawing.Image)
        Me.cmdPlst_003.Size = New System.Drawing.Size(24, 21)
        Me.cmdPlst_003.TabIndex = 22
        Me.cmdPlst_003.Text = "..."
        Me.cmdPlst_003.UseVisualStyleBackColor = False
        '
        'cmdPlst_004
        '
        Me.cmdPlst_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_004.Location = New System.Drawing.Point(193, 170)
        Me.cmdPlst_004.Name = "cmdPlst_004"
        Me.cmdPlst_004.Picture = CType(resources.GetObject("cmdPlst_004.Picture"), System.Drawing.Image)
        Me.cmdPlst_004.Size = New System.Drawing.Size(24, 21)
        Me.cmdPlst_004.TabIndex = 21
        Me.cmdPlst_004.Text = "..."
        Me.cmdPlst_004.UseVisualStyleBackColor = False
        '
        'txUnNeg
        '
        Me.txUnNeg.Enabled = False
        Me.txUnNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUnNeg.Location = New System.Drawing.Point(121, 170)
        Me.txUnNeg.Name = "txUnNeg"
        Me.txUnNeg.Size = New System.Drawing.Size(67, 20)
        Me.txUnNeg.TabIndex = 20
        '
        'txCodPrest
        '
        Me.txCodPrest.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.txCodPrest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPrest.Location = New System.Drawing.Point(75, 20)
        Me.txCodPrest.MaxLength = 17
        Me.txCodPrest.Name = "txCodPrest"
        Me.txCodPrest.Size = New System.Drawing.Size(93, 20)
        Me.txCodPrest.TabIndex = 17
        '
        'cmdPlst_002
        '
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(174, 19)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 21)
        Me.cmdPlst_002.TabIndex = 16
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = False
        '
        'chkEnquadramento
        '
        Me.chkEnquadramento.BackColor = System.Drawing.SystemColors.Control
        Me.chkEnquadramento.Checked = True
        Me.chkEnquadramento.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnquadramento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnquadramento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnquadramento.Location = New System.Drawing.Point(292, 94)
        Me.chkEnquadramento.Name = "chkEnquadramento"
        Me.chkEnquadramento.Size = New System.Drawing.Size(145, 16)
        Me.chkEnquadramento.TabIndex = 15
        Me.chkEnquadramento.Text = "Enquadram. Automático"
        Me.chkEnquadramento.UseVisualStyleBackColor = False
        '
        'txCodBenef
        '
        Me.txCodBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodBenef.Location = New System.Drawing.Point(75, 44)
        Me.txCodBenef.MaxLength = 8
        Me.txCodBenef.Name = "txCodBenef"
        Me.txCodBenef.Size = New System.Drawing.Size(77, 20)
        Me.txCodBenef.TabIndex = 6
        '
        'txCodPlano
        '
        Me.txCodPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPlano.Location = New System.Drawing.Point(75, 68)
        Me.txCodPlano.Name = "txCodPlano"
        Me.txCodPlano.Size = New System.Drawing.Size(77, 20)
        Me.txCodPlano.TabIndex = 5
        '
        'cbFaixa
        '
        Me.cbFaixa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFaixa.Location = New System.Drawing.Point(75, 92)
        Me.cbFaixa.Name = "cbFaixa"
        Me.cbFaixa.Size = New System.Drawing.Size(205, 21)
        Me.cbFaixa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbFaixa.TabIndex = 4
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(158, 43)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 21)
        Me.cmdPlst_000.TabIndex = 3
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Enabled = False
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(158, 67)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 21)
        Me.cmdPlst_001.TabIndex = 2
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'mskDtInclusao
        '
        Me.mskDtInclusao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtInclusao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtInclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtInclusao.HidePromptOnLeave = True
        Me.mskDtInclusao.Location = New System.Drawing.Point(344, 124)
        Me.mskDtInclusao.Mask = "##/##/####"
        Me.mskDtInclusao.Name = "mskDtInclusao"
        Me.mskDtInclusao.ResetOnPrompt = False
        Me.mskDtInclusao.ResetOnSpace = False
        Me.mskDtInclusao.Size = New System.Drawing.Size(78, 20)
        Me.mskDtInclusao.TabIndex = 28
        Me.mskDtInclusao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtExclusao
        '
        Me.mskDtExclusao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtExclusao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtExclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtExclusao.HidePromptOnLeave = True
        Me.mskDtExclusao.Location = New System.Drawing.Point(344, 145)
        Me.mskDtExclusao.Mask = "##/##/####"
        Me.mskDtExclusao.Name = "mskDtExclusao"
        Me.mskDtExclusao.ResetOnPrompt = False
        Me.mskDtExclusao.ResetOnSpace = False
        Me.mskDtExclusao.Size = New System.Drawing.Size(78, 20)
        Me.mskDtExclusao.TabIndex = 29
        Me.mskDtExclusao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtEnvio
        '
        Me.mskDtEnvio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtEnvio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtEnvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtEnvio.HidePromptOnLeave = True
        Me.mskDtEnvio.Location = New System.Drawing.Point(344, 167)
        Me.mskDtEnvio.Mask = "##/##/####"
        Me.mskDtEnvio.Name = "mskDtEnvio"
        Me.mskDtEnvio.ResetOnPrompt = False
        Me.mskDtEnvio.ResetOnSpace = False
        Me.mskDtEnvio.Size = New System.Drawing.Size(78, 20)
        Me.mskDtEnvio.TabIndex = 30
        Me.mskDtEnvio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblInclusao
        '
        Me.lblInclusao.AutoSize = True
        Me.lblInclusao.BackColor = System.Drawing.SystemColors.Control
        Me.lblInclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInclusao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInclusao.Location = New System.Drawing.Point(294, 127)
        Me.lblInclusao.Name = "lblInclusao"
        Me.lblInclusao.Size = New System.Drawing.Size(47, 13)
        Me.lblInclusao.TabIndex = 33
        Me.lblInclusao.Text = "Inclusão"
        '
        'lblExclusao
        '
        Me.lblExclusao.AutoSize = True
        Me.lblExclusao.BackColor = System.Drawing.SystemColors.Control
        Me.lblExclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExclusao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExclusao.Location = New System.Drawing.Point(291, 148)
        Me.lblExclusao.Name = "lblExclusao"
        Me.lblExclusao.Size = New System.Drawing.Size(50, 13)
        Me.lblExclusao.TabIndex = 32
        Me.lblExclusao.Text = "Exclusão"
        '
        'lblEnvio
        '
        Me.lblEnvio.AutoSize = True
        Me.lblEnvio.BackColor = System.Drawing.SystemColors.Control
        Me.lblEnvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnvio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnvio.Location = New System.Drawing.Point(307, 170)
        Me.lblEnvio.Name = "lblEnvio"
        Me.lblEnvio.Size = New System.Drawing.Size(34, 13)
        Me.lblEnvio.TabIndex = 31
        Me.lblEnvio.Text = "Envio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(26, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Local de Repasse"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(49, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Identificação"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Unidade Negociação"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(7, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Fornecedor"
        '
        'lblPrest
        '
        Me.lblPrest.AutoSize = True
        Me.lblPrest.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrest.ForeColor = System.Drawing.Color.Blue
        Me.lblPrest.Location = New System.Drawing.Point(200, 23)
        Me.lblPrest.Name = "lblPrest"
        Me.lblPrest.Size = New System.Drawing.Size(31, 13)
        Me.lblPrest.TabIndex = 18
        Me.lblPrest.Text = "Prest"
        '
        'lblNroPontos
        '
        Me.lblNroPontos.BackColor = System.Drawing.SystemColors.Control
        Me.lblNroPontos.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNroPontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroPontos.ForeColor = System.Drawing.Color.Blue
        Me.lblNroPontos.Location = New System.Drawing.Point(468, 92)
        Me.lblNroPontos.Name = "lblNroPontos"
        Me.lblNroPontos.Size = New System.Drawing.Size(73, 17)
        Me.lblNroPontos.TabIndex = 14
        Me.lblNroPontos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTitNroPts
        '
        Me.lblTitNroPts.AutoSize = True
        Me.lblTitNroPts.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitNroPts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitNroPts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitNroPts.Location = New System.Drawing.Point(426, 72)
        Me.lblTitNroPts.Name = "lblTitNroPts"
        Me.lblTitNroPts.Size = New System.Drawing.Size(158, 13)
        Me.lblTitNroPts.TabIndex = 13
        Me.lblTitNroPts.Text = "Número de pontos do Benefício"
        '
        'lblPlano
        '
        Me.lblPlano.AutoSize = True
        Me.lblPlano.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlano.ForeColor = System.Drawing.Color.Blue
        Me.lblPlano.Location = New System.Drawing.Point(182, 71)
        Me.lblPlano.Name = "lblPlano"
        Me.lblPlano.Size = New System.Drawing.Size(34, 13)
        Me.lblPlano.TabIndex = 11
        Me.lblPlano.Text = "Plano"
        '
        'lblBenef
        '
        Me.lblBenef.AutoSize = True
        Me.lblBenef.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenef.ForeColor = System.Drawing.Color.Blue
        Me.lblBenef.Location = New System.Drawing.Point(182, 47)
        Me.lblBenef.Name = "lblBenef"
        Me.lblBenef.Size = New System.Drawing.Size(35, 13)
        Me.lblBenef.TabIndex = 10
        Me.lblBenef.Text = "Benef"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Benefício"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(34, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Plano"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Faixa"
        '
        'f77BenefOpcaoIndivEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(605, 484)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.grBnfDep)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 20201000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(358, 163)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BenefOpcaoIndivEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Benefícios Contratados"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grBnfDep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.fraDataInclusaoBeneficio.ResumeLayout(False)
        Me.fraDataInclusaoBeneficio.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents grBnfDep As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents fraDataInclusaoBeneficio As VBLibrary.VB6Frame
    Public WithEvents mskDataInclusaoBenefico As VBLibrary.VB6MaskEdBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents txRepasse As VBLibrary.VB6TextBox
    Public WithEvents txIdentificacao As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_004 As VBLibrary.VB6CommandButton
    Public WithEvents txUnNeg As VBLibrary.VB6TextBox
    Public WithEvents txCodPrest As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_002 As VBLibrary.VB6CommandButton
    Public WithEvents chkEnquadramento As VBLibrary.VB6CheckBox
    Public WithEvents txCodBenef As VBLibrary.VB6TextBox
    Public WithEvents txCodPlano As VBLibrary.VB6TextBox
    Public WithEvents cbFaixa As VBLibrary.VB6ComboBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents mskDtInclusao As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDtExclusao As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDtEnvio As VBLibrary.VB6MaskEdBox
    Public WithEvents lblInclusao As VBLibrary.VB6Label
    Public WithEvents lblExclusao As VBLibrary.VB6Label
    Public WithEvents lblEnvio As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblPrest As VBLibrary.VB6Label
    Public WithEvents lblNroPontos As VBLibrary.VB6Label
    Public WithEvents lblTitNroPts As VBLibrary.VB6Label
    Public WithEvents lblPlano As VBLibrary.VB6Label
    Public WithEvents lblBenef As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
#End Region
End Class
