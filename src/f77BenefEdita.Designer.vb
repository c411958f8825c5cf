<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BenefEdita
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents chkAssistMedica As VBLibrary.VB6CheckBox
	Public WithEvents chkDesabilitado As VBLibrary.VB6CheckBox
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents OptPontos_001 As VBLibrary.VB6OptionButton
    Public WithEvents OptPontos_000 As VBLibrary.VB6OptionButton
    Public OptPontos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents txNroPontos As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist As VBLibrary.VB6CommandButton
    Public WithEvents txCodBenef As VBLibrary.VB6TextBox
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents txCodPrest As VBLibrary.VB6TextBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lblPrest As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents frmAssistMedCAP As VBLibrary.VB6Frame
    Public WithEvents txCodTabela As VBLibrary.VB6TextBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefEdita))
        Me.chkAssistMedica = New VBLibrary.VB6CheckBox
        Me.chkDesabilitado = New VBLibrary.VB6CheckBox
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.OptPontos_001 = New VBLibrary.VB6OptionButton
        Me.OptPontos_000 = New VBLibrary.VB6OptionButton
        Me.txNroPontos = New VBLibrary.VB6TextBox
        Me.cmdPlist = New VBLibrary.VB6CommandButton
        Me.txCodBenef = New VBLibrary.VB6TextBox
        Me.txDenom = New VBLibrary.VB6TextBox
        Me.txCodPrest = New VBLibrary.VB6TextBox
        Me.Label2 = New VBLibrary.VB6Label
        Me.lblPrest = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.frmAssistMedCAP = New VBLibrary.VB6Frame
        Me.txCodTabela = New VBLibrary.VB6TextBox
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frmAssistMedCAP.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAssistMedica
        '
        Me.chkAssistMedica.BackColor = System.Drawing.SystemColors.Control
        Me.chkAssistMedica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAssistMedica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAssistMedica.Location = New System.Drawing.Point(12, 182)
        Me.chkAssistMedica.Name = "chkAssistMedica"
        Me.chkAssistMedica.Size = New System.Drawing.Size(370, 17)
        Me.chkAssistMedica.TabIndex = 17
        Me.chkAssistMedica.Text = "Identificação de Benefício de Assistência Médica Utilizado pela DIRF"
        Me.ToolTip1.SetToolTip(Me.chkAssistMedica, "Identifica o benefício de assistência médica descontado do colaborador, identifica" & _
                "ção utilizada pela DIRF para a geração da paticipação por beneficiário.")
        Me.chkAssistMedica.UseVisualStyleBackColor = False
        '
        'chkDesabilitado
        '
        Me.chkDesabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitado.Location = New System.Drawing.Point(260, 92)
        Me.chkDesabilitado.Name = "chkDesabilitado"
        Me.chkDesabilitado.Size = New System.Drawing.Size(133, 17)
        Me.chkDesabilitado.TabIndex = 16
        Me.chkDesabilitado.Text = "Benefício Desabilitado"
        Me.chkDesabilitado.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(360, 140)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 19
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(397, 39)
        Me.CRTBAR1.TabIndex = 15
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(397, 49)
        Me.Picture1.TabIndex = 12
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
        Me.lblTitulo.Size = New System.Drawing.Size(123, 13)
        Me.lblTitulo.TabIndex = 14
        Me.lblTitulo.Text = "Benefícios Flexíveis"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Permite incluir ou alterar um Benefício."
        '
        'OptPontos_001
        '
        Me.OptPontos_001.BackColor = System.Drawing.SystemColors.Control
        Me.OptPontos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPontos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPontos_001.Location = New System.Drawing.Point(12, 224)
        Me.OptPontos_001.Name = "OptPontos_001"
        Me.OptPontos_001.Size = New System.Drawing.Size(338, 16)
        Me.OptPontos_001.TabIndex = 11
        Me.OptPontos_001.TabStop = True
        Me.OptPontos_001.Text = "Número de pontos associado ao Benefício"
        Me.OptPontos_001.UseVisualStyleBackColor = False
        '
        'OptPontos_000
        '
        Me.OptPontos_000.BackColor = System.Drawing.SystemColors.Control
        Me.OptPontos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPontos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPontos_000.Location = New System.Drawing.Point(12, 204)
        Me.OptPontos_000.Name = "OptPontos_000"
        Me.OptPontos_000.Size = New System.Drawing.Size(350, 16)
        Me.OptPontos_000.TabIndex = 10
        Me.OptPontos_000.TabStop = True
        Me.OptPontos_000.Text = "Número de pontos associado às Faixas de Valores dos Planos"
        Me.OptPontos_000.UseVisualStyleBackColor = False
        '
        'txNroPontos
        '
        Me.txNroPontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroPontos.Location = New System.Drawing.Point(136, 244)
        Me.txNroPontos.Name = "txNroPontos"
        Me.txNroPontos.Size = New System.Drawing.Size(49, 20)
        Me.txNroPontos.TabIndex = 3
        Me.txNroPontos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPlist
        '
        Me.cmdPlist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist.Location = New System.Drawing.Point(88, 155)
        Me.cmdPlist.Name = "cmdPlist"
        Me.cmdPlist.Picture = CType(resources.GetObject("cmdPlist.Picture"), System.Drawing.Image)
        Me.cmdPlist.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist.TabIndex = 2
        Me.cmdPlist.Text = "..."
        Me.cmdPlist.UseVisualStyleBackColor = False
        '
        'txCodBenef
        '
        Me.txCodBenef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodBenef.Location = New System.Drawing.Point(12, 116)
        Me.txCodBenef.MaxLength = 8
        Me.txCodBenef.Name = "txCodBenef"
        Me.txCodBenef.Size = New System.Drawing.Size(97, 20)
        Me.txCodBenef.TabIndex = 0
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(120, 116)
        Me.txDenom.MaxLength = 30
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(257, 20)
        Me.txDenom.TabIndex = 1
        '
        'txCodPrest
        '
        Me.txCodPrest.Enabled = False
        Me.txCodPrest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPrest.HelpContextID = 501000
        Me.txCodPrest.Location = New System.Drawing.Point(12, 156)
        Me.txCodPrest.Name = "txCodPrest"
        Me.txCodPrest.Size = New System.Drawing.Size(73, 20)
        Me.txCodPrest.TabIndex = 4
        Me.txCodPrest.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(38, 247)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Número de Pontos"
        '
        'lblPrest
        '
        Me.lblPrest.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrest.ForeColor = System.Drawing.Color.Blue
        Me.lblPrest.Location = New System.Drawing.Point(116, 158)
        Me.lblPrest.Name = "lblPrest"
        Me.lblPrest.Size = New System.Drawing.Size(257, 16)
        Me.lblPrest.TabIndex = 8
        Me.lblPrest.Text = "Prest"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(117, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Denominação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Cód. Benefício"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Fornecedor"
        '
        'frmAssistMedCAP
        '
        Me.frmAssistMedCAP.BackColor = System.Drawing.SystemColors.Control
        Me.frmAssistMedCAP.Controls.Add(Me.txCodTabela)
        Me.frmAssistMedCAP.Controls.Add(Me.Label5)
        Me.frmAssistMedCAP.Controls.Add(Me.Label4)
        Me.frmAssistMedCAP.Enabled = False
        Me.frmAssistMedCAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmAssistMedCAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmAssistMedCAP.Location = New System.Drawing.Point(8, 270)
        Me.frmAssistMedCAP.Name = "frmAssistMedCAP"
        Me.frmAssistMedCAP.Size = New System.Drawing.Size(381, 169)
        Me.frmAssistMedCAP.TabIndex = 20
        Me.frmAssistMedCAP.TabStop = False
        Me.frmAssistMedCAP.Text = "Situações Especiais"
        '
        'txCodTabela
        '
        Me.txCodTabela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodTabela.Location = New System.Drawing.Point(208, 140)
        Me.txCodTabela.MaxLength = 15
        Me.txCodTabela.Name = "txCodTabela"
        Me.txCodTabela.Size = New System.Drawing.Size(161, 20)
        Me.txCodTabela.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(36, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(166, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "(Idêntico à função CalcBenefício)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(369, 117)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'f77BenefEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(397, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.frmAssistMedCAP)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.chkAssistMedica)
        Me.Controls.Add(Me.chkDesabilitado)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.OptPontos_001)
        Me.Controls.Add(Me.OptPontos_000)
        Me.Controls.Add(Me.txNroPontos)
        Me.Controls.Add(Me.cmdPlist)
        Me.Controls.Add(Me.txCodBenef)
        Me.Controls.Add(Me.txDenom)
        Me.Controls.Add(Me.txCodPrest)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblPrest)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 20101000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(135, 71)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BenefEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Benefícios"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frmAssistMedCAP.ResumeLayout(False)
        Me.frmAssistMedCAP.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
