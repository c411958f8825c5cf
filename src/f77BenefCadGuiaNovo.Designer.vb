<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BenefCadGuiaNovo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefCadGuiaNovo))
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Frame7 = New VBLibrary.VB6Frame
        Me.chkBeneficiosAtivos = New VBLibrary.VB6CheckBox
        Me.cmdPlanos = New VBLibrary.VB6CommandButton
        Me.TVBenef = New VBLibrary.VB6TreeView
        Me.lblBenef = New VBLibrary.VB6Label
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame8 = New VBLibrary.VB6Frame
        Me.chkCargosAtivos = New VBLibrary.VB6CheckBox
        Me.cmdProcessa = New VBLibrary.VB6CommandButton
        Me.cmdImprVinc = New VBLibrary.VB6CommandButton
        Me.cmdDesmarcaTodos = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton
        Me.List1 = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.fraImporta = New VBLibrary.VB6Frame
        Me.cmdImporta = New VBLibrary.VB6CommandButton
        Me.Label5 = New VBLibrary.VB6Label
        Me.Frame6 = New VBLibrary.VB6Frame
        Me.cmdHistMovimento = New VBLibrary.VB6CommandButton
        Me.lblHistDesc = New VBLibrary.VB6Label
        Me.Frame5 = New VBLibrary.VB6Frame
        Me.cmdGeraBenef = New VBLibrary.VB6CommandButton
        Me.Label4 = New VBLibrary.VB6Label
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.cmdHistFornecedor = New VBLibrary.VB6CommandButton
        Me.lblHistFornecedor = New VBLibrary.VB6Label
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.cmdHistRubrica = New VBLibrary.VB6CommandButton
        Me.lblHistRub = New VBLibrary.VB6Label
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.cmdGerPlanoHist = New VBLibrary.VB6CommandButton
        Me.txeCompet = New VBLibrary.VB6MaskEdBox
        Me.lblGerPlanoHistorico = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.List2 = New VBLibrary.VB6ListBox
        Me.cmdEditaPlanoHist = New VBLibrary.VB6CommandButton
        Me.txeCompetEd = New VBLibrary.VB6MaskEdBox
        Me.lblEditaPlaHistoricos = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.lblBenef1 = New VBLibrary.VB6Label
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.fraImporta.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(557, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(557, 49)
        Me.Picture1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Benefícios Flexíveis"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(36, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(309, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Cadastro de Benefícios Flexíveis e sua vinculação com Cargos."
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 92)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(541, 497)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 0
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame7)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlanos)
        Me.SSTab1_TabPage0.Controls.Add(Me.TVBenef)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblBenef)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(533, 469)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.chkBeneficiosAtivos)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(409, 8)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(121, 53)
        Me.Frame7.TabIndex = 37
        Me.Frame7.TabStop = False
        '
        'chkBeneficiosAtivos
        '
        Me.chkBeneficiosAtivos.BackColor = System.Drawing.SystemColors.Control
        Me.chkBeneficiosAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBeneficiosAtivos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBeneficiosAtivos.Location = New System.Drawing.Point(5, 16)
        Me.chkBeneficiosAtivos.Name = "chkBeneficiosAtivos"
        Me.chkBeneficiosAtivos.Size = New System.Drawing.Size(107, 32)
        Me.chkBeneficiosAtivos.TabIndex = 38
        Me.chkBeneficiosAtivos.Text = "Exibe somente benefícios ativos"
        Me.chkBeneficiosAtivos.UseVisualStyleBackColor = False
        '
        'cmdPlanos
        '
        Me.cmdPlanos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlanos.Enabled = False
        Me.cmdPlanos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlanos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlanos.HelpContextID = 502200
        Me.cmdPlanos.Location = New System.Drawing.Point(436, 136)
        Me.cmdPlanos.Name = "cmdPlanos"
        Me.cmdPlanos.Size = New System.Drawing.Size(73, 22)
        Me.cmdPlanos.TabIndex = 2
        Me.cmdPlanos.Text = "&Planos"
        Me.cmdPlanos.UseVisualStyleBackColor = False
        '
        'TVBenef
        '
        Me.TVBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVBenef.Indent = 38
        Me.TVBenef.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TVBenef.Location = New System.Drawing.Point(12, 12)
        Me.TVBenef.Name = "TVBenef"
        Me.TVBenef.ShowRootLines = False
        Me.TVBenef.Size = New System.Drawing.Size(393, 429)
        Me.TVBenef.TabIndex = 1
        '
        'lblBenef
        '
        Me.lblBenef.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenef.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenef.ForeColor = System.Drawing.Color.Blue
        Me.lblBenef.Location = New System.Drawing.Point(12, 448)
        Me.lblBenef.Name = "lblBenef"
        Me.lblBenef.Size = New System.Drawing.Size(393, 17)
        Me.lblBenef.TabIndex = 3
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame8)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdProcessa)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdImprVinc)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesmarcaTodos)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdSelTodos)
        Me.SSTab1_TabPage1.Controls.Add(Me.List1)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(533, 469)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Cargos Vinculados"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.chkCargosAtivos)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(412, 12)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(117, 33)
        Me.Frame8.TabIndex = 42
        Me.Frame8.TabStop = False
        '
        'chkCargosAtivos
        '
        Me.chkCargosAtivos.BackColor = System.Drawing.SystemColors.Control
        Me.chkCargosAtivos.Checked = True
        Me.chkCargosAtivos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCargosAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCargosAtivos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCargosAtivos.Location = New System.Drawing.Point(12, 12)
        Me.chkCargosAtivos.Name = "chkCargosAtivos"
        Me.chkCargosAtivos.Size = New System.Drawing.Size(100, 17)
        Me.chkCargosAtivos.TabIndex = 43
        Me.chkCargosAtivos.Text = "Cargos Ativos"
        Me.chkCargosAtivos.UseVisualStyleBackColor = False
        '
        'cmdProcessa
        '
        Me.cmdProcessa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcessa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcessa.Location = New System.Drawing.Point(420, 136)
        Me.cmdProcessa.Name = "cmdProcessa"
        Me.cmdProcessa.Size = New System.Drawing.Size(104, 21)
        Me.cmdProcessa.TabIndex = 8
        Me.cmdProcessa.Text = "&Processa"
        Me.cmdProcessa.UseVisualStyleBackColor = False
        '
        'cmdImprVinc
        '
        Me.cmdImprVinc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImprVinc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImprVinc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImprVinc.Location = New System.Drawing.Point(420, 176)
        Me.cmdImprVinc.Name = "cmdImprVinc"
        Me.cmdImprVinc.Size = New System.Drawing.Size(104, 22)
        Me.cmdImprVinc.TabIndex = 7
        Me.cmdImprVinc.Text = "Imprime"
        Me.cmdImprVinc.UseVisualStyleBackColor = False
        '
        'cmdDesmarcaTodos
        '
        Me.cmdDesmarcaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos.Location = New System.Drawing.Point(420, 96)
        Me.cmdDesmarcaTodos.Name = "cmdDesmarcaTodos"
        Me.cmdDesmarcaTodos.Size = New System.Drawing.Size(104, 21)
        Me.cmdDesmarcaTodos.TabIndex = 6
        Me.cmdDesmarcaTodos.Text = "Desmarca Todos"
        Me.cmdDesmarcaTodos.UseVisualStyleBackColor = False
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(420, 68)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(104, 21)
        Me.cmdSelTodos.TabIndex = 5
        Me.cmdSelTodos.Text = "Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.CheckOnClick = True
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(12, 12)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(393, 454)
        Me.List1.TabIndex = 4
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.fraImporta)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame6)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame5)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame4)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage2.Controls.Add(Me.lblBenef1)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(533, 469)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Histórico/Composição Valores"
        '
        'fraImporta
        '
        Me.fraImporta.BackColor = System.Drawing.SystemColors.Control
        Me.fraImporta.Controls.Add(Me.cmdImporta)
        Me.fraImporta.Controls.Add(Me.Label5)
        Me.fraImporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraImporta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraImporta.Location = New System.Drawing.Point(12, 420)
        Me.fraImporta.Name = "fraImporta"
        Me.fraImporta.Size = New System.Drawing.Size(517, 45)
        Me.fraImporta.TabIndex = 39
        Me.fraImporta.TabStop = False
        '
        'cmdImporta
        '
        Me.cmdImporta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImporta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImporta.Location = New System.Drawing.Point(12, 15)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(181, 21)
        Me.cmdImporta.TabIndex = 40
        Me.cmdImporta.Text = "Importa Histórico de Descontos"
        Me.cmdImporta.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(208, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(297, 17)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Rotina de importação dos Históricos de Descontos."
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cmdHistMovimento)
        Me.Frame6.Controls.Add(Me.lblHistDesc)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(12, 372)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(517, 45)
        Me.Frame6.TabIndex = 31
        Me.Frame6.TabStop = False
        '
        'cmdHistMovimento
        '
        Me.cmdHistMovimento.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistMovimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistMovimento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistMovimento.HelpContextID = 502200
        Me.cmdHistMovimento.Location = New System.Drawing.Point(12, 15)
        Me.cmdHistMovimento.Name = "cmdHistMovimento"
        Me.cmdHistMovimento.Size = New System.Drawing.Size(181, 22)
        Me.cmdHistMovimento.TabIndex = 32
        Me.cmdHistMovimento.Text = "&Histórico de Descontos"
        Me.cmdHistMovimento.UseVisualStyleBackColor = False
        '
        'lblHistDesc
        '
        Me.lblHistDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblHistDesc.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblHistDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistDesc.ForeColor = System.Drawing.Color.Blue
        Me.lblHistDesc.Location = New System.Drawing.Point(208, 13)
        Me.lblHistDesc.Name = "lblHistDesc"
        Me.lblHistDesc.Size = New System.Drawing.Size(297, 28)
        Me.lblHistDesc.TabIndex = 34
        Me.lblHistDesc.Text = "Rotina de edição e consulta dos valores de cada beneficiário."
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.cmdGeraBenef)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(12, 324)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(517, 45)
        Me.Frame5.TabIndex = 29
        Me.Frame5.TabStop = False
        '
        'cmdGeraBenef
        '
        Me.cmdGeraBenef.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGeraBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGeraBenef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGeraBenef.Location = New System.Drawing.Point(12, 16)
        Me.cmdGeraBenef.Name = "cmdGeraBenef"
        Me.cmdGeraBenef.Size = New System.Drawing.Size(181, 21)
        Me.cmdGeraBenef.TabIndex = 30
        Me.cmdGeraBenef.Text = "Decomposição do Benefício"
        Me.cmdGeraBenef.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(208, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(305, 29)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Rotina de decomposição dos valores da rubrica de desconto do benefício conforme a " & _
            "participação de cada beneficiário."
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmdHistFornecedor)
        Me.Frame4.Controls.Add(Me.lblHistFornecedor)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 80)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(517, 45)
        Me.Frame4.TabIndex = 24
        Me.Frame4.TabStop = False
        '
        'cmdHistFornecedor
        '
        Me.cmdHistFornecedor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistFornecedor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistFornecedor.HelpContextID = 502200
        Me.cmdHistFornecedor.Location = New System.Drawing.Point(8, 15)
        Me.cmdHistFornecedor.Name = "cmdHistFornecedor"
        Me.cmdHistFornecedor.Size = New System.Drawing.Size(133, 22)
        Me.cmdHistFornecedor.TabIndex = 25
        Me.cmdHistFornecedor.Text = "&Histórico de Fornecedor"
        Me.cmdHistFornecedor.UseVisualStyleBackColor = False
        '
        'lblHistFornecedor
        '
        Me.lblHistFornecedor.BackColor = System.Drawing.SystemColors.Control
        Me.lblHistFornecedor.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblHistFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistFornecedor.ForeColor = System.Drawing.Color.Blue
        Me.lblHistFornecedor.Location = New System.Drawing.Point(145, 20)
        Me.lblHistFornecedor.Name = "lblHistFornecedor"
        Me.lblHistFornecedor.Size = New System.Drawing.Size(364, 17)
        Me.lblHistFornecedor.TabIndex = 26
        Me.lblHistFornecedor.Text = "Rotina de vinculação do benefício ao fornecedor/prestador do benefício."
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmdHistRubrica)
        Me.Frame3.Controls.Add(Me.lblHistRub)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 32)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(517, 45)
        Me.Frame3.TabIndex = 21
        Me.Frame3.TabStop = False
        '
        'cmdHistRubrica
        '
        Me.cmdHistRubrica.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistRubrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistRubrica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistRubrica.HelpContextID = 502200
        Me.cmdHistRubrica.Location = New System.Drawing.Point(8, 15)
        Me.cmdHistRubrica.Name = "cmdHistRubrica"
        Me.cmdHistRubrica.Size = New System.Drawing.Size(133, 22)
        Me.cmdHistRubrica.TabIndex = 22
        Me.cmdHistRubrica.Text = "&Histórico de Rubricas"
        Me.cmdHistRubrica.UseVisualStyleBackColor = False
        '
        'lblHistRub
        '
        Me.lblHistRub.BackColor = System.Drawing.SystemColors.Control
        Me.lblHistRub.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblHistRub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistRub.ForeColor = System.Drawing.Color.Blue
        Me.lblHistRub.Location = New System.Drawing.Point(144, 20)
        Me.lblHistRub.Name = "lblHistRub"
        Me.lblHistRub.Size = New System.Drawing.Size(368, 17)
        Me.lblHistRub.TabIndex = 23
        Me.lblHistRub.Text = "Rotina de vinculação do benefício à rubrica de desconto do colaborador."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdGerPlanoHist)
        Me.Frame1.Controls.Add(Me.txeCompet)
        Me.Frame1.Controls.Add(Me.lblGerPlanoHistorico)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 128)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(517, 89)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Geração Planos Históricos"
        '
        'cmdGerPlanoHist
        '
        Me.cmdGerPlanoHist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGerPlanoHist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGerPlanoHist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGerPlanoHist.Location = New System.Drawing.Point(8, 60)
        Me.cmdGerPlanoHist.Name = "cmdGerPlanoHist"
        Me.cmdGerPlanoHist.Size = New System.Drawing.Size(89, 21)
        Me.cmdGerPlanoHist.TabIndex = 18
        Me.cmdGerPlanoHist.Text = "Geração"
        Me.cmdGerPlanoHist.UseVisualStyleBackColor = False
        '
        'txeCompet
        '
        Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet.HidePromptOnLeave = True
        Me.txeCompet.Location = New System.Drawing.Point(16, 32)
        Me.txeCompet.Mask = "####\/##"
        Me.txeCompet.Name = "txeCompet"
        Me.txeCompet.ResetOnPrompt = False
        Me.txeCompet.ResetOnSpace = False
        Me.txeCompet.Size = New System.Drawing.Size(73, 20)
        Me.txeCompet.TabIndex = 19
        Me.txeCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblGerPlanoHistorico
        '
        Me.lblGerPlanoHistorico.BackColor = System.Drawing.SystemColors.Control
        Me.lblGerPlanoHistorico.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblGerPlanoHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGerPlanoHistorico.ForeColor = System.Drawing.Color.Blue
        Me.lblGerPlanoHistorico.Location = New System.Drawing.Point(108, 16)
        Me.lblGerPlanoHistorico.Name = "lblGerPlanoHistorico"
        Me.lblGerPlanoHistorico.Size = New System.Drawing.Size(397, 67)
        Me.lblGerPlanoHistorico.TabIndex = 27
        Me.lblGerPlanoHistorico.Text = resources.GetString("lblGerPlanoHistorico.Text")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(14, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Competência"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.List2)
        Me.Frame2.Controls.Add(Me.cmdEditaPlanoHist)
        Me.Frame2.Controls.Add(Me.txeCompetEd)
        Me.Frame2.Controls.Add(Me.lblEditaPlaHistoricos)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 220)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(517, 101)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Edição Planos Históricos"
        '
        'List2
        '
        Me.List2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2.Location = New System.Drawing.Point(12, 20)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(89, 69)
        Me.List2.TabIndex = 35
        '
        'cmdEditaPlanoHist
        '
        Me.cmdEditaPlanoHist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditaPlanoHist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditaPlanoHist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditaPlanoHist.Location = New System.Drawing.Point(104, 68)
        Me.cmdEditaPlanoHist.Name = "cmdEditaPlanoHist"
        Me.cmdEditaPlanoHist.Size = New System.Drawing.Size(89, 21)
        Me.cmdEditaPlanoHist.TabIndex = 14
        Me.cmdEditaPlanoHist.Text = "Edição"
        Me.cmdEditaPlanoHist.UseVisualStyleBackColor = False
        '
        'txeCompetEd
        '
        Me.txeCompetEd.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompetEd.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompetEd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompetEd.HidePromptOnLeave = True
        Me.txeCompetEd.Location = New System.Drawing.Point(112, 36)
        Me.txeCompetEd.Mask = "####\/##"
        Me.txeCompetEd.Name = "txeCompetEd"
        Me.txeCompetEd.ResetOnPrompt = False
        Me.txeCompetEd.ResetOnSpace = False
        Me.txeCompetEd.Size = New System.Drawing.Size(73, 20)
        Me.txeCompetEd.TabIndex = 15
        Me.txeCompetEd.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblEditaPlaHistoricos
        '
        Me.lblEditaPlaHistoricos.BackColor = System.Drawing.SystemColors.Control
        Me.lblEditaPlaHistoricos.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblEditaPlaHistoricos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditaPlaHistoricos.ForeColor = System.Drawing.Color.Blue
        Me.lblEditaPlaHistoricos.Location = New System.Drawing.Point(208, 76)
        Me.lblEditaPlaHistoricos.Name = "lblEditaPlaHistoricos"
        Me.lblEditaPlaHistoricos.Size = New System.Drawing.Size(304, 17)
        Me.lblEditaPlaHistoricos.TabIndex = 28
        Me.lblEditaPlaHistoricos.Text = "Rotina de edição dos planos e faixas históricos do benefício."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(112, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Competência"
        '
        'lblBenef1
        '
        Me.lblBenef1.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenef1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblBenef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenef1.ForeColor = System.Drawing.Color.Blue
        Me.lblBenef1.Location = New System.Drawing.Point(12, 12)
        Me.lblBenef1.Name = "lblBenef1"
        Me.lblBenef1.Size = New System.Drawing.Size(517, 17)
        Me.lblBenef1.TabIndex = 36
        '
        'f77BenefCadGuiaNovo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(557, 596)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 20100000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(163, 23)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77BenefCadGuiaNovo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.fraImporta.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Frame7 As VBLibrary.VB6Frame
    Public WithEvents chkBeneficiosAtivos As VBLibrary.VB6CheckBox
    Public WithEvents cmdPlanos As VBLibrary.VB6CommandButton
    Public WithEvents TVBenef As VBLibrary.VB6TreeView
    Public WithEvents lblBenef As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Frame8 As VBLibrary.VB6Frame
    Public WithEvents chkCargosAtivos As VBLibrary.VB6CheckBox
    Public WithEvents cmdProcessa As VBLibrary.VB6CommandButton
    Public WithEvents cmdImprVinc As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarcaTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents List1 As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents fraImporta As VBLibrary.VB6Frame
    Public WithEvents cmdImporta As VBLibrary.VB6CommandButton
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents cmdHistMovimento As VBLibrary.VB6CommandButton
    Public WithEvents lblHistDesc As VBLibrary.VB6Label
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents cmdGeraBenef As VBLibrary.VB6CommandButton
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents cmdHistFornecedor As VBLibrary.VB6CommandButton
    Public WithEvents lblHistFornecedor As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents cmdHistRubrica As VBLibrary.VB6CommandButton
    Public WithEvents lblHistRub As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cmdGerPlanoHist As VBLibrary.VB6CommandButton
    Public WithEvents txeCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents lblGerPlanoHistorico As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents List2 As VBLibrary.VB6ListBox
    Public WithEvents cmdEditaPlanoHist As VBLibrary.VB6CommandButton
    Public WithEvents txeCompetEd As VBLibrary.VB6MaskEdBox
    Public WithEvents lblEditaPlaHistoricos As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblBenef1 As VBLibrary.VB6Label
End Class
