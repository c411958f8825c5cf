<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class f77BenefProgramacaoEdita
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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

    Public optOperacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents cbBeneficiario As VBLibrary.VB6ComboBox
    Public WithEvents frBenefAtual As VBLibrary.VB6Frame
    Public WithEvents chkEnqOrig As VBLibrary.VB6CheckBox
    Public WithEvents cmdLista As VBLibrary.VB6CommandButton
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents lblBnfOrig As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents lblPlnOrig As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents lblTitFaixa As VBLibrary.VB6Label
    Public WithEvents frOperacao As VBLibrary.VB6Frame
    Public WithEvents optOperacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOperacao_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOperacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents txPtsUsados As VBLibrary.VB6TextBox
    Public WithEvents frBnfProp As VBLibrary.VB6Frame
    Public WithEvents chkEnqProp As VBLibrary.VB6CheckBox
    Public WithEvents txCodBenef As VBLibrary.VB6TextBox
    Public WithEvents txCodPlano As VBLibrary.VB6TextBox
    Public WithEvents cbFaixa As VBLibrary.VB6ComboBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents lblPlano As VBLibrary.VB6Label
    Public WithEvents lblBenef As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents txeDtIniVigencia As VBLibrary.VB6MaskEdBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblTitNroPontos As VBLibrary.VB6Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefProgramacaoEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label11 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.cbBeneficiario = New VBLibrary.VB6ComboBox
        Me.frBenefAtual = New VBLibrary.VB6Frame
        Me.chkEnqOrig = New VBLibrary.VB6CheckBox
        Me.cmdLista = New VBLibrary.VB6CommandButton
        Me.Label5 = New VBLibrary.VB6Label
        Me.lblBnfOrig = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.lblPlnOrig = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.lblTitFaixa = New VBLibrary.VB6Label
        Me.frOperacao = New VBLibrary.VB6Frame
        Me.optOperacao_000 = New VBLibrary.VB6OptionButton
        Me.optOperacao_002 = New VBLibrary.VB6OptionButton
        Me.optOperacao_001 = New VBLibrary.VB6OptionButton
        Me.txPtsUsados = New VBLibrary.VB6TextBox
        Me.frBnfProp = New VBLibrary.VB6Frame
        Me.chkEnqProp = New VBLibrary.VB6CheckBox
        Me.txCodBenef = New VBLibrary.VB6TextBox
        Me.txCodPlano = New VBLibrary.VB6TextBox
        Me.cbFaixa = New VBLibrary.VB6ComboBox
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton
        Me.lblPlano = New VBLibrary.VB6Label
        Me.lblBenef = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.PL1 = New CRPLst80.PL
        Me.txeDtIniVigencia = New VBLibrary.VB6MaskEdBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.lblTitNroPontos = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frBenefAtual.SuspendLayout()
        Me.frOperacao.SuspendLayout()
        Me.frBnfProp.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label11)
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(417, 49)
        Me.Picture1.TabIndex = 33
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(256, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Manutenção da Programação de Benefícios"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(28, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(399, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Aletra programação de Benefícios para o Colaborador ou dependente selecionado."
        '
        'cbBeneficiario
        '
        Me.cbBeneficiario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBeneficiario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBeneficiario.Location = New System.Drawing.Point(8, 108)
        Me.cbBeneficiario.Name = "cbBeneficiario"
        Me.cbBeneficiario.Size = New System.Drawing.Size(401, 21)
        Me.cbBeneficiario.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbBeneficiario.TabIndex = 28
        '
        'frBenefAtual
        '
        Me.frBenefAtual.BackColor = System.Drawing.SystemColors.Control
        Me.frBenefAtual.Controls.Add(Me.chkEnqOrig)
        Me.frBenefAtual.Controls.Add(Me.cmdLista)
        Me.frBenefAtual.Controls.Add(Me.Label5)
        Me.frBenefAtual.Controls.Add(Me.lblBnfOrig)
        Me.frBenefAtual.Controls.Add(Me.Label7)
        Me.frBenefAtual.Controls.Add(Me.lblPlnOrig)
        Me.frBenefAtual.Controls.Add(Me.Label6)
        Me.frBenefAtual.Controls.Add(Me.lblTitFaixa)
        Me.frBenefAtual.Enabled = False
        Me.frBenefAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frBenefAtual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frBenefAtual.Location = New System.Drawing.Point(8, 236)
        Me.frBenefAtual.Name = "frBenefAtual"
        Me.frBenefAtual.Size = New System.Drawing.Size(401, 93)
        Me.frBenefAtual.TabIndex = 18
        Me.frBenefAtual.TabStop = False
        Me.frBenefAtual.Text = "Benefício contratado (atual)"
        '
        'chkEnqOrig
        '
        Me.chkEnqOrig.BackColor = System.Drawing.SystemColors.Control
        Me.chkEnqOrig.Enabled = False
        Me.chkEnqOrig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnqOrig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnqOrig.Location = New System.Drawing.Point(252, 64)
        Me.chkEnqOrig.Name = "chkEnqOrig"
        Me.chkEnqOrig.Size = New System.Drawing.Size(144, 18)
        Me.chkEnqOrig.TabIndex = 30
        Me.chkEnqOrig.Text = "Enquadram. Automático"
        Me.chkEnqOrig.UseVisualStyleBackColor = False
        '
        'cmdLista
        '
        Me.cmdLista.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLista.Enabled = False
        Me.cmdLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLista.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLista.Location = New System.Drawing.Point(368, 18)
        Me.cmdLista.Name = "cmdLista"
        Me.cmdLista.Picture = CType(resources.GetObject("cmdLista.Picture"), System.Drawing.Image)
        Me.cmdLista.Size = New System.Drawing.Size(24, 20)
        Me.cmdLista.TabIndex = 27
        Me.cmdLista.Text = "..."
        Me.cmdLista.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Benefício"
        '
        'lblBnfOrig
        '
        Me.lblBnfOrig.BackColor = System.Drawing.SystemColors.Control
        Me.lblBnfOrig.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblBnfOrig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBnfOrig.ForeColor = System.Drawing.Color.Blue
        Me.lblBnfOrig.Location = New System.Drawing.Point(68, 20)
        Me.lblBnfOrig.Name = "lblBnfOrig"
        Me.lblBnfOrig.Size = New System.Drawing.Size(297, 17)
        Me.lblBnfOrig.TabIndex = 25
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(32, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Plano"
        '
        'lblPlnOrig
        '
        Me.lblPlnOrig.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlnOrig.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblPlnOrig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlnOrig.ForeColor = System.Drawing.Color.Blue
        Me.lblPlnOrig.Location = New System.Drawing.Point(68, 40)
        Me.lblPlnOrig.Name = "lblPlnOrig"
        Me.lblPlnOrig.Size = New System.Drawing.Size(285, 17)
        Me.lblPlnOrig.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(33, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Faixa"
        '
        'lblTitFaixa
        '
        Me.lblTitFaixa.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitFaixa.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblTitFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitFaixa.ForeColor = System.Drawing.Color.Blue
        Me.lblTitFaixa.Location = New System.Drawing.Point(68, 60)
        Me.lblTitFaixa.Name = "lblTitFaixa"
        Me.lblTitFaixa.Size = New System.Drawing.Size(161, 17)
        Me.lblTitFaixa.TabIndex = 21
        '
        'frOperacao
        '
        Me.frOperacao.BackColor = System.Drawing.SystemColors.Control
        Me.frOperacao.Controls.Add(Me.optOperacao_000)
        Me.frOperacao.Controls.Add(Me.optOperacao_002)
        Me.frOperacao.Controls.Add(Me.optOperacao_001)
        Me.frOperacao.Enabled = False
        Me.frOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOperacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frOperacao.Location = New System.Drawing.Point(8, 140)
        Me.frOperacao.Name = "frOperacao"
        Me.frOperacao.Size = New System.Drawing.Size(401, 89)
        Me.frOperacao.TabIndex = 14
        Me.frOperacao.TabStop = False
        Me.frOperacao.Text = "Operação programada"
        '
        'optOperacao_000
        '
        Me.optOperacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOperacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOperacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOperacao_000.Location = New System.Drawing.Point(12, 20)
        Me.optOperacao_000.Name = "optOperacao_000"
        Me.optOperacao_000.Size = New System.Drawing.Size(217, 20)
        Me.optOperacao_000.TabIndex = 17
        Me.optOperacao_000.TabStop = True
        Me.optOperacao_000.Text = "&Alteração de Benefício já contratado"
        Me.optOperacao_000.UseVisualStyleBackColor = False
        '
        'optOperacao_002
        '
        Me.optOperacao_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOperacao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOperacao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOperacao_002.Location = New System.Drawing.Point(12, 60)
        Me.optOperacao_002.Name = "optOperacao_002"
        Me.optOperacao_002.Size = New System.Drawing.Size(221, 16)
        Me.optOperacao_002.TabIndex = 16
        Me.optOperacao_002.TabStop = True
        Me.optOperacao_002.Text = "&Exclusão de Benefício contratado"
        Me.optOperacao_002.UseVisualStyleBackColor = False
        '
        'optOperacao_001
        '
        Me.optOperacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOperacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOperacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOperacao_001.Location = New System.Drawing.Point(12, 40)
        Me.optOperacao_001.Name = "optOperacao_001"
        Me.optOperacao_001.Size = New System.Drawing.Size(245, 16)
        Me.optOperacao_001.TabIndex = 15
        Me.optOperacao_001.TabStop = True
        Me.optOperacao_001.Text = "Inclusão de novo  Benefício proposto"
        Me.optOperacao_001.UseVisualStyleBackColor = False
        '
        'txPtsUsados
        '
        Me.txPtsUsados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPtsUsados.Location = New System.Drawing.Point(348, 472)
        Me.txPtsUsados.MaxLength = 4
        Me.txPtsUsados.Multiline = True
        Me.txPtsUsados.Name = "txPtsUsados"
        Me.txPtsUsados.Size = New System.Drawing.Size(61, 19)
        Me.txPtsUsados.TabIndex = 11
        Me.txPtsUsados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frBnfProp
        '
        Me.frBnfProp.BackColor = System.Drawing.SystemColors.Control
        Me.frBnfProp.Controls.Add(Me.chkEnqProp)
        Me.frBnfProp.Controls.Add(Me.txCodBenef)
        Me.frBnfProp.Controls.Add(Me.txCodPlano)
        Me.frBnfProp.Controls.Add(Me.cbFaixa)
        Me.frBnfProp.Controls.Add(Me.cmdPlst_000)
        Me.frBnfProp.Controls.Add(Me.cmdPlst_001)
        Me.frBnfProp.Controls.Add(Me.lblPlano)
        Me.frBnfProp.Controls.Add(Me.lblBenef)
        Me.frBnfProp.Controls.Add(Me.Label2)
        Me.frBnfProp.Controls.Add(Me.Label3)
        Me.frBnfProp.Controls.Add(Me.Label4)
        Me.frBnfProp.Enabled = False
        Me.frBnfProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frBnfProp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frBnfProp.Location = New System.Drawing.Point(8, 336)
        Me.frBnfProp.Name = "frBnfProp"
        Me.frBnfProp.Size = New System.Drawing.Size(401, 105)
        Me.frBnfProp.TabIndex = 0
        Me.frBnfProp.TabStop = False
        Me.frBnfProp.Text = "Alteração Proposta"
        '
        'chkEnqProp
        '
        Me.chkEnqProp.BackColor = System.Drawing.SystemColors.Control
        Me.chkEnqProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnqProp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnqProp.Location = New System.Drawing.Point(252, 78)
        Me.chkEnqProp.Name = "chkEnqProp"
        Me.chkEnqProp.Size = New System.Drawing.Size(144, 18)
        Me.chkEnqProp.TabIndex = 31
        Me.chkEnqProp.Text = "Enquadram. Automático"
        Me.chkEnqProp.UseVisualStyleBackColor = False
        '
        'txCodBenef
        '
        Me.txCodBenef.Enabled = False
        Me.txCodBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodBenef.Location = New System.Drawing.Point(60, 20)
        Me.txCodBenef.MaxLength = 8
        Me.txCodBenef.Name = "txCodBenef"
        Me.txCodBenef.Size = New System.Drawing.Size(77, 20)
        Me.txCodBenef.TabIndex = 5
        '
        'txCodPlano
        '
        Me.txCodPlano.Enabled = False
        Me.txCodPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPlano.Location = New System.Drawing.Point(60, 48)
        Me.txCodPlano.Name = "txCodPlano"
        Me.txCodPlano.Size = New System.Drawing.Size(77, 20)
        Me.txCodPlano.TabIndex = 4
        '
        'cbFaixa
        '
        Me.cbFaixa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFaixa.Location = New System.Drawing.Point(60, 76)
        Me.cbFaixa.Name = "cbFaixa"
        Me.cbFaixa.Size = New System.Drawing.Size(186, 21)
        Me.cbFaixa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFaixa.TabIndex = 3
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Enabled = False
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(140, 19)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 2
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Enabled = False
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(140, 47)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 1
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'lblPlano
        '
        Me.lblPlano.AutoSize = True
        Me.lblPlano.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlano.ForeColor = System.Drawing.Color.Blue
        Me.lblPlano.Location = New System.Drawing.Point(166, 52)
        Me.lblPlano.Name = "lblPlano"
        Me.lblPlano.Size = New System.Drawing.Size(34, 13)
        Me.lblPlano.TabIndex = 10
        Me.lblPlano.Text = "Plano"
        '
        'lblBenef
        '
        Me.lblBenef.AutoSize = True
        Me.lblBenef.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenef.ForeColor = System.Drawing.Color.Blue
        Me.lblBenef.Location = New System.Drawing.Point(165, 23)
        Me.lblBenef.Name = "lblBenef"
        Me.lblBenef.Size = New System.Drawing.Size(35, 13)
        Me.lblBenef.TabIndex = 9
        Me.lblBenef.Text = "Benef"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Benefício"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(23, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Plano"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(25, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Faixa"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(8, 468)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 34
        '
        'txeDtIniVigencia
        '
        Me.txeDtIniVigencia.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtIniVigencia.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtIniVigencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtIniVigencia.HidePromptOnLeave = True
        Me.txeDtIniVigencia.Location = New System.Drawing.Point(348, 448)
        Me.txeDtIniVigencia.Mask = "####\/##"
        Me.txeDtIniVigencia.Name = "txeDtIniVigencia"
        Me.txeDtIniVigencia.ResetOnPrompt = False
        Me.txeDtIniVigencia.ResetOnSpace = False
        Me.txeDtIniVigencia.Size = New System.Drawing.Size(61, 20)
        Me.txeDtIniVigencia.TabIndex = 19
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(417, 39)
        Me.CRTBAR1.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Selecione o Beneficiário"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(218, 451)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Competência de vigência"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(214, 475)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Número de pontos usados"
        '
        'lblTitNroPontos
        '
        Me.lblTitNroPontos.AutoSize = True
        Me.lblTitNroPontos.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitNroPontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitNroPontos.ForeColor = System.Drawing.Color.Blue
        Me.lblTitNroPontos.Location = New System.Drawing.Point(8, 448)
        Me.lblTitNroPontos.Name = "lblTitNroPontos"
        Me.lblTitNroPontos.Size = New System.Drawing.Size(161, 13)
        Me.lblTitNroPontos.TabIndex = 12
        Me.lblTitNroPontos.Text = "Número de pontos por Benefício"
        '
        'f77BenefProgramacaoEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(417, 509)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cbBeneficiario)
        Me.Controls.Add(Me.frBenefAtual)
        Me.Controls.Add(Me.frOperacao)
        Me.Controls.Add(Me.txPtsUsados)
        Me.Controls.Add(Me.frBnfProp)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txeDtIniVigencia)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblTitNroPontos)
        Me.HelpContextID = 20203100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BenefProgramacaoEdita"
        Me.Text = "Manutenção da Programação de Benefícios"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frBenefAtual.ResumeLayout(False)
        Me.frBenefAtual.PerformLayout()
        Me.frOperacao.ResumeLayout(False)
        Me.frBnfProp.ResumeLayout(False)
        Me.frBnfProp.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
