<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ManutFichaBenef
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ManutFichaBenef))
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.txeAnoRef = New VBLibrary.VB6MaskEdBox
        Me.Label17 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.txTotal = New VBLibrary.VB6TextBox
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.chkBuscaUltFolha = New VBLibrary.VB6CheckBox
        Me.PL1 = New CRPLst80.PL
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.txtCodIdentificacao = New VBLibrary.VB6TextBox
        Me.TxFolhaAprop = New VBLibrary.VB6TextBox
        Me.cmdPickList_005 = New VBLibrary.VB6CommandButton
        Me.TxFolhaNomeAprop = New VBLibrary.VB6TextBox
        Me.OpTipo_001 = New VBLibrary.VB6OptionButton
        Me.OpTipo_000 = New VBLibrary.VB6OptionButton
        Me.cmdPickList_004 = New VBLibrary.VB6CommandButton
        Me.TxFolhaNome = New VBLibrary.VB6TextBox
        Me.cmdPickList_003 = New VBLibrary.VB6CommandButton
        Me.TxRubricaNome = New VBLibrary.VB6TextBox
        Me.cmdPickList_002 = New VBLibrary.VB6CommandButton
        Me.TxFornecedorNome = New VBLibrary.VB6TextBox
        Me.TxBeneficioNome = New VBLibrary.VB6TextBox
        Me.cmdPickList_001 = New VBLibrary.VB6CommandButton
        Me.cmdPickList_000 = New VBLibrary.VB6CommandButton
        Me.TxValor = New VBLibrary.VB6TextBox
        Me.TxFornecedor = New VBLibrary.VB6TextBox
        Me.TxBeneficio = New VBLibrary.VB6TextBox
        Me.TxRubrica = New VBLibrary.VB6TextBox
        Me.MskIniVig = New VBLibrary.VB6MaskEdBox
        Me.TxCarac = New VBLibrary.VB6TextBox
        Me.TxFolha = New VBLibrary.VB6TextBox
        Me.MskCompet = New VBLibrary.VB6MaskEdBox
        Me.TxNomeDep = New VBLibrary.VB6TextBox
        Me.TxNroDep = New VBLibrary.VB6TextBox
        Me.MskFimVig = New VBLibrary.VB6MaskEdBox
        Me.MskDtPagto = New VBLibrary.VB6MaskEdBox
        Me.Label18 = New VBLibrary.VB6Label
        Me.lblAviso = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label15 = New VBLibrary.VB6Label
        Me.Label14 = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.cmdReembCopart = New VBLibrary.VB6CommandButton
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txeAnoRef)
        Me.Frame3.Controls.Add(Me.Label17)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 92)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(113, 69)
        Me.Frame3.TabIndex = 51
        Me.Frame3.TabStop = False
        '
        'txeAnoRef
        '
        Me.txeAnoRef.AllowPromptAsInput = False
        Me.txeAnoRef.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeAnoRef.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeAnoRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeAnoRef.Format = "####"
        Me.txeAnoRef.HidePromptOnLeave = True
        Me.txeAnoRef.Location = New System.Drawing.Point(28, 28)
        Me.txeAnoRef.Name = "txeAnoRef"
        Me.txeAnoRef.ResetOnPrompt = False
        Me.txeAnoRef.ResetOnSpace = False
        Me.txeAnoRef.Size = New System.Drawing.Size(57, 20)
        Me.txeAnoRef.TabIndex = 53
        Me.txeAnoRef.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(20, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 13)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "(Critério Caixa)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Informe o Ano-Base"
        '
        'txTotal
        '
        Me.txTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTotal.Location = New System.Drawing.Point(568, 382)
        Me.txTotal.Name = "txTotal"
        Me.txTotal.ReadOnly = True
        Me.txTotal.Size = New System.Drawing.Size(97, 20)
        Me.txTotal.TabIndex = 49
        Me.txTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkBuscaUltFolha)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(692, 87)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(181, 72)
        Me.Frame2.TabIndex = 42
        Me.Frame2.TabStop = False
        '
        'chkBuscaUltFolha
        '
        Me.chkBuscaUltFolha.BackColor = System.Drawing.SystemColors.Control
        Me.chkBuscaUltFolha.Checked = True
        Me.chkBuscaUltFolha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBuscaUltFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBuscaUltFolha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBuscaUltFolha.Location = New System.Drawing.Point(8, 12)
        Me.chkBuscaUltFolha.Name = "chkBuscaUltFolha"
        Me.chkBuscaUltFolha.Size = New System.Drawing.Size(169, 57)
        Me.chkBuscaUltFolha.TabIndex = 43
        Me.chkBuscaUltFolha.Text = "Na INCLUSÃO busca sempre os dados da última folha na qual o colaborador recebeu p" & _
            "agamento no ano."
        Me.chkBuscaUltFolha.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(560, 72)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 52
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtCodIdentificacao)
        Me.Frame1.Controls.Add(Me.TxFolhaAprop)
        Me.Frame1.Controls.Add(Me.cmdPickList_005)
        Me.Frame1.Controls.Add(Me.TxFolhaNomeAprop)
        Me.Frame1.Controls.Add(Me.OpTipo_001)
        Me.Frame1.Controls.Add(Me.OpTipo_000)
        Me.Frame1.Controls.Add(Me.cmdPickList_004)
        Me.Frame1.Controls.Add(Me.TxFolhaNome)
        Me.Frame1.Controls.Add(Me.cmdPickList_003)
        Me.Frame1.Controls.Add(Me.TxRubricaNome)
        Me.Frame1.Controls.Add(Me.cmdPickList_002)
        Me.Frame1.Controls.Add(Me.TxFornecedorNome)
        Me.Frame1.Controls.Add(Me.TxBeneficioNome)
        Me.Frame1.Controls.Add(Me.cmdPickList_001)
        Me.Frame1.Controls.Add(Me.cmdPickList_000)
        Me.Frame1.Controls.Add(Me.TxValor)
        Me.Frame1.Controls.Add(Me.TxFornecedor)
        Me.Frame1.Controls.Add(Me.TxBeneficio)
        Me.Frame1.Controls.Add(Me.TxRubrica)
        Me.Frame1.Controls.Add(Me.MskIniVig)
        Me.Frame1.Controls.Add(Me.TxCarac)
        Me.Frame1.Controls.Add(Me.TxFolha)
        Me.Frame1.Controls.Add(Me.MskCompet)
        Me.Frame1.Controls.Add(Me.TxNomeDep)
        Me.Frame1.Controls.Add(Me.TxNroDep)
        Me.Frame1.Controls.Add(Me.MskFimVig)
        Me.Frame1.Controls.Add(Me.MskDtPagto)
        Me.Frame1.Controls.Add(Me.Label18)
        Me.Frame1.Controls.Add(Me.lblAviso)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 404)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(865, 165)
        Me.Frame1.TabIndex = 18
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Dados do Registro"
        '
        'txtCodIdentificacao
        '
        Me.txtCodIdentificacao.Enabled = False
        Me.txtCodIdentificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodIdentificacao.Location = New System.Drawing.Point(748, 88)
        Me.txtCodIdentificacao.MaxLength = 10
        Me.txtCodIdentificacao.Name = "txtCodIdentificacao"
        Me.txtCodIdentificacao.Size = New System.Drawing.Size(105, 20)
        Me.txtCodIdentificacao.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.txtCodIdentificacao, "Código de Identificação do Lote de Importação")
        Me.txtCodIdentificacao.Visible = False
        '
        'TxFolhaAprop
        '
        Me.TxFolhaAprop.Enabled = False
        Me.TxFolhaAprop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFolhaAprop.Location = New System.Drawing.Point(112, 40)
        Me.TxFolhaAprop.Name = "TxFolhaAprop"
        Me.TxFolhaAprop.Size = New System.Drawing.Size(57, 20)
        Me.TxFolhaAprop.TabIndex = 46
        '
        'cmdPickList_005
        '
        Me.cmdPickList_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_005.Enabled = False
        Me.cmdPickList_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_005.Location = New System.Drawing.Point(172, 39)
        Me.cmdPickList_005.Name = "cmdPickList_005"
        Me.cmdPickList_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_005.TabIndex = 45
        Me.cmdPickList_005.Text = "..."
        Me.cmdPickList_005.UseVisualStyleBackColor = False
        '
        'TxFolhaNomeAprop
        '
        Me.TxFolhaNomeAprop.Enabled = False
        Me.TxFolhaNomeAprop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFolhaNomeAprop.Location = New System.Drawing.Point(200, 40)
        Me.TxFolhaNomeAprop.Name = "TxFolhaNomeAprop"
        Me.TxFolhaNomeAprop.Size = New System.Drawing.Size(489, 20)
        Me.TxFolhaNomeAprop.TabIndex = 44
        '
        'OpTipo_001
        '
        Me.OpTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.OpTipo_001.Enabled = False
        Me.OpTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpTipo_001.Location = New System.Drawing.Point(95, 16)
        Me.OpTipo_001.Name = "OpTipo_001"
        Me.OpTipo_001.Size = New System.Drawing.Size(100, 17)
        Me.OpTipo_001.TabIndex = 4
        Me.OpTipo_001.TabStop = True
        Me.OpTipo_001.Text = "Dependente"
        Me.OpTipo_001.UseVisualStyleBackColor = False
        '
        'OpTipo_000
        '
        Me.OpTipo_000.BackColor = System.Drawing.SystemColors.Control
        Me.OpTipo_000.Checked = True
        Me.OpTipo_000.Enabled = False
        Me.OpTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpTipo_000.Location = New System.Drawing.Point(16, 16)
        Me.OpTipo_000.Name = "OpTipo_000"
        Me.OpTipo_000.Size = New System.Drawing.Size(76, 17)
        Me.OpTipo_000.TabIndex = 3
        Me.OpTipo_000.TabStop = True
        Me.OpTipo_000.Text = "Titular"
        Me.OpTipo_000.UseVisualStyleBackColor = False
        '
        'cmdPickList_004
        '
        Me.cmdPickList_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_004.Enabled = False
        Me.cmdPickList_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_004.Location = New System.Drawing.Point(404, 15)
        Me.cmdPickList_004.Name = "cmdPickList_004"
        Me.cmdPickList_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_004.TabIndex = 5
        Me.cmdPickList_004.Text = "..."
        Me.cmdPickList_004.UseVisualStyleBackColor = False
        '
        'TxFolhaNome
        '
        Me.TxFolhaNome.Enabled = False
        Me.TxFolhaNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFolhaNome.Location = New System.Drawing.Point(380, 64)
        Me.TxFolhaNome.Name = "TxFolhaNome"
        Me.TxFolhaNome.Size = New System.Drawing.Size(265, 20)
        Me.TxFolhaNome.TabIndex = 41
        '
        'cmdPickList_003
        '
        Me.cmdPickList_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_003.Enabled = False
        Me.cmdPickList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_003.Location = New System.Drawing.Point(352, 63)
        Me.cmdPickList_003.Name = "cmdPickList_003"
        Me.cmdPickList_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_003.TabIndex = 7
        Me.cmdPickList_003.Text = "..."
        Me.cmdPickList_003.UseVisualStyleBackColor = False
        '
        'TxRubricaNome
        '
        Me.TxRubricaNome.Enabled = False
        Me.TxRubricaNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRubricaNome.Location = New System.Drawing.Point(380, 88)
        Me.TxRubricaNome.Name = "TxRubricaNome"
        Me.TxRubricaNome.Size = New System.Drawing.Size(265, 20)
        Me.TxRubricaNome.TabIndex = 40
        '
        'cmdPickList_002
        '
        Me.cmdPickList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_002.Enabled = False
        Me.cmdPickList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_002.Location = New System.Drawing.Point(352, 87)
        Me.cmdPickList_002.Name = "cmdPickList_002"
        Me.cmdPickList_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_002.TabIndex = 9
        Me.cmdPickList_002.Text = "..."
        Me.cmdPickList_002.UseVisualStyleBackColor = False
        '
        'TxFornecedorNome
        '
        Me.TxFornecedorNome.Enabled = False
        Me.TxFornecedorNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFornecedorNome.Location = New System.Drawing.Point(380, 112)
        Me.TxFornecedorNome.Name = "TxFornecedorNome"
        Me.TxFornecedorNome.Size = New System.Drawing.Size(265, 20)
        Me.TxFornecedorNome.TabIndex = 39
        '
        'TxBeneficioNome
        '
        Me.TxBeneficioNome.Enabled = False
        Me.TxBeneficioNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxBeneficioNome.Location = New System.Drawing.Point(380, 136)
        Me.TxBeneficioNome.Name = "TxBeneficioNome"
        Me.TxBeneficioNome.Size = New System.Drawing.Size(265, 20)
        Me.TxBeneficioNome.TabIndex = 38
        '
        'cmdPickList_001
        '
        Me.cmdPickList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_001.Enabled = False
        Me.cmdPickList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_001.Location = New System.Drawing.Point(352, 111)
        Me.cmdPickList_001.Name = "cmdPickList_001"
        Me.cmdPickList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_001.TabIndex = 11
        Me.cmdPickList_001.Text = "..."
        Me.cmdPickList_001.UseVisualStyleBackColor = False
        '
        'cmdPickList_000
        '
        Me.cmdPickList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_000.Enabled = False
        Me.cmdPickList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_000.Location = New System.Drawing.Point(352, 135)
        Me.cmdPickList_000.Name = "cmdPickList_000"
        Me.cmdPickList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_000.TabIndex = 13
        Me.cmdPickList_000.Text = "..."
        Me.cmdPickList_000.UseVisualStyleBackColor = False
        '
        'TxValor
        '
        Me.TxValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxValor.Location = New System.Drawing.Point(748, 112)
        Me.TxValor.Name = "TxValor"
        Me.TxValor.Size = New System.Drawing.Size(105, 20)
        Me.TxValor.TabIndex = 14
        Me.TxValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxFornecedor
        '
        Me.TxFornecedor.Enabled = False
        Me.TxFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFornecedor.Location = New System.Drawing.Point(300, 112)
        Me.TxFornecedor.Name = "TxFornecedor"
        Me.TxFornecedor.Size = New System.Drawing.Size(49, 20)
        Me.TxFornecedor.TabIndex = 37
        '
        'TxBeneficio
        '
        Me.TxBeneficio.Enabled = False
        Me.TxBeneficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxBeneficio.Location = New System.Drawing.Point(300, 136)
        Me.TxBeneficio.Name = "TxBeneficio"
        Me.TxBeneficio.Size = New System.Drawing.Size(49, 20)
        Me.TxBeneficio.TabIndex = 36
        '
        'TxRubrica
        '
        Me.TxRubrica.Enabled = False
        Me.TxRubrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRubrica.Location = New System.Drawing.Point(300, 88)
        Me.TxRubrica.Name = "TxRubrica"
        Me.TxRubrica.Size = New System.Drawing.Size(49, 20)
        Me.TxRubrica.TabIndex = 35
        '
        'MskIniVig
        '
        Me.MskIniVig.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.MskIniVig.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskIniVig.Enabled = False
        Me.MskIniVig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskIniVig.HidePromptOnLeave = True
        Me.MskIniVig.Location = New System.Drawing.Point(112, 88)
        Me.MskIniVig.Mask = "##/##/####"
        Me.MskIniVig.Name = "MskIniVig"
        Me.MskIniVig.ResetOnPrompt = False
        Me.MskIniVig.ResetOnSpace = False
        Me.MskIniVig.Size = New System.Drawing.Size(81, 20)
        Me.MskIniVig.TabIndex = 8
        Me.MskIniVig.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TxCarac
        '
        Me.TxCarac.Enabled = False
        Me.TxCarac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxCarac.Location = New System.Drawing.Point(748, 64)
        Me.TxCarac.Name = "TxCarac"
        Me.TxCarac.Size = New System.Drawing.Size(105, 20)
        Me.TxCarac.TabIndex = 34
        '
        'TxFolha
        '
        Me.TxFolha.Enabled = False
        Me.TxFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFolha.Location = New System.Drawing.Point(300, 64)
        Me.TxFolha.Name = "TxFolha"
        Me.TxFolha.Size = New System.Drawing.Size(49, 20)
        Me.TxFolha.TabIndex = 33
        '
        'MskCompet
        '
        Me.MskCompet.AllowPromptAsInput = False
        Me.MskCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.MskCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskCompet.Enabled = False
        Me.MskCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskCompet.HidePromptOnLeave = True
        Me.MskCompet.Location = New System.Drawing.Point(112, 64)
        Me.MskCompet.Mask = "####\/##"
        Me.MskCompet.Name = "MskCompet"
        Me.MskCompet.ResetOnPrompt = False
        Me.MskCompet.ResetOnSpace = False
        Me.MskCompet.Size = New System.Drawing.Size(65, 20)
        Me.MskCompet.TabIndex = 6
        Me.MskCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TxNomeDep
        '
        Me.TxNomeDep.Enabled = False
        Me.TxNomeDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNomeDep.Location = New System.Drawing.Point(488, 16)
        Me.TxNomeDep.Name = "TxNomeDep"
        Me.TxNomeDep.Size = New System.Drawing.Size(365, 20)
        Me.TxNomeDep.TabIndex = 32
        '
        'TxNroDep
        '
        Me.TxNroDep.Enabled = False
        Me.TxNroDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNroDep.Location = New System.Drawing.Point(360, 16)
        Me.TxNroDep.Name = "TxNroDep"
        Me.TxNroDep.Size = New System.Drawing.Size(41, 20)
        Me.TxNroDep.TabIndex = 31
        '
        'MskFimVig
        '
        Me.MskFimVig.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.MskFimVig.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskFimVig.Enabled = False
        Me.MskFimVig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskFimVig.HidePromptOnLeave = True
        Me.MskFimVig.Location = New System.Drawing.Point(112, 112)
        Me.MskFimVig.Mask = "##/##/####"
        Me.MskFimVig.Name = "MskFimVig"
        Me.MskFimVig.ResetOnPrompt = False
        Me.MskFimVig.ResetOnSpace = False
        Me.MskFimVig.Size = New System.Drawing.Size(81, 20)
        Me.MskFimVig.TabIndex = 10
        Me.MskFimVig.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'MskDtPagto
        '
        Me.MskDtPagto.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.MskDtPagto.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MskDtPagto.Enabled = False
        Me.MskDtPagto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskDtPagto.HidePromptOnLeave = True
        Me.MskDtPagto.Location = New System.Drawing.Point(112, 136)
        Me.MskDtPagto.Mask = "##/##/####"
        Me.MskDtPagto.Name = "MskDtPagto"
        Me.MskDtPagto.ResetOnPrompt = False
        Me.MskDtPagto.ResetOnSpace = False
        Me.MskDtPagto.Size = New System.Drawing.Size(81, 20)
        Me.MskDtPagto.TabIndex = 12
        Me.MskDtPagto.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(650, 91)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 13)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "Cód. Identificação"
        Me.Label18.Visible = False
        '
        'lblAviso
        '
        Me.lblAviso.AutoSize = True
        Me.lblAviso.BackColor = System.Drawing.SystemColors.Control
        Me.lblAviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAviso.ForeColor = System.Drawing.Color.Blue
        Me.lblAviso.Location = New System.Drawing.Point(777, 139)
        Me.lblAviso.Name = "lblAviso"
        Me.lblAviso.Size = New System.Drawing.Size(80, 13)
        Me.lblAviso.TabIndex = 48
        Me.lblAviso.Text = "(<Enter> Salva)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Folha Apropriadora"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(448, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Nome"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(217, 139)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Cód. Benefício"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(209, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Cód. Fornecedor"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(20, 140)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Data Pagamento"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(712, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Valor"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(251, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Rubrica"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(705, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Carac."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(41, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Fim Vigência"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(30, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Início Vigência"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(38, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Competência"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(262, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Folha"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(273, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Nro Beneficiário"
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
        Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrid.BackColorSel = System.Drawing.Color.Empty
        Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grGrid.Cols = 8
        Me.grGrid.FixedCols = 0
        Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLineWidth = CType(0, Short)
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(8, 168)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.Size = New System.Drawing.Size(865, 209)
        Me.grGrid.TabIndex = 17
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(881, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(128, 88)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(558, 76)
        Me.CRMATR1.TabIndex = 15
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(881, 49)
        Me.Picture1.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(16, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(176, 13)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Manutenção dos lançamentos"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(36, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(370, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Lista os lancamentos do Benefício selecionado e permite a sua manutenção."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(532, 384)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "Total"
        '
        'cmdReembCopart
        '
        Me.cmdReembCopart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReembCopart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReembCopart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReembCopart.Location = New System.Drawing.Point(718, 382)
        Me.cmdReembCopart.Name = "cmdReembCopart"
        Me.cmdReembCopart.Size = New System.Drawing.Size(156, 21)
        Me.cmdReembCopart.TabIndex = 58
        Me.cmdReembCopart.Text = "Reembolsos/Coparticipação"
        Me.cmdReembCopart.UseVisualStyleBackColor = False
        '
        'f77ManutFichaBenef
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(881, 580)
        Me.Controls.Add(Me.cmdReembCopart)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.txTotal)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.grGrid)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Picture1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77ManutFichaBenef"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Manutenção da Ficha Financeira dos Benefícios"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents txeAnoRef As VBLibrary.VB6MaskEdBox
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents txTotal As VBLibrary.VB6TextBox
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkBuscaUltFolha As VBLibrary.VB6CheckBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txtCodIdentificacao As VBLibrary.VB6TextBox
    Public WithEvents TxFolhaAprop As VBLibrary.VB6TextBox
    Public WithEvents cmdPickList_005 As VBLibrary.VB6CommandButton
    Public WithEvents TxFolhaNomeAprop As VBLibrary.VB6TextBox
    Public cmdPickList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents OpTipo_001 As VBLibrary.VB6OptionButton
    Public OpTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents OpTipo_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPickList_004 As VBLibrary.VB6CommandButton
    Public WithEvents TxFolhaNome As VBLibrary.VB6TextBox
    Public WithEvents cmdPickList_003 As VBLibrary.VB6CommandButton
    Public WithEvents TxRubricaNome As VBLibrary.VB6TextBox
    Public WithEvents cmdPickList_002 As VBLibrary.VB6CommandButton
    Public WithEvents TxFornecedorNome As VBLibrary.VB6TextBox
    Public WithEvents TxBeneficioNome As VBLibrary.VB6TextBox
    Public WithEvents cmdPickList_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPickList_000 As VBLibrary.VB6CommandButton
    Public WithEvents TxValor As VBLibrary.VB6TextBox
    Public WithEvents TxFornecedor As VBLibrary.VB6TextBox
    Public WithEvents TxBeneficio As VBLibrary.VB6TextBox
    Public WithEvents TxRubrica As VBLibrary.VB6TextBox
    Public WithEvents MskIniVig As VBLibrary.VB6MaskEdBox
    Public WithEvents TxCarac As VBLibrary.VB6TextBox
    Public WithEvents TxFolha As VBLibrary.VB6TextBox
    Public WithEvents MskCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents TxNomeDep As VBLibrary.VB6TextBox
    Public WithEvents TxNroDep As VBLibrary.VB6TextBox
    Public WithEvents MskFimVig As VBLibrary.VB6MaskEdBox
    Public WithEvents MskDtPagto As VBLibrary.VB6MaskEdBox
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents lblAviso As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents cmdReembCopart As VBLibrary.VB6CommandButton
End Class
