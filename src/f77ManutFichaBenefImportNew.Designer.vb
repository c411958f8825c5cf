<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ManutFichaBenefImportNew
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opTipoAcao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTipoAcao_001, opTipoAcao_000})
        cmdPickList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPickList_000, cmdPickList_001, cmdPickList_002})
        opTipoImportacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTipoImportacao_002, opTipoImportacao_001, opTipoImportacao_000})
        cmdEstrutArqImp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdEstrutArqImp_003})
        cmdImporta = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdImporta_001})
        Me.ObjectIsInitializing = False
    End Sub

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

    Public opTipoAcao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPickList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opTipoImportacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdEstrutArqImp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdImporta As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer. 
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ManutFichaBenefImportNew))
        Me.picOk = New VBLibrary.VB6PictureBox()
        Me.cmdBuscaFolhas = New VBLibrary.VB6CommandButton()
        Me.frExisteLancamento = New VBLibrary.VB6Frame()
        Me.opTipoAcao_001 = New VBLibrary.VB6OptionButton()
        Me.opTipoAcao_000 = New VBLibrary.VB6OptionButton()
        Me.cmdDesfaz = New VBLibrary.VB6CommandButton()
        Me.txIdProc = New VBLibrary.VB6TextBox()
        Me.TxRubrica = New VBLibrary.VB6TextBox()
        Me.TxBeneficio = New VBLibrary.VB6TextBox()
        Me.TxFornecedor = New VBLibrary.VB6TextBox()
        Me.cmdPickList_000 = New VBLibrary.VB6CommandButton()
        Me.cmdPickList_001 = New VBLibrary.VB6CommandButton()
        Me.TxBeneficioNome = New VBLibrary.VB6TextBox()
        Me.TxFornecedorNome = New VBLibrary.VB6TextBox()
        Me.cmdPickList_002 = New VBLibrary.VB6CommandButton()
        Me.TxRubricaNome = New VBLibrary.VB6TextBox()
        Me.Frame1frOpcaoImportacao = New VBLibrary.VB6Frame()
        Me.opTipoImportacao_002 = New VBLibrary.VB6OptionButton()
        Me.opTipoImportacao_001 = New VBLibrary.VB6OptionButton()
        Me.opTipoImportacao_000 = New VBLibrary.VB6OptionButton()
        Me.cmdEstrutArqImp_003 = New VBLibrary.VB6CommandButton()
        Me.cmdImporta_001 = New VBLibrary.VB6CommandButton()
        Me.txtCaminho = New VBLibrary.VB6TextBox()
        Me.cmdBusca = New VBLibrary.VB6CommandButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.CmdDialog_old = New VBLibrary.VB6CommonDialog()
        Me.txeCompet = New VBLibrary.VB6MaskEdBox()
        Me.PL1 = New CRPLst80.PL()
        Me.grCot = New VBLibrary.VB6MSFlexGrid()
        Me.lblMens = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        CType(Me.picOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frExisteLancamento.SuspendLayout()
        Me.Frame1frOpcaoImportacao.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picOk
        '
        Me.picOk.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.picOk.BackColor = System.Drawing.SystemColors.Window
        Me.picOk.BackgroundImage = CType(resources.GetObject("picOk.BackgroundImage"), System.Drawing.Image)
        Me.picOk.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.picOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picOk.Location = New System.Drawing.Point(264, 100)
        Me.picOk.Name = "picOk"
        Me.picOk.Size = New System.Drawing.Size(32, 17)
        Me.picOk.TabIndex = 36
        Me.picOk.Visible = False
        '
        'cmdBuscaFolhas
        '
        Me.cmdBuscaFolhas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscaFolhas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscaFolhas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuscaFolhas.Location = New System.Drawing.Point(158, 91)
        Me.cmdBuscaFolhas.Name = "cmdBuscaFolhas"
        Me.cmdBuscaFolhas.Size = New System.Drawing.Size(93, 22)
        Me.cmdBuscaFolhas.TabIndex = 35
        Me.cmdBuscaFolhas.Text = "&Busca Folhas"
        Me.cmdBuscaFolhas.UseVisualStyleBackColor = False
        Me.cmdBuscaFolhas.Visible = False
        '
        'frExisteLancamento
        '
        Me.frExisteLancamento.BackColor = System.Drawing.SystemColors.Control
        Me.frExisteLancamento.Controls.Add(Me.opTipoAcao_001)
        Me.frExisteLancamento.Controls.Add(Me.opTipoAcao_000)
        Me.frExisteLancamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExisteLancamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frExisteLancamento.Location = New System.Drawing.Point(8, 432)
        Me.frExisteLancamento.Name = "frExisteLancamento"
        Me.frExisteLancamento.Size = New System.Drawing.Size(297, 37)
        Me.frExisteLancamento.TabIndex = 30
        Me.frExisteLancamento.TabStop = False
        Me.frExisteLancamento.Text = "Ação para Preexistencia de Mensalidade Anterior"
        '
        'opTipoAcao_001
        '
        Me.opTipoAcao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoAcao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoAcao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoAcao_001.Location = New System.Drawing.Point(148, 15)
        Me.opTipoAcao_001.Name = "opTipoAcao_001"
        Me.opTipoAcao_001.Size = New System.Drawing.Size(79, 17)
        Me.opTipoAcao_001.TabIndex = 32
        Me.opTipoAcao_001.TabStop = True
        Me.opTipoAcao_001.Text = "Substitui"
        Me.opTipoAcao_001.UseVisualStyleBackColor = False
        '
        'opTipoAcao_000
        '
        Me.opTipoAcao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoAcao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoAcao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoAcao_000.Location = New System.Drawing.Point(28, 15)
        Me.opTipoAcao_000.Name = "opTipoAcao_000"
        Me.opTipoAcao_000.Size = New System.Drawing.Size(71, 17)
        Me.opTipoAcao_000.TabIndex = 31
        Me.opTipoAcao_000.TabStop = True
        Me.opTipoAcao_000.Text = "Soma"
        Me.opTipoAcao_000.UseVisualStyleBackColor = False
        '
        'cmdDesfaz
        '
        Me.cmdDesfaz.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesfaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesfaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesfaz.HelpContextID = 632110
        Me.cmdDesfaz.Location = New System.Drawing.Point(315, 444)
        Me.cmdDesfaz.Name = "cmdDesfaz"
        Me.cmdDesfaz.Size = New System.Drawing.Size(130, 21)
        Me.cmdDesfaz.TabIndex = 29
        Me.cmdDesfaz.Text = "Exclusão de Lote"
        Me.cmdDesfaz.UseVisualStyleBackColor = False
        '
        'txIdProc
        '
        Me.txIdProc.Enabled = False
        Me.txIdProc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIdProc.Location = New System.Drawing.Point(108, 408)
        Me.txIdProc.MaxLength = 100
        Me.txIdProc.Name = "txIdProc"
        Me.txIdProc.Size = New System.Drawing.Size(473, 20)
        Me.txIdProc.TabIndex = 27
        '
        'TxRubrica
        '
        Me.TxRubrica.Enabled = False
        Me.TxRubrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRubrica.Location = New System.Drawing.Point(108, 336)
        Me.TxRubrica.Name = "TxRubrica"
        Me.TxRubrica.Size = New System.Drawing.Size(49, 20)
        Me.TxRubrica.TabIndex = 23
        '
        'TxBeneficio
        '
        Me.TxBeneficio.Enabled = False
        Me.TxBeneficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxBeneficio.Location = New System.Drawing.Point(108, 384)
        Me.TxBeneficio.Name = "TxBeneficio"
        Me.TxBeneficio.Size = New System.Drawing.Size(49, 20)
        Me.TxBeneficio.TabIndex = 22
        '
        'TxFornecedor
        '
        Me.TxFornecedor.Enabled = False
        Me.TxFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFornecedor.Location = New System.Drawing.Point(108, 360)
        Me.TxFornecedor.Name = "TxFornecedor"
        Me.TxFornecedor.Size = New System.Drawing.Size(49, 20)
        Me.TxFornecedor.TabIndex = 21
        '
        'cmdPickList_000
        '
        Me.cmdPickList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_000.Location = New System.Drawing.Point(160, 383)
        Me.cmdPickList_000.Name = "cmdPickList_000"
        Me.cmdPickList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_000.TabIndex = 20
        Me.cmdPickList_000.Text = "..."
        Me.cmdPickList_000.UseVisualStyleBackColor = False
        '
        'cmdPickList_001
        '
        Me.cmdPickList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_001.Location = New System.Drawing.Point(160, 359)
        Me.cmdPickList_001.Name = "cmdPickList_001"
        Me.cmdPickList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_001.TabIndex = 19
        Me.cmdPickList_001.Text = "..."
        Me.cmdPickList_001.UseVisualStyleBackColor = False
        '
        'TxBeneficioNome
        '
        Me.TxBeneficioNome.Enabled = False
        Me.TxBeneficioNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxBeneficioNome.Location = New System.Drawing.Point(187, 384)
        Me.TxBeneficioNome.Name = "TxBeneficioNome"
        Me.TxBeneficioNome.Size = New System.Drawing.Size(394, 20)
        Me.TxBeneficioNome.TabIndex = 18
        '
        'TxFornecedorNome
        '
        Me.TxFornecedorNome.Enabled = False
        Me.TxFornecedorNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxFornecedorNome.Location = New System.Drawing.Point(187, 360)
        Me.TxFornecedorNome.Name = "TxFornecedorNome"
        Me.TxFornecedorNome.Size = New System.Drawing.Size(394, 20)
        Me.TxFornecedorNome.TabIndex = 17
        '
        'cmdPickList_002
        '
        Me.cmdPickList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList_002.Location = New System.Drawing.Point(160, 335)
        Me.cmdPickList_002.Name = "cmdPickList_002"
        Me.cmdPickList_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPickList_002.TabIndex = 16
        Me.cmdPickList_002.Text = "..."
        Me.cmdPickList_002.UseVisualStyleBackColor = False
        '
        'TxRubricaNome
        '
        Me.TxRubricaNome.Enabled = False
        Me.TxRubricaNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRubricaNome.Location = New System.Drawing.Point(187, 336)
        Me.TxRubricaNome.Name = "TxRubricaNome"
        Me.TxRubricaNome.Size = New System.Drawing.Size(394, 20)
        Me.TxRubricaNome.TabIndex = 15
        '
        'Frame1frOpcaoImportacao
        '
        Me.Frame1frOpcaoImportacao.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1frOpcaoImportacao.Controls.Add(Me.opTipoImportacao_002)
        Me.Frame1frOpcaoImportacao.Controls.Add(Me.opTipoImportacao_001)
        Me.Frame1frOpcaoImportacao.Controls.Add(Me.opTipoImportacao_000)
        Me.Frame1frOpcaoImportacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1frOpcaoImportacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1frOpcaoImportacao.Location = New System.Drawing.Point(8, 268)
        Me.Frame1frOpcaoImportacao.Name = "Frame1frOpcaoImportacao"
        Me.Frame1frOpcaoImportacao.Size = New System.Drawing.Size(573, 37)
        Me.Frame1frOpcaoImportacao.TabIndex = 10
        Me.Frame1frOpcaoImportacao.TabStop = False
        Me.Frame1frOpcaoImportacao.Text = "Opção de Importação"
        '
        'opTipoImportacao_002
        '
        Me.opTipoImportacao_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoImportacao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoImportacao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoImportacao_002.Location = New System.Drawing.Point(440, 15)
        Me.opTipoImportacao_002.Name = "opTipoImportacao_002"
        Me.opTipoImportacao_002.Size = New System.Drawing.Size(101, 17)
        Me.opTipoImportacao_002.TabIndex = 13
        Me.opTipoImportacao_002.TabStop = True
        Me.opTipoImportacao_002.Text = "Coparticipação"
        Me.opTipoImportacao_002.UseVisualStyleBackColor = False
        '
        'opTipoImportacao_001
        '
        Me.opTipoImportacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoImportacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoImportacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoImportacao_001.Location = New System.Drawing.Point(244, 15)
        Me.opTipoImportacao_001.Name = "opTipoImportacao_001"
        Me.opTipoImportacao_001.Size = New System.Drawing.Size(93, 17)
        Me.opTipoImportacao_001.TabIndex = 12
        Me.opTipoImportacao_001.TabStop = True
        Me.opTipoImportacao_001.Text = "Reembolso"
        Me.opTipoImportacao_001.UseVisualStyleBackColor = False
        '
        'opTipoImportacao_000
        '
        Me.opTipoImportacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoImportacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoImportacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoImportacao_000.Location = New System.Drawing.Point(32, 15)
        Me.opTipoImportacao_000.Name = "opTipoImportacao_000"
        Me.opTipoImportacao_000.Size = New System.Drawing.Size(93, 17)
        Me.opTipoImportacao_000.TabIndex = 11
        Me.opTipoImportacao_000.TabStop = True
        Me.opTipoImportacao_000.Text = "Mensalidade"
        Me.opTipoImportacao_000.UseVisualStyleBackColor = False
        '
        'cmdEstrutArqImp_003
        '
        Me.cmdEstrutArqImp_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEstrutArqImp_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEstrutArqImp_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEstrutArqImp_003.Location = New System.Drawing.Point(376, 91)
        Me.cmdEstrutArqImp_003.Name = "cmdEstrutArqImp_003"
        Me.cmdEstrutArqImp_003.Size = New System.Drawing.Size(205, 21)
        Me.cmdEstrutArqImp_003.TabIndex = 9
        Me.cmdEstrutArqImp_003.Text = "Estrutura do Arquivo de Importação"
        Me.cmdEstrutArqImp_003.UseVisualStyleBackColor = False
        '
        'cmdImporta_001
        '
        Me.cmdImporta_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImporta_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImporta_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImporta_001.Location = New System.Drawing.Point(451, 444)
        Me.cmdImporta_001.Name = "cmdImporta_001"
        Me.cmdImporta_001.Size = New System.Drawing.Size(130, 21)
        Me.cmdImporta_001.TabIndex = 7
        Me.cmdImporta_001.Text = "Importa Arquivo"
        Me.cmdImporta_001.UseVisualStyleBackColor = False
        '
        'txtCaminho
        '
        Me.txtCaminho.Enabled = False
        Me.txtCaminho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaminho.Location = New System.Drawing.Point(108, 312)
        Me.txtCaminho.Name = "txtCaminho"
        Me.txtCaminho.Size = New System.Drawing.Size(445, 20)
        Me.txtCaminho.TabIndex = 6
        '
        'cmdBusca
        '
        Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBusca.Location = New System.Drawing.Point(558, 311)
        Me.cmdBusca.Name = "cmdBusca"
        Me.cmdBusca.Size = New System.Drawing.Size(24, 22)
        Me.cmdBusca.Style = VBLibrary.VBRUN.ButtonConstants.vbButtonGraphical
        Me.cmdBusca.TabIndex = 5
        Me.cmdBusca.Text = "..."
        Me.cmdBusca.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(590, 39)
        Me.CRTBAR1.TabIndex = 4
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
        Me.Picture1.Size = New System.Drawing.Size(590, 49)
        Me.Picture1.TabIndex = 1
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
        Me.lblTitulo.Size = New System.Drawing.Size(271, 13)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "Importação Participações em Planos de Saúde"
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
        Me.Label4.Size = New System.Drawing.Size(390, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Importa as participações dos colaboradores e dependentes nos planos de saúde."
        '
        'CmdDialog_old
        '
        Me.CmdDialog_old.ColorDialog = Nothing
        Me.CmdDialog_old.FontDialog = Nothing
        Me.CmdDialog_old.FontSize = 8.0!
        Me.CmdDialog_old.Name = "CmdDialog"
        Me.CmdDialog_old.Name6 = "CmdDialog"
        Me.CmdDialog_old.OpenFileDialog = Nothing
        Me.CmdDialog_old.ParentForm = Me
        Me.CmdDialog_old.PrintDialog = Nothing
        Me.CmdDialog_old.SaveFileDialog = Nothing
        '
        'txeCompet
        '
        Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet.HidePromptOnLeave = True
        Me.txeCompet.Location = New System.Drawing.Point(80, 92)
        Me.txeCompet.Mask = "####\/##"
        Me.txeCompet.Name = "txeCompet"
        Me.txeCompet.ResetOnPrompt = False
        Me.txeCompet.ResetOnSpace = False
        Me.txeCompet.Size = New System.Drawing.Size(65, 20)
        Me.txeCompet.TabIndex = 0
        Me.txeCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(348, 96)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 37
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
        Me.grCot.GridLineWidth = CType(0, Short)
        Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCot.Location = New System.Drawing.Point(8, 136)
        Me.grCot.Name = "grCot"
        Me.grCot.Redraw = False
        Me.grCot.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grCot.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grCot.Size = New System.Drawing.Size(577, 129)
        Me.grCot.TabIndex = 33
        '
        'lblMens
        '
        Me.lblMens.BackColor = System.Drawing.SystemColors.Control
        Me.lblMens.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblMens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMens.ForeColor = System.Drawing.Color.Blue
        Me.lblMens.Location = New System.Drawing.Point(12, 472)
        Me.lblMens.Name = "lblMens"
        Me.lblMens.Size = New System.Drawing.Size(569, 43)
        Me.lblMens.TabIndex = 37
        Me.lblMens.Text = resources.GetString("lblMens.Text")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Seleção de Folhas"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(13, 411)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Identificação Lote"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(61, 339)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Rubrica"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(19, 363)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Cód. Fornecedor"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(27, 387)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Cód. Benefício"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Competência"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(2, 315)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Selecione o Arquivo"
        '
        'f77ManutFichaBenefImportNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(590, 518)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.picOk)
        Me.Controls.Add(Me.cmdBuscaFolhas)
        Me.Controls.Add(Me.frExisteLancamento)
        Me.Controls.Add(Me.cmdDesfaz)
        Me.Controls.Add(Me.txIdProc)
        Me.Controls.Add(Me.TxRubrica)
        Me.Controls.Add(Me.TxBeneficio)
        Me.Controls.Add(Me.TxFornecedor)
        Me.Controls.Add(Me.cmdPickList_000)
        Me.Controls.Add(Me.cmdPickList_001)
        Me.Controls.Add(Me.TxBeneficioNome)
        Me.Controls.Add(Me.TxFornecedorNome)
        Me.Controls.Add(Me.cmdPickList_002)
        Me.Controls.Add(Me.TxRubricaNome)
        Me.Controls.Add(Me.Frame1frOpcaoImportacao)
        Me.Controls.Add(Me.cmdEstrutArqImp_003)
        Me.Controls.Add(Me.cmdImporta_001)
        Me.Controls.Add(Me.txtCaminho)
        Me.Controls.Add(Me.cmdBusca)
        Me.Controls.Add(Me.txeCompet)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.grCot)
        Me.Controls.Add(Me.lblMens)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77ManutFichaBenefImportNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Importação Participações em Planos de Saúde"
        CType(Me.picOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frExisteLancamento.ResumeLayout(False)
        Me.Frame1frOpcaoImportacao.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents picOk As VBLibrary.VB6PictureBox
    Public WithEvents cmdBuscaFolhas As VBLibrary.VB6CommandButton
    Public WithEvents frExisteLancamento As VBLibrary.VB6Frame
    Public WithEvents opTipoAcao_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoAcao_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdDesfaz As VBLibrary.VB6CommandButton
    Public WithEvents txIdProc As VBLibrary.VB6TextBox
    Public WithEvents TxRubrica As VBLibrary.VB6TextBox
    Public WithEvents TxBeneficio As VBLibrary.VB6TextBox
    Public WithEvents TxFornecedor As VBLibrary.VB6TextBox
    Public WithEvents cmdPickList_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPickList_001 As VBLibrary.VB6CommandButton
    Public WithEvents TxBeneficioNome As VBLibrary.VB6TextBox
    Public WithEvents TxFornecedorNome As VBLibrary.VB6TextBox
    Public WithEvents cmdPickList_002 As VBLibrary.VB6CommandButton
    Public WithEvents TxRubricaNome As VBLibrary.VB6TextBox
    Public WithEvents Frame1frOpcaoImportacao As VBLibrary.VB6Frame
    Public WithEvents opTipoImportacao_002 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoImportacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoImportacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdEstrutArqImp_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdImporta_001 As VBLibrary.VB6CommandButton
    Public WithEvents txtCaminho As VBLibrary.VB6TextBox
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents CmdDialog_old As VBLibrary.VB6CommonDialog
    Public WithEvents txeCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents grCot As VBLibrary.VB6MSFlexGrid
    Public WithEvents lblMens As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
End Class
