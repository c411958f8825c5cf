<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BenefProgrImprime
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefProgrImprime))
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.txNomeBenef = New VBLibrary.VB6TextBox()
        Me.opBenefGeral_000 = New VBLibrary.VB6OptionButton()
        Me.opBenefGeral_001 = New VBLibrary.VB6OptionButton()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.opAltProc_002 = New VBLibrary.VB6OptionButton()
        Me.opAltProc_001 = New VBLibrary.VB6OptionButton()
        Me.opAltProc_000 = New VBLibrary.VB6OptionButton()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.opTpColab_002 = New VBLibrary.VB6OptionButton()
        Me.opTpColab_001 = New VBLibrary.VB6OptionButton()
        Me.opTpColab_000 = New VBLibrary.VB6OptionButton()
        Me.Frame7 = New VBLibrary.VB6Frame()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.txNomeLotacao = New VBLibrary.VB6TextBox()
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.txeCompet_000 = New VBLibrary.VB6MaskEdBox()
        Me.txeCompet_001 = New VBLibrary.VB6MaskEdBox()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.chkNpag = New VBLibrary.VB6CheckBox()
        Me.optOpcEmis_000 = New VBLibrary.VB6OptionButton()
        Me.optOpcEmis_001 = New VBLibrary.VB6OptionButton()
        Me.optOpcEmis_002 = New VBLibrary.VB6OptionButton()
        Me.PL1 = New CRPLst80.PL()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optOpc_004 = New VBLibrary.VB6OptionButton()
        Me.optOpc_000 = New VBLibrary.VB6OptionButton()
        Me.optOpc_001 = New VBLibrary.VB6OptionButton()
        Me.optOpc_003 = New VBLibrary.VB6OptionButton()
        Me.optOpc_002 = New VBLibrary.VB6OptionButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.CmDialog_old = New VBLibrary.VB6CommonDialog()
        Me.Frame6.SuspendLayout
        Me.Frame4.SuspendLayout
        Me.Frame3.SuspendLayout
        Me.Frame7.SuspendLayout
        CType(Me.CRFILIAL1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Frame5.SuspendLayout
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Picture1.SuspendLayout
        Me.Frame2.SuspendLayout
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Frame1.SuspendLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.txNomeBenef)
        Me.Frame6.Controls.Add(Me.opBenefGeral_000)
        Me.Frame6.Controls.Add(Me.opBenefGeral_001)
        Me.Frame6.Controls.Add(Me.cmdPlst_000)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(4, 308)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(581, 45)
        Me.Frame6.TabIndex = 33
        Me.Frame6.TabStop = false
        Me.Frame6.Text = "Benefícios"
        '
        'txNomeBenef
        '
        Me.txNomeBenef.Enabled = false
        Me.txNomeBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNomeBenef.Location = New System.Drawing.Point(316, 16)
        Me.txNomeBenef.Name = "txNomeBenef"
        Me.txNomeBenef.Size = New System.Drawing.Size(229, 20)
        Me.txNomeBenef.TabIndex = 37
        '
        'opBenefGeral_000
        '
        Me.opBenefGeral_000.BackColor = System.Drawing.SystemColors.Control
        Me.opBenefGeral_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opBenefGeral_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opBenefGeral_000.Location = New System.Drawing.Point(16, 20)
        Me.opBenefGeral_000.Name = "opBenefGeral_000"
        Me.opBenefGeral_000.Size = New System.Drawing.Size(131, 16)
        Me.opBenefGeral_000.TabIndex = 36
        Me.opBenefGeral_000.TabStop = true
        Me.opBenefGeral_000.Text = "Benefícios em Geral"
        Me.opBenefGeral_000.UseVisualStyleBackColor = false
        '
        'opBenefGeral_001
        '
        Me.opBenefGeral_001.BackColor = System.Drawing.SystemColors.Control
        Me.opBenefGeral_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opBenefGeral_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opBenefGeral_001.Location = New System.Drawing.Point(177, 20)
        Me.opBenefGeral_001.Name = "opBenefGeral_001"
        Me.opBenefGeral_001.Size = New System.Drawing.Size(137, 16)
        Me.opBenefGeral_001.TabIndex = 35
        Me.opBenefGeral_001.TabStop = true
        Me.opBenefGeral_001.Text = "Benefício Específico"
        Me.opBenefGeral_001.UseVisualStyleBackColor = false
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(548, 15)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"),System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(25, 22)
        Me.cmdPlst_000.TabIndex = 34
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = false
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.opAltProc_002)
        Me.Frame4.Controls.Add(Me.opAltProc_001)
        Me.Frame4.Controls.Add(Me.opAltProc_000)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(308, 244)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(277, 55)
        Me.Frame4.TabIndex = 27
        Me.Frame4.TabStop = false
        Me.Frame4.Text = "Alterações Programadas"
        '
        'opAltProc_002
        '
        Me.opAltProc_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAltProc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opAltProc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAltProc_002.Location = New System.Drawing.Point(200, 28)
        Me.opAltProc_002.Name = "opAltProc_002"
        Me.opAltProc_002.Size = New System.Drawing.Size(64, 18)
        Me.opAltProc_002.TabIndex = 30
        Me.opAltProc_002.TabStop = true
        Me.opAltProc_002.Text = "Ambas"
        Me.opAltProc_002.UseVisualStyleBackColor = false
        '
        'opAltProc_001
        '
        Me.opAltProc_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAltProc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opAltProc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAltProc_001.Location = New System.Drawing.Point(104, 28)
        Me.opAltProc_001.Name = "opAltProc_001"
        Me.opAltProc_001.Size = New System.Drawing.Size(85, 18)
        Me.opAltProc_001.TabIndex = 29
        Me.opAltProc_001.TabStop = true
        Me.opAltProc_001.Text = "Executadas"
        Me.opAltProc_001.UseVisualStyleBackColor = false
        '
        'opAltProc_000
        '
        Me.opAltProc_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAltProc_000.Checked = true
        Me.opAltProc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opAltProc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAltProc_000.Location = New System.Drawing.Point(20, 28)
        Me.opAltProc_000.Name = "opAltProc_000"
        Me.opAltProc_000.Size = New System.Drawing.Size(79, 18)
        Me.opAltProc_000.TabIndex = 28
        Me.opAltProc_000.TabStop = true
        Me.opAltProc_000.Text = "Pendentes"
        Me.opAltProc_000.UseVisualStyleBackColor = false
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opTpColab_002)
        Me.Frame3.Controls.Add(Me.opTpColab_001)
        Me.Frame3.Controls.Add(Me.opTpColab_000)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(308, 180)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(277, 55)
        Me.Frame3.TabIndex = 21
        Me.Frame3.TabStop = false
        Me.Frame3.Text = "Colaboradores"
        '
        'opTpColab_002
        '
        Me.opTpColab_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTpColab_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opTpColab_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpColab_002.Location = New System.Drawing.Point(196, 24)
        Me.opTpColab_002.Name = "opTpColab_002"
        Me.opTpColab_002.Size = New System.Drawing.Size(67, 17)
        Me.opTpColab_002.TabIndex = 24
        Me.opTpColab_002.TabStop = true
        Me.opTpColab_002.Text = "Ambos"
        Me.opTpColab_002.UseVisualStyleBackColor = false
        '
        'opTpColab_001
        '
        Me.opTpColab_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpColab_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opTpColab_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpColab_001.Location = New System.Drawing.Point(100, 24)
        Me.opTpColab_001.Name = "opTpColab_001"
        Me.opTpColab_001.Size = New System.Drawing.Size(84, 17)
        Me.opTpColab_001.TabIndex = 23
        Me.opTpColab_001.TabStop = true
        Me.opTpColab_001.Text = "Desligados"
        Me.opTpColab_001.UseVisualStyleBackColor = false
        '
        'opTpColab_000
        '
        Me.opTpColab_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpColab_000.Checked = true
        Me.opTpColab_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opTpColab_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpColab_000.Location = New System.Drawing.Point(16, 25)
        Me.opTpColab_000.Name = "opTpColab_000"
        Me.opTpColab_000.Size = New System.Drawing.Size(63, 15)
        Me.opTpColab_000.TabIndex = 22
        Me.opTpColab_000.TabStop = true
        Me.opTpColab_000.Text = "Ativos"
        Me.opTpColab_000.UseVisualStyleBackColor = false
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.cmdPlst_001)
        Me.Frame7.Controls.Add(Me.txNomeLotacao)
        Me.Frame7.Controls.Add(Me.CRFILIAL1)
        Me.Frame7.Controls.Add(Me.Label1)
        Me.Frame7.Controls.Add(Me.Label3)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(4, 92)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(361, 81)
        Me.Frame7.TabIndex = 14
        Me.Frame7.TabStop = false
        Me.Frame7.Text = "Opções Específicas"
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.DisabledPicture = CType(resources.GetObject("cmdPlst_001.DisabledPicture"),System.Drawing.Image)
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(332, 51)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"),System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 16
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = false
        '
        'txNomeLotacao
        '
        Me.txNomeLotacao.Enabled = false
        Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNomeLotacao.Location = New System.Drawing.Point(60, 52)
        Me.txNomeLotacao.Name = "txNomeLotacao"
        Me.txNomeLotacao.Size = New System.Drawing.Size(267, 20)
        Me.txNomeLotacao.TabIndex = 15
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(60, 24)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Lotação"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(30, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Filial"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.txeCompet_000)
        Me.Frame5.Controls.Add(Me.txeCompet_001)
        Me.Frame5.Controls.Add(Me.Label7)
        Me.Frame5.Controls.Add(Me.Label8)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(372, 92)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(213, 81)
        Me.Frame5.TabIndex = 11
        Me.Frame5.TabStop = false
        Me.Frame5.Text = "Período do Relatório"
        '
        'txeCompet_000
        '
        Me.txeCompet_000.AllowPromptAsInput = false
        Me.txeCompet_000.ClipMode = VBLibrary.MSMask.ClipModeConstants.ExcludeLiterals
        Me.txeCompet_000.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeCompet_000.HidePromptOnLeave = true
        Me.txeCompet_000.Location = New System.Drawing.Point(124, 20)
        Me.txeCompet_000.Name = "txeCompet_000"
        Me.txeCompet_000.ResetOnPrompt = false
        Me.txeCompet_000.ResetOnSpace = false
        Me.txeCompet_000.Size = New System.Drawing.Size(77, 20)
        Me.txeCompet_000.TabIndex = 25
        Me.txeCompet_000.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txeCompet_001
        '
        Me.txeCompet_001.AllowPromptAsInput = false
        Me.txeCompet_001.ClipMode = VBLibrary.MSMask.ClipModeConstants.ExcludeLiterals
        Me.txeCompet_001.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeCompet_001.HidePromptOnLeave = true
        Me.txeCompet_001.Location = New System.Drawing.Point(124, 52)
        Me.txeCompet_001.Name = "txeCompet_001"
        Me.txeCompet_001.ResetOnPrompt = false
        Me.txeCompet_001.ResetOnSpace = false
        Me.txeCompet_001.Size = New System.Drawing.Size(77, 20)
        Me.txeCompet_001.TabIndex = 26
        Me.txeCompet_001.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Competência Inicial"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Competência Final"
        '
        'Picture1
        '
        Me.Picture1.AutoSize = true
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(592, 49)
        Me.Picture1.TabIndex = 7
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = true
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 9
        Me.lblTitulo.Text = "Impressão"
        '
        'Label96
        '
        Me.Label96.AutoSize = true
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(248, 13)
        Me.Label96.TabIndex = 8
        Me.Label96.Text = "Emissão das alterações de benefício programadas."
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkNpag)
        Me.Frame2.Controls.Add(Me.optOpcEmis_000)
        Me.Frame2.Controls.Add(Me.optOpcEmis_001)
        Me.Frame2.Controls.Add(Me.optOpcEmis_002)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(188, 180)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(113, 119)
        Me.Frame2.TabIndex = 6
        Me.Frame2.TabStop = false
        Me.Frame2.Text = "Opções de Quebra"
        '
        'chkNpag
        '
        Me.chkNpag.BackColor = System.Drawing.SystemColors.Control
        Me.chkNpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkNpag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNpag.Location = New System.Drawing.Point(36, 88)
        Me.chkNpag.Name = "chkNpag"
        Me.chkNpag.Size = New System.Drawing.Size(71, 16)
        Me.chkNpag.TabIndex = 31
        Me.chkNpag.Text = "Quebra Página"
        Me.chkNpag.UseVisualStyleBackColor = false
        '
        'optOpcEmis_000
        '
        Me.optOpcEmis_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optOpcEmis_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_000.Location = New System.Drawing.Point(16, 24)
        Me.optOpcEmis_000.Name = "optOpcEmis_000"
        Me.optOpcEmis_000.Size = New System.Drawing.Size(70, 16)
        Me.optOpcEmis_000.TabIndex = 2
        Me.optOpcEmis_000.TabStop = true
        Me.optOpcEmis_000.Text = "Empresa"
        Me.optOpcEmis_000.UseVisualStyleBackColor = false
        '
        'optOpcEmis_001
        '
        Me.optOpcEmis_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optOpcEmis_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_001.Location = New System.Drawing.Point(16, 48)
        Me.optOpcEmis_001.Name = "optOpcEmis_001"
        Me.optOpcEmis_001.Size = New System.Drawing.Size(58, 16)
        Me.optOpcEmis_001.TabIndex = 3
        Me.optOpcEmis_001.TabStop = true
        Me.optOpcEmis_001.Text = "Filial"
        Me.optOpcEmis_001.UseVisualStyleBackColor = false
        '
        'optOpcEmis_002
        '
        Me.optOpcEmis_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optOpcEmis_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_002.Location = New System.Drawing.Point(16, 72)
        Me.optOpcEmis_002.Name = "optOpcEmis_002"
        Me.optOpcEmis_002.Size = New System.Drawing.Size(74, 16)
        Me.optOpcEmis_002.TabIndex = 4
        Me.optOpcEmis_002.TabStop = true
        Me.optOpcEmis_002.Text = "Lotação"
        Me.optOpcEmis_002.UseVisualStyleBackColor = false
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.PL1.InvisibleAtRuntime = true
        Me.PL1.KeyPreview = true
        Me.PL1.Location = New System.Drawing.Point(228, 296)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 34
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optOpc_004)
        Me.Frame1.Controls.Add(Me.optOpc_000)
        Me.Frame1.Controls.Add(Me.optOpc_001)
        Me.Frame1.Controls.Add(Me.optOpc_003)
        Me.Frame1.Controls.Add(Me.optOpc_002)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 180)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(177, 119)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = false
        Me.Frame1.Text = "Relatório"
        '
        'optOpc_004
        '
        Me.optOpc_004.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optOpc_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_004.Location = New System.Drawing.Point(16, 97)
        Me.optOpc_004.Name = "optOpc_004"
        Me.optOpc_004.Size = New System.Drawing.Size(145, 17)
        Me.optOpc_004.TabIndex = 32
        Me.optOpc_004.TabStop = true
        Me.optOpc_004.Text = "Colaborador Selecionado"
        Me.optOpc_004.UseVisualStyleBackColor = false
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(16, 17)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(57, 17)
        Me.optOpc_000.TabIndex = 20
        Me.optOpc_000.TabStop = true
        Me.optOpc_000.Text = "Geral"
        Me.optOpc_000.UseVisualStyleBackColor = false
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(16, 37)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(113, 17)
        Me.optOpc_001.TabIndex = 19
        Me.optOpc_001.TabStop = true
        Me.optOpc_001.Text = "Empresa Corrente"
        Me.optOpc_001.UseVisualStyleBackColor = false
        '
        'optOpc_003
        '
        Me.optOpc_003.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_003.Location = New System.Drawing.Point(16, 77)
        Me.optOpc_003.Name = "optOpc_003"
        Me.optOpc_003.Size = New System.Drawing.Size(117, 17)
        Me.optOpc_003.TabIndex = 1
        Me.optOpc_003.TabStop = true
        Me.optOpc_003.Text = "Lotação Específica"
        Me.optOpc_003.UseVisualStyleBackColor = false
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(16, 57)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(105, 17)
        Me.optOpc_002.TabIndex = 0
        Me.optOpc_002.TabStop = true
        Me.optOpc_002.Text = "Filial Específica"
        Me.optOpc_002.UseVisualStyleBackColor = false
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(592, 39)
        Me.CRTBAR1.TabIndex = 10
        '
        'CmDialog_old
        '
        Me.CmDialog_old.ColorDialog = Nothing
        Me.CmDialog_old.FontDialog = Nothing
        Me.CmDialog_old.FontSize = 8!
        Me.CmDialog_old.Name = "CmDialog"
        Me.CmDialog_old.Name6 = "CmDialog"
        Me.CmDialog_old.OpenFileDialog = Nothing
        Me.CmDialog_old.ParentForm = Me
        Me.CmDialog_old.PrintDialog = Nothing
        Me.CmDialog_old.SaveFileDialog = Nothing
        '
        'f77BenefProgrImprime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(592, 362)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(113, 96)
        Me.MaxButton = false
        Me.MDIChild = true
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f77BenefProgrImprime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Alterações Programadas de Benefícios"
        Me.Frame6.ResumeLayout(false)
        Me.Frame6.PerformLayout
        Me.Frame4.ResumeLayout(false)
        Me.Frame3.ResumeLayout(false)
        Me.Frame7.ResumeLayout(false)
        Me.Frame7.PerformLayout
        CType(Me.CRFILIAL1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Frame5.ResumeLayout(false)
        Me.Frame5.PerformLayout
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        Me.Frame2.ResumeLayout(false)
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Frame1.ResumeLayout(false)
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents txNomeBenef As VBLibrary.VB6TextBox
    Public WithEvents opBenefGeral_000 As VBLibrary.VB6OptionButton
    Public WithEvents opBenefGeral_001 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents opAltProc_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAltProc_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAltProc_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents opTpColab_002 As VBLibrary.VB6OptionButton
    Public WithEvents opTpColab_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpColab_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame7 As VBLibrary.VB6Frame
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txNomeLotacao As VBLibrary.VB6TextBox
    Public WithEvents CRFILIAL1 As CRSelFilial80.CRFILIAL
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents txeCompet_000 As VBLibrary.VB6MaskEdBox
    Public WithEvents txeCompet_001 As VBLibrary.VB6MaskEdBox
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkNpag As VBLibrary.VB6CheckBox
    Public WithEvents optOpcEmis_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_002 As VBLibrary.VB6OptionButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optOpc_004 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_003 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents CmDialog_old As VBLibrary.VB6CommonDialog
End Class
