<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77BenefResumo
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optModo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opEstrLot As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefResumo))
        Me.frTabBenef = New VBLibrary.VB6Frame()
        Me.txTbFx = New VBLibrary.VB6TextBox()
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton()
        Me.optModo_000 = New VBLibrary.VB6OptionButton()
        Me.optModo_001 = New VBLibrary.VB6OptionButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
        Me.txDenomGrupo = New VBLibrary.VB6TextBox()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.chkPaginaNova = New VBLibrary.VB6CheckBox()
        Me.chkCustoReal = New VBLibrary.VB6CheckBox()
        Me.chkAgrupLotac = New VBLibrary.VB6CheckBox()
        Me.chkSubDivisao = New VBLibrary.VB6CheckBox()
        Me.opEstrLot_001 = New VBLibrary.VB6OptionButton()
        Me.txSubDvLot = New VBLibrary.VB6TextBox()
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
        Me.opEstrLot_002 = New VBLibrary.VB6OptionButton()
        Me.opEstrLot_000 = New VBLibrary.VB6OptionButton()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.cmdBuscaFolhas = New VBLibrary.VB6CommandButton()
        Me.mskCompet = New VBLibrary.VB6MaskEdBox()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.picOk = New VBLibrary.VB6PictureBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.grCot = New VBLibrary.VB6MSFlexGrid()
        Me.PL1 = New CRPLst80.PL()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.frTabBenef.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.picOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frTabBenef
        '
        Me.frTabBenef.BackColor = System.Drawing.SystemColors.Control
        Me.frTabBenef.Controls.Add(Me.txTbFx)
        Me.frTabBenef.Controls.Add(Me.cmdPLst_002)
        Me.frTabBenef.Controls.Add(Me.optModo_000)
        Me.frTabBenef.Controls.Add(Me.optModo_001)
        Me.frTabBenef.Enabled = False
        Me.frTabBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTabBenef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTabBenef.Location = New System.Drawing.Point(352, 324)
        Me.frTabBenef.Name = "frTabBenef"
        Me.frTabBenef.Size = New System.Drawing.Size(229, 65)
        Me.frTabBenef.TabIndex = 23
        Me.frTabBenef.TabStop = False
        Me.frTabBenef.Text = "Tabela com o custo real do benefício"
        '
        'txTbFx
        '
        Me.txTbFx.Enabled = False
        Me.txTbFx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTbFx.Location = New System.Drawing.Point(96, 24)
        Me.txTbFx.Name = "txTbFx"
        Me.txTbFx.Size = New System.Drawing.Size(89, 20)
        Me.txTbFx.TabIndex = 27
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.DisabledPicture = CType(resources.GetObject("cmdPLst_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(188, 23)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 26
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'optModo_000
        '
        Me.optModo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optModo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optModo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optModo_000.Location = New System.Drawing.Point(12, 20)
        Me.optModo_000.Name = "optModo_000"
        Me.optModo_000.Size = New System.Drawing.Size(72, 16)
        Me.optModo_000.TabIndex = 25
        Me.optModo_000.TabStop = True
        Me.optModo_000.Text = "&Global"
        Me.optModo_000.UseVisualStyleBackColor = False
        '
        'optModo_001
        '
        Me.optModo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optModo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optModo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optModo_001.Location = New System.Drawing.Point(12, 40)
        Me.optModo_001.Name = "optModo_001"
        Me.optModo_001.Size = New System.Drawing.Size(72, 16)
        Me.optModo_001.TabIndex = 24
        Me.optModo_001.TabStop = True
        Me.optModo_001.Text = "&Local"
        Me.optModo_001.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdPLst_000)
        Me.Frame2.Controls.Add(Me.txDenomGrupo)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(352, 252)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(229, 65)
        Me.Frame2.TabIndex = 19
        Me.Frame2.TabStop = False
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(201, 31)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 21
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txDenomGrupo
        '
        Me.txDenomGrupo.Enabled = False
        Me.txDenomGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomGrupo.Location = New System.Drawing.Point(6, 32)
        Me.txDenomGrupo.MaxLength = 30
        Me.txDenomGrupo.Name = "txDenomGrupo"
        Me.txDenomGrupo.Size = New System.Drawing.Size(192, 20)
        Me.txDenomGrupo.TabIndex = 20
        Me.txDenomGrupo.TabStop = False
        Me.txDenomGrupo.Text = " "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(3, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Grupo de Rubricas a Processar"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkPaginaNova)
        Me.Frame1.Controls.Add(Me.chkCustoReal)
        Me.Frame1.Controls.Add(Me.chkAgrupLotac)
        Me.Frame1.Controls.Add(Me.chkSubDivisao)
        Me.Frame1.Controls.Add(Me.opEstrLot_001)
        Me.Frame1.Controls.Add(Me.txSubDvLot)
        Me.Frame1.Controls.Add(Me.cmdPLst_001)
        Me.Frame1.Controls.Add(Me.opEstrLot_002)
        Me.Frame1.Controls.Add(Me.opEstrLot_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 252)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(341, 137)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Opções de Emissão"
        '
        'chkPaginaNova
        '
        Me.chkPaginaNova.BackColor = System.Drawing.SystemColors.Control
        Me.chkPaginaNova.Checked = True
        Me.chkPaginaNova.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPaginaNova.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPaginaNova.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPaginaNova.Location = New System.Drawing.Point(32, 116)
        Me.chkPaginaNova.Name = "chkPaginaNova"
        Me.chkPaginaNova.Size = New System.Drawing.Size(253, 17)
        Me.chkPaginaNova.TabIndex = 29
        Me.chkPaginaNova.Text = "Página nova a cada quebra."
        Me.chkPaginaNova.UseVisualStyleBackColor = False
        '
        'chkCustoReal
        '
        Me.chkCustoReal.BackColor = System.Drawing.SystemColors.Control
        Me.chkCustoReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCustoReal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCustoReal.Location = New System.Drawing.Point(81, 24)
        Me.chkCustoReal.Name = "chkCustoReal"
        Me.chkCustoReal.Size = New System.Drawing.Size(258, 17)
        Me.chkCustoReal.TabIndex = 28
        Me.chkCustoReal.Text = "Custo real a partir de tabela de faixas de valores."
        Me.ToolTip1.SetToolTip(Me.chkCustoReal, resources.GetString("chkCustoReal.ToolTip"))
        Me.chkCustoReal.UseVisualStyleBackColor = False
        '
        'chkAgrupLotac
        '
        Me.chkAgrupLotac.BackColor = System.Drawing.SystemColors.Control
        Me.chkAgrupLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAgrupLotac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAgrupLotac.Location = New System.Drawing.Point(32, 96)
        Me.chkAgrupLotac.Name = "chkAgrupLotac"
        Me.chkAgrupLotac.Size = New System.Drawing.Size(281, 17)
        Me.chkAgrupLotac.TabIndex = 18
        Me.chkAgrupLotac.Text = "Agrupa lotações de mesmo código de filiais diferentes."
        Me.chkAgrupLotac.UseVisualStyleBackColor = False
        '
        'chkSubDivisao
        '
        Me.chkSubDivisao.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubDivisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSubDivisao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubDivisao.Location = New System.Drawing.Point(32, 76)
        Me.chkSubDivisao.Name = "chkSubDivisao"
        Me.chkSubDivisao.Size = New System.Drawing.Size(81, 17)
        Me.chkSubDivisao.TabIndex = 17
        Me.chkSubDivisao.Text = "Sub-divisão"
        Me.chkSubDivisao.UseVisualStyleBackColor = False
        '
        'opEstrLot_001
        '
        Me.opEstrLot_001.BackColor = System.Drawing.SystemColors.Control
        Me.opEstrLot_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEstrLot_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEstrLot_001.Location = New System.Drawing.Point(13, 39)
        Me.opEstrLot_001.Name = "opEstrLot_001"
        Me.opEstrLot_001.Size = New System.Drawing.Size(70, 16)
        Me.opEstrLot_001.TabIndex = 16
        Me.opEstrLot_001.TabStop = True
        Me.opEstrLot_001.Text = "Filial"
        Me.opEstrLot_001.UseVisualStyleBackColor = False
        '
        'txSubDvLot
        '
        Me.txSubDvLot.Enabled = False
        Me.txSubDvLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubDvLot.Location = New System.Drawing.Point(118, 74)
        Me.txSubDvLot.Name = "txSubDvLot"
        Me.txSubDvLot.Size = New System.Drawing.Size(190, 20)
        Me.txSubDvLot.TabIndex = 15
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(311, 73)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 14
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'opEstrLot_002
        '
        Me.opEstrLot_002.BackColor = System.Drawing.SystemColors.Control
        Me.opEstrLot_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEstrLot_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEstrLot_002.Location = New System.Drawing.Point(13, 58)
        Me.opEstrLot_002.Name = "opEstrLot_002"
        Me.opEstrLot_002.Size = New System.Drawing.Size(79, 17)
        Me.opEstrLot_002.TabIndex = 13
        Me.opEstrLot_002.TabStop = True
        Me.opEstrLot_002.Text = "Lotação"
        Me.opEstrLot_002.UseVisualStyleBackColor = False
        '
        'opEstrLot_000
        '
        Me.opEstrLot_000.BackColor = System.Drawing.SystemColors.Control
        Me.opEstrLot_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEstrLot_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEstrLot_000.Location = New System.Drawing.Point(13, 20)
        Me.opEstrLot_000.Name = "opEstrLot_000"
        Me.opEstrLot_000.Size = New System.Drawing.Size(68, 17)
        Me.opEstrLot_000.TabIndex = 12
        Me.opEstrLot_000.TabStop = True
        Me.opEstrLot_000.Text = "Empresa"
        Me.opEstrLot_000.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cmdBuscaFolhas)
        Me.Frame6.Controls.Add(Me.mskCompet)
        Me.Frame6.Controls.Add(Me.Label11)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(4, 92)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(305, 49)
        Me.Frame6.TabIndex = 6
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Competência"
        '
        'cmdBuscaFolhas
        '
        Me.cmdBuscaFolhas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscaFolhas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscaFolhas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuscaFolhas.Location = New System.Drawing.Point(196, 18)
        Me.cmdBuscaFolhas.Name = "cmdBuscaFolhas"
        Me.cmdBuscaFolhas.Size = New System.Drawing.Size(93, 22)
        Me.cmdBuscaFolhas.TabIndex = 7
        Me.cmdBuscaFolhas.Text = "&Busca Folhas"
        Me.cmdBuscaFolhas.UseVisualStyleBackColor = False
        '
        'mskCompet
        '
        Me.mskCompet.AllowPromptAsInput = False
        Me.mskCompet.AutoTab = True
        Me.mskCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCompet.HidePromptOnLeave = True
        Me.mskCompet.Location = New System.Drawing.Point(84, 20)
        Me.mskCompet.Name = "mskCompet"
        Me.mskCompet.ResetOnPrompt = False
        Me.mskCompet.ResetOnSpace = False
        Me.mskCompet.Size = New System.Drawing.Size(80, 20)
        Me.mskCompet.TabIndex = 0
        Me.mskCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Competência"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(586, 49)
        Me.Picture1.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Resumo Financeiro"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(343, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Resumo financeiro do conjunto de benefícios fornecidos pela empresa."
        '
        'picOk
        '
        Me.picOk.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.picOk.BackColor = System.Drawing.SystemColors.Window
        Me.picOk.BackgroundImage = CType(resources.GetObject("picOk.BackgroundImage"), System.Drawing.Image)
        Me.picOk.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.picOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picOk.Location = New System.Drawing.Point(528, 92)
        Me.picOk.Name = "picOk"
        Me.picOk.Size = New System.Drawing.Size(32, 17)
        Me.picOk.TabIndex = 1
        Me.picOk.Visible = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(586, 39)
        Me.CRTBAR1.TabIndex = 5
        '
        'grCot
        '
        Me.grCot.AllowBigSelection = False
        Me.grCot.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grCot.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCot.BackColor = System.Drawing.Color.White
        Me.grCot.BackColorBkg = System.Drawing.Color.Empty
        Me.grCot.BackColorFixed = System.Drawing.Color.Empty
        Me.grCot.BackColorSel = System.Drawing.Color.Empty
        Me.grCot.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCot.FixedCols = 0
        Me.grCot.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grCot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCot.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCot.ForeColorSel = System.Drawing.Color.Red
        Me.grCot.FormatString = Nothing
        Me.grCot.GridColor = System.Drawing.Color.Empty
        Me.grCot.GridColorFixed = System.Drawing.Color.Empty
        Me.grCot.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLineWidth = CShort(0)
        Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCot.Location = New System.Drawing.Point(4, 164)
        Me.grCot.Name = "grCot"
        Me.grCot.Redraw = False
        Me.grCot.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grCot.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grCot.Size = New System.Drawing.Size(577, 85)
        Me.grCot.TabIndex = 9
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(476, 104)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Seleção de Folhas"
        '
        'f77BenefResumo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(586, 401)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frTabBenef)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.picOk)
        Me.Controls.Add(Me.grCot)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label9)
        Me.HelpContextID = 20300000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BenefResumo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatórios"
        Me.frTabBenef.ResumeLayout(False)
        Me.frTabBenef.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.picOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents frTabBenef As VBLibrary.VB6Frame
    Public WithEvents txTbFx As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_002 As VBLibrary.VB6CommandButton
    Public WithEvents optModo_000 As VBLibrary.VB6OptionButton
    Public WithEvents optModo_001 As VBLibrary.VB6OptionButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txDenomGrupo As VBLibrary.VB6TextBox
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents chkPaginaNova As VBLibrary.VB6CheckBox
    Public WithEvents chkCustoReal As VBLibrary.VB6CheckBox
    Public WithEvents chkAgrupLotac As VBLibrary.VB6CheckBox
    Public WithEvents chkSubDivisao As VBLibrary.VB6CheckBox
    Public WithEvents opEstrLot_001 As VBLibrary.VB6OptionButton
    Public WithEvents txSubDvLot As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents opEstrLot_002 As VBLibrary.VB6OptionButton
    Public WithEvents opEstrLot_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents cmdBuscaFolhas As VBLibrary.VB6CommandButton
    Public WithEvents mskCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents picOk As VBLibrary.VB6PictureBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents grCot As VBLibrary.VB6MSFlexGrid
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Label9 As VBLibrary.VB6Label
#End Region
End Class
