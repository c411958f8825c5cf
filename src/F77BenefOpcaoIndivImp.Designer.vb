<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BenefOpcaoIndivImp
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefOpcaoIndivImp))
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton
        Me.lstBenef = New VBLibrary.VB6ListBox
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.chkQbrLotBenCl = New VBLibrary.VB6CheckBox
        Me.chkQbrLotClBen = New VBLibrary.VB6CheckBox
        Me.opRel_002 = New VBLibrary.VB6OptionButton
        Me.opRel_001 = New VBLibrary.VB6OptionButton
        Me.opRel_000 = New VBLibrary.VB6OptionButton
        Me.txeDataInicio = New VBLibrary.VB6MaskEdBox
        Me.txeDataFinal = New VBLibrary.VB6MaskEdBox
        Me.txeDtVerif = New VBLibrary.VB6MaskEdBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Line1 = New VBLibrary.VB6Line
        Me.PL1 = New CRPLst80.PL
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.chkLotacao = New VBLibrary.VB6CheckBox
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton
        Me.txLotac = New VBLibrary.VB6TextBox
        Me.cbFilial = New VBLibrary.VB6ComboBox
        Me.opEmissao_002 = New VBLibrary.VB6OptionButton
        Me.opEmissao_001 = New VBLibrary.VB6OptionButton
        Me.opEmissao_000 = New VBLibrary.VB6OptionButton
        Me.lblLotacao = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Frame4.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmdDesmTodos)
        Me.Frame4.Controls.Add(Me.cmdSelTodos)
        Me.Frame4.Controls.Add(Me.lstBenef)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 232)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(345, 161)
        Me.Frame4.TabIndex = 22
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Seleção de Benefícios"
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(183, 132)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(108, 22)
        Me.cmdDesmTodos.TabIndex = 25
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(64, 132)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(108, 22)
        Me.cmdSelTodos.TabIndex = 24
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'lstBenef
        '
        Me.lstBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBenef.Location = New System.Drawing.Point(8, 16)
        Me.lstBenef.Name = "lstBenef"
        Me.lstBenef.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstBenef.Size = New System.Drawing.Size(325, 108)
        Me.lstBenef.Sorted = True
        Me.lstBenef.TabIndex = 23
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = CType(1, VBLibrary.VB6BorderStyleConstants)
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(362, 45)
        Me.Picture1.TabIndex = 12
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 13
        Me.lblTitulo.Text = "Impressão"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(201, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Emissão dos Benefícios por Colaborador."
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkQbrLotBenCl)
        Me.Frame3.Controls.Add(Me.chkQbrLotClBen)
        Me.Frame3.Controls.Add(Me.opRel_002)
        Me.Frame3.Controls.Add(Me.opRel_001)
        Me.Frame3.Controls.Add(Me.opRel_000)
        Me.Frame3.Controls.Add(Me.txeDataInicio)
        Me.Frame3.Controls.Add(Me.txeDataFinal)
        Me.Frame3.Controls.Add(Me.txeDtVerif)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 400)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(345, 133)
        Me.Frame3.TabIndex = 8
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Relatório"
        '
        'chkQbrLotBenCl
        '
        Me.chkQbrLotBenCl.BackColor = System.Drawing.SystemColors.Control
        Me.chkQbrLotBenCl.Checked = True
        Me.chkQbrLotBenCl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQbrLotBenCl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQbrLotBenCl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQbrLotBenCl.Location = New System.Drawing.Point(32, 69)
        Me.chkQbrLotBenCl.Name = "chkQbrLotBenCl"
        Me.chkQbrLotBenCl.Size = New System.Drawing.Size(134, 15)
        Me.chkQbrLotBenCl.TabIndex = 28
        Me.chkQbrLotBenCl.Text = "Quebra por Lotação"
        Me.chkQbrLotBenCl.UseVisualStyleBackColor = False
        '
        'chkQbrLotClBen
        '
        Me.chkQbrLotClBen.BackColor = System.Drawing.SystemColors.Control
        Me.chkQbrLotClBen.Checked = True
        Me.chkQbrLotClBen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQbrLotClBen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQbrLotClBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQbrLotClBen.Location = New System.Drawing.Point(32, 36)
        Me.chkQbrLotClBen.Name = "chkQbrLotClBen"
        Me.chkQbrLotClBen.Size = New System.Drawing.Size(124, 17)
        Me.chkQbrLotClBen.TabIndex = 27
        Me.chkQbrLotClBen.Text = "Quebra por Lotação"
        Me.chkQbrLotClBen.UseVisualStyleBackColor = False
        '
        'opRel_002
        '
        Me.opRel_002.BackColor = System.Drawing.SystemColors.Control
        Me.opRel_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRel_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRel_002.Location = New System.Drawing.Point(12, 86)
        Me.opRel_002.Name = "opRel_002"
        Me.opRel_002.Size = New System.Drawing.Size(149, 16)
        Me.opRel_002.TabIndex = 15
        Me.opRel_002.TabStop = True
        Me.opRel_002.Text = "Histórico de Benefícios"
        Me.opRel_002.UseVisualStyleBackColor = False
        '
        'opRel_001
        '
        Me.opRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRel_001.Location = New System.Drawing.Point(12, 52)
        Me.opRel_001.Name = "opRel_001"
        Me.opRel_001.Size = New System.Drawing.Size(173, 16)
        Me.opRel_001.TabIndex = 6
        Me.opRel_001.TabStop = True
        Me.opRel_001.Text = "Benefício por Beneficiários"
        Me.opRel_001.UseVisualStyleBackColor = False
        '
        'opRel_000
        '
        Me.opRel_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRel_000.Location = New System.Drawing.Point(12, 20)
        Me.opRel_000.Name = "opRel_000"
        Me.opRel_000.Size = New System.Drawing.Size(165, 18)
        Me.opRel_000.TabIndex = 5
        Me.opRel_000.TabStop = True
        Me.opRel_000.Text = "Beneficiários por Benefício"
        Me.opRel_000.UseVisualStyleBackColor = False
        '
        'txeDataInicio
        '
        Me.txeDataInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataInicio.HidePromptOnLeave = True
        Me.txeDataInicio.Location = New System.Drawing.Point(108, 104)
        Me.txeDataInicio.Mask = "##/##/####"
        Me.txeDataInicio.Name = "txeDataInicio"
        Me.txeDataInicio.ResetOnPrompt = False
        Me.txeDataInicio.ResetOnSpace = False
        Me.txeDataInicio.Size = New System.Drawing.Size(77, 20)
        Me.txeDataInicio.TabIndex = 16
        Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataFinal
        '
        Me.txeDataFinal.AllowPromptAsInput = False
        Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFinal.HidePromptOnLeave = True
        Me.txeDataFinal.Location = New System.Drawing.Point(240, 104)
        Me.txeDataFinal.Mask = "##/##/####"
        Me.txeDataFinal.Name = "txeDataFinal"
        Me.txeDataFinal.ResetOnPrompt = False
        Me.txeDataFinal.ResetOnSpace = False
        Me.txeDataFinal.Size = New System.Drawing.Size(77, 20)
        Me.txeDataFinal.TabIndex = 17
        Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDtVerif
        '
        Me.txeDtVerif.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtVerif.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtVerif.HidePromptOnLeave = True
        Me.txeDtVerif.Location = New System.Drawing.Point(252, 32)
        Me.txeDtVerif.Mask = "##/##/####"
        Me.txeDtVerif.Name = "txeDtVerif"
        Me.txeDtVerif.ResetOnPrompt = False
        Me.txeDtVerif.ResetOnSpace = False
        Me.txeDtVerif.Size = New System.Drawing.Size(77, 20)
        Me.txeDtVerif.TabIndex = 20
        Me.txeDtVerif.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Appearance = CType(0, VBLibrary.VB6AppearanceConstants)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(250, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Competência"
        '
        'Label4
        '
        Me.Label4.Appearance = CType(0, VBLibrary.VB6AppearanceConstants)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(33, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Intervalo   De"
        '
        'Label3
        '
        Me.Label3.Appearance = CType(0, VBLibrary.VB6AppearanceConstants)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(201, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Até"
        '
        'Line1
        '
        Me.Line1.Container = Me.Frame3
        Me.Line1.Name = "Line1"
        Me.Line1.Name6 = "Line1"
        Me.Line1.ParentForm = Me
        Me.Line1.X1 = 240.0!
        Me.Line1.X2 = 5040.0!
        Me.Line1.Y1 = 1260.0!
        Me.Line1.Y2 = 1260.0!
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(340, 96)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 23
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkLotacao)
        Me.Frame1.Controls.Add(Me.cmdPlst_000)
        Me.Frame1.Controls.Add(Me.txLotac)
        Me.Frame1.Controls.Add(Me.cbFilial)
        Me.Frame1.Controls.Add(Me.opEmissao_002)
        Me.Frame1.Controls.Add(Me.opEmissao_001)
        Me.Frame1.Controls.Add(Me.opEmissao_000)
        Me.Frame1.Controls.Add(Me.lblLotacao)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 88)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(345, 137)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Opções de Emissão"
        '
        'chkLotacao
        '
        Me.chkLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLotacao.Location = New System.Drawing.Point(36, 84)
        Me.chkLotacao.Name = "chkLotacao"
        Me.chkLotacao.Size = New System.Drawing.Size(113, 17)
        Me.chkLotacao.TabIndex = 11
        Me.chkLotacao.Text = "Lotação Específica"
        Me.chkLotacao.UseVisualStyleBackColor = False
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Enabled = False
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(310, 83)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 3
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'txLotac
        '
        Me.txLotac.Enabled = False
        Me.txLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotac.Location = New System.Drawing.Point(161, 84)
        Me.txLotac.MaxLength = 17
        Me.txLotac.Name = "txLotac"
        Me.txLotac.Size = New System.Drawing.Size(145, 20)
        Me.txLotac.TabIndex = 9
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(36, 56)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(297, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbFilial.TabIndex = 2
        '
        'opEmissao_002
        '
        Me.opEmissao_002.BackColor = System.Drawing.SystemColors.Control
        Me.opEmissao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEmissao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEmissao_002.Location = New System.Drawing.Point(16, 115)
        Me.opEmissao_002.Name = "opEmissao_002"
        Me.opEmissao_002.Size = New System.Drawing.Size(154, 16)
        Me.opEmissao_002.TabIndex = 4
        Me.opEmissao_002.TabStop = True
        Me.opEmissao_002.Text = "Colaborador Selecionado"
        Me.opEmissao_002.UseVisualStyleBackColor = False
        '
        'opEmissao_001
        '
        Me.opEmissao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opEmissao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEmissao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEmissao_001.Location = New System.Drawing.Point(16, 38)
        Me.opEmissao_001.Name = "opEmissao_001"
        Me.opEmissao_001.Size = New System.Drawing.Size(110, 16)
        Me.opEmissao_001.TabIndex = 1
        Me.opEmissao_001.TabStop = True
        Me.opEmissao_001.Text = "Filial Específica"
        Me.opEmissao_001.UseVisualStyleBackColor = False
        '
        'opEmissao_000
        '
        Me.opEmissao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opEmissao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEmissao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEmissao_000.Location = New System.Drawing.Point(16, 18)
        Me.opEmissao_000.Name = "opEmissao_000"
        Me.opEmissao_000.Size = New System.Drawing.Size(78, 16)
        Me.opEmissao_000.TabIndex = 0
        Me.opEmissao_000.TabStop = True
        Me.opEmissao_000.Text = "Empresa"
        Me.opEmissao_000.UseVisualStyleBackColor = False
        '
        'lblLotacao
        '
        Me.lblLotacao.AutoSize = True
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(56, 101)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(46, 13)
        Me.lblLotacao.TabIndex = 10
        Me.lblLotacao.Text = "Lotação"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(362, 39)
        Me.CRTBAR1.TabIndex = 26
        '
        'f77BenefOpcaoIndivImp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(362, 543)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(47, 69)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BenefOpcaoIndivImp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Benefícios"
        Me.Frame4.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public opRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opEmissao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents lstBenef As VBLibrary.VB6ListBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents chkQbrLotBenCl As VBLibrary.VB6CheckBox
    Public WithEvents chkQbrLotClBen As VBLibrary.VB6CheckBox
    Public WithEvents opRel_002 As VBLibrary.VB6OptionButton
    Public WithEvents opRel_001 As VBLibrary.VB6OptionButton
    Public WithEvents opRel_000 As VBLibrary.VB6OptionButton
    Public WithEvents txeDataInicio As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDtVerif As VBLibrary.VB6MaskEdBox
    Public WithEvents Line1 As VBLibrary.VB6Line
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents chkLotacao As VBLibrary.VB6CheckBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txLotac As VBLibrary.VB6TextBox
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents opEmissao_002 As VBLibrary.VB6OptionButton
    Public WithEvents opEmissao_001 As VBLibrary.VB6OptionButton
    Public WithEvents opEmissao_000 As VBLibrary.VB6OptionButton
    Public WithEvents lblLotacao As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
