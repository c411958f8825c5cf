<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ManutFichaBenefImprime
    Inherits VBLibrary.VB6Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ManutFichaBenefImprime))
        Me.PL1 = New CRPLst80.PL
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label96 = New VBLibrary.VB6Label
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.chkBenefEspecifico = New VBLibrary.VB6CheckBox
        Me.frBenefEspecifico = New VBLibrary.VB6Frame
        Me.txDenomBenef = New VBLibrary.VB6TextBox
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton
        Me.txCodBenef = New VBLibrary.VB6TextBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.chkArquivo = New VBLibrary.VB6CheckBox
        Me.cbFilial = New VBLibrary.VB6ComboBox
        Me.txLotac = New VBLibrary.VB6TextBox
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton
        Me.optOpc_000 = New VBLibrary.VB6OptionButton
        Me.optOpc_001 = New VBLibrary.VB6OptionButton
        Me.optOpc_002 = New VBLibrary.VB6OptionButton
        Me.optOpc_003 = New VBLibrary.VB6OptionButton
        Me.lblLotacao = New VBLibrary.VB6Label
        Me.chkPagColab = New VBLibrary.VB6CheckBox
        Me.FrmLotac = New VBLibrary.VB6Frame
        Me.ChkNvPagLotac = New VBLibrary.VB6CheckBox
        Me.ChkQbrLotac = New VBLibrary.VB6CheckBox
        Me.TxAno = New VBLibrary.VB6TextBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frBenefEspecifico.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.FrmLotac.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(184, 100)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 0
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
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(406, 41)
        Me.Picture1.TabIndex = 1
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "Impressão"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 20)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(201, 13)
        Me.Label96.TabIndex = 2
        Me.Label96.Text = "Emissão Ficha Financeira dos Benefícios"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkBenefEspecifico)
        Me.Frame2.Controls.Add(Me.frBenefEspecifico)
        Me.Frame2.Controls.Add(Me.Frame1)
        Me.Frame2.Controls.Add(Me.chkPagColab)
        Me.Frame2.Controls.Add(Me.FrmLotac)
        Me.Frame2.Controls.Add(Me.TxAno)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 84)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(389, 285)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções"
        '
        'chkBenefEspecifico
        '
        Me.chkBenefEspecifico.BackColor = System.Drawing.SystemColors.Control
        Me.chkBenefEspecifico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBenefEspecifico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBenefEspecifico.Location = New System.Drawing.Point(20, 164)
        Me.chkBenefEspecifico.Name = "chkBenefEspecifico"
        Me.chkBenefEspecifico.Size = New System.Drawing.Size(137, 17)
        Me.chkBenefEspecifico.TabIndex = 25
        Me.chkBenefEspecifico.Text = "Benefício Específico"
        Me.chkBenefEspecifico.UseVisualStyleBackColor = False
        '
        'frBenefEspecifico
        '
        Me.frBenefEspecifico.BackColor = System.Drawing.SystemColors.Control
        Me.frBenefEspecifico.Controls.Add(Me.txDenomBenef)
        Me.frBenefEspecifico.Controls.Add(Me.cmdPlst_001)
        Me.frBenefEspecifico.Controls.Add(Me.txCodBenef)
        Me.frBenefEspecifico.Controls.Add(Me.Label3)
        Me.frBenefEspecifico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frBenefEspecifico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frBenefEspecifico.Location = New System.Drawing.Point(12, 168)
        Me.frBenefEspecifico.Name = "frBenefEspecifico"
        Me.frBenefEspecifico.Size = New System.Drawing.Size(365, 61)
        Me.frBenefEspecifico.TabIndex = 20
        Me.frBenefEspecifico.TabStop = False
        '
        'txDenomBenef
        '
        Me.txDenomBenef.Enabled = False
        Me.txDenomBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomBenef.Location = New System.Drawing.Point(116, 32)
        Me.txDenomBenef.Name = "txDenomBenef"
        Me.txDenomBenef.Size = New System.Drawing.Size(241, 20)
        Me.txDenomBenef.TabIndex = 23
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(88, 31)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 22
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'txCodBenef
        '
        Me.txCodBenef.Enabled = False
        Me.txCodBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodBenef.Location = New System.Drawing.Point(8, 32)
        Me.txCodBenef.MaxLength = 8
        Me.txCodBenef.Name = "txCodBenef"
        Me.txCodBenef.Size = New System.Drawing.Size(77, 20)
        Me.txCodBenef.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Cód. do Benefício"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkArquivo)
        Me.Frame1.Controls.Add(Me.cbFilial)
        Me.Frame1.Controls.Add(Me.txLotac)
        Me.Frame1.Controls.Add(Me.cmdPlst_000)
        Me.Frame1.Controls.Add(Me.optOpc_000)
        Me.Frame1.Controls.Add(Me.optOpc_001)
        Me.Frame1.Controls.Add(Me.optOpc_002)
        Me.Frame1.Controls.Add(Me.optOpc_003)
        Me.Frame1.Controls.Add(Me.lblLotacao)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 40)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(365, 121)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        '
        'chkArquivo
        '
        Me.chkArquivo.BackColor = System.Drawing.SystemColors.Control
        Me.chkArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkArquivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArquivo.Location = New System.Drawing.Point(225, 100)
        Me.chkArquivo.Name = "chkArquivo"
        Me.chkArquivo.Size = New System.Drawing.Size(136, 17)
        Me.chkArquivo.TabIndex = 27
        Me.chkArquivo.Text = "Exportar para Arquivo"
        Me.chkArquivo.UseVisualStyleBackColor = False
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(60, 32)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(233, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbFilial.TabIndex = 18
        '
        'txLotac
        '
        Me.txLotac.Enabled = False
        Me.txLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotac.Location = New System.Drawing.Point(32, 74)
        Me.txLotac.MaxLength = 17
        Me.txLotac.Name = "txLotac"
        Me.txLotac.Size = New System.Drawing.Size(109, 20)
        Me.txLotac.TabIndex = 17
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Enabled = False
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(144, 73)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 16
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(12, 13)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(78, 17)
        Me.optOpc_000.TabIndex = 15
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Empresa"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Checked = True
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(12, 34)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(46, 17)
        Me.optOpc_001.TabIndex = 14
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Filial"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(12, 56)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(91, 17)
        Me.optOpc_002.TabIndex = 13
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Lotação"
        Me.optOpc_002.UseVisualStyleBackColor = False
        '
        'optOpc_003
        '
        Me.optOpc_003.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_003.Enabled = False
        Me.optOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_003.Location = New System.Drawing.Point(12, 98)
        Me.optOpc_003.Name = "optOpc_003"
        Me.optOpc_003.Size = New System.Drawing.Size(160, 18)
        Me.optOpc_003.TabIndex = 12
        Me.optOpc_003.TabStop = True
        Me.optOpc_003.Text = "Colaborador selecionado"
        Me.optOpc_003.UseVisualStyleBackColor = False
        '
        'lblLotacao
        '
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(170, 78)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(185, 13)
        Me.lblLotacao.TabIndex = 19
        Me.lblLotacao.Text = "lotacao"
        '
        'chkPagColab
        '
        Me.chkPagColab.BackColor = System.Drawing.SystemColors.Control
        Me.chkPagColab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPagColab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPagColab.Location = New System.Drawing.Point(206, 20)
        Me.chkPagColab.Name = "chkPagColab"
        Me.chkPagColab.Size = New System.Drawing.Size(179, 17)
        Me.chkPagColab.TabIndex = 10
        Me.chkPagColab.Text = "Página Nova por Colaborador"
        Me.ToolTip1.SetToolTip(Me.chkPagColab, "Cada colaborador será impresso em uma página nova.")
        Me.chkPagColab.UseVisualStyleBackColor = False
        '
        'FrmLotac
        '
        Me.FrmLotac.BackColor = System.Drawing.SystemColors.Control
        Me.FrmLotac.Controls.Add(Me.ChkNvPagLotac)
        Me.FrmLotac.Controls.Add(Me.ChkQbrLotac)
        Me.FrmLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrmLotac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrmLotac.Location = New System.Drawing.Point(12, 236)
        Me.FrmLotac.Name = "FrmLotac"
        Me.FrmLotac.Size = New System.Drawing.Size(365, 41)
        Me.FrmLotac.TabIndex = 7
        Me.FrmLotac.TabStop = False
        Me.FrmLotac.Text = "Lotação"
        '
        'ChkNvPagLotac
        '
        Me.ChkNvPagLotac.BackColor = System.Drawing.SystemColors.Control
        Me.ChkNvPagLotac.Enabled = False
        Me.ChkNvPagLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNvPagLotac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNvPagLotac.Location = New System.Drawing.Point(176, 20)
        Me.ChkNvPagLotac.Name = "ChkNvPagLotac"
        Me.ChkNvPagLotac.Size = New System.Drawing.Size(109, 18)
        Me.ChkNvPagLotac.TabIndex = 9
        Me.ChkNvPagLotac.Text = "Nova Página"
        Me.ChkNvPagLotac.UseVisualStyleBackColor = False
        '
        'ChkQbrLotac
        '
        Me.ChkQbrLotac.BackColor = System.Drawing.SystemColors.Control
        Me.ChkQbrLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkQbrLotac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQbrLotac.Location = New System.Drawing.Point(16, 20)
        Me.ChkQbrLotac.Name = "ChkQbrLotac"
        Me.ChkQbrLotac.Size = New System.Drawing.Size(141, 17)
        Me.ChkQbrLotac.TabIndex = 8
        Me.ChkQbrLotac.Text = "Quebra por Lotação"
        Me.ChkQbrLotac.UseVisualStyleBackColor = False
        '
        'TxAno
        '
        Me.TxAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxAno.Location = New System.Drawing.Point(112, 20)
        Me.TxAno.MaxLength = 4
        Me.TxAno.Name = "TxAno"
        Me.TxAno.Size = New System.Drawing.Size(53, 20)
        Me.TxAno.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Ano de referência"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 41)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(406, 39)
        Me.CRTBAR1.TabIndex = 4
        '
        'f77ManutFichaBenefImprime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(406, 376)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(84, 70)
        Me.MaxButton = False
        Me.Name = "f77ManutFichaBenefImprime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ficha Financeira dos Benefícios"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.frBenefEspecifico.ResumeLayout(False)
        Me.frBenefEspecifico.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.FrmLotac.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkBenefEspecifico As VBLibrary.VB6CheckBox
    Public WithEvents frBenefEspecifico As VBLibrary.VB6Frame
    Public WithEvents txDenomBenef As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodBenef As VBLibrary.VB6TextBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents txLotac As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_003 As VBLibrary.VB6OptionButton
    Public WithEvents lblLotacao As VBLibrary.VB6Label
    Public WithEvents chkPagColab As VBLibrary.VB6CheckBox
    Public WithEvents FrmLotac As VBLibrary.VB6Frame
    Public WithEvents ChkNvPagLotac As VBLibrary.VB6CheckBox
    Public WithEvents ChkQbrLotac As VBLibrary.VB6CheckBox
    Public WithEvents TxAno As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents chkArquivo As VBLibrary.VB6CheckBox

    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
End Class
