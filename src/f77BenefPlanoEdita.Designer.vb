Imports VBLibrary

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77BenefPlanoEdita
	Inherits VB6Form

#Region " Windows Form Designer generated code "
	
	'UPGRADE_NOTE: Dispose foi atualizado para limpar os recursos do componente. Anteriormente: Overloads Overrides Sub Dispose() Foi adicionado o atributo 'System.Diagnostics.DebuggerNonUserCodeAttribute.'
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'REMOVER OU COMENTAR ESTE PROCEDIMENTO PARA QUE O VB OPERE COM ELE
	' O Windows Form Designer pode ser usado para modificar este formulário
	' NÃO use o editor de códigos para fazer modificações
    Public opAdmLim As VB6ControlArray(Of VB6OptionButton)
    Public WithEvents Picture1 As VB6PictureBox
    Public WithEvents lblTitulo As VB6Label
    Public WithEvents Label4 As VB6Label
    Public WithEvents Frame1 As VB6Frame
    Public WithEvents opAdmLim_001 As VB6OptionButton
    Public WithEvents opAdmLim_000 As VB6OptionButton
    Public WithEvents cmdPlst As VB6CommandButton
    Public WithEvents txUnidade As VB6TextBox
    Public WithEvents txDenom As VB6TextBox
    Public WithEvents txCodPlano As VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblUnidade As VB6Label
    Public WithEvents Label3 As VB6Label
    Public WithEvents Label2 As VB6Label
    Public WithEvents Label1 As VB6Label
    Public WithEvents fraValorAdicional As VB6Frame
    Public WithEvents chkValorAdicional As VB6CheckBox
    'O seguinte procedimento é necessário para o Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BenefPlanoEdita))
        Me.Picture1 = New VB6PictureBox()
        Me.lblTitulo = New VB6Label()
        Me.Label4 = New VB6Label()
        Me.Frame1 = New VB6Frame()
        Me.opAdmLim_001 = New VB6OptionButton()
        Me.opAdmLim_000 = New VB6OptionButton()
        Me.cmdPlst = New VB6CommandButton()
        Me.txUnidade = New VB6TextBox()
        Me.txDenom = New VB6TextBox()
        Me.txCodPlano = New VB6TextBox()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.lblUnidade = New VB6Label()
        Me.Label3 = New VB6Label()
        Me.Label2 = New VB6Label()
        Me.Label1 = New VB6Label()
        Me.fraValorAdicional = New VB6Frame()
        Me.chkValorAdicional = New VB6CheckBox()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraValorAdicional.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(320, 49)
        Me.Picture1.TabIndex = 12
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(16, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(107, 13)
        Me.lblTitulo.TabIndex = 14
        Me.lblTitulo.Text = "Inclui/edita plano"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(36, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(187, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Inclui ou edita um Plano de Benefício."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opAdmLim_001)
        Me.Frame1.Controls.Add(Me.opAdmLim_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(144, 96)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(165, 37)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Administração Idade Limite"
        '
        'opAdmLim_001
        '
        Me.opAdmLim_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAdmLim_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAdmLim_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAdmLim_001.Location = New System.Drawing.Point(88, 16)
        Me.opAdmLim_001.Name = "opAdmLim_001"
        Me.opAdmLim_001.Size = New System.Drawing.Size(64, 16)
        Me.opAdmLim_001.TabIndex = 10
        Me.opAdmLim_001.TabStop = True
        Me.opAdmLim_001.Text = "Meses"
        Me.opAdmLim_001.UseVisualStyleBackColor = False
        '
        'opAdmLim_000
        '
        Me.opAdmLim_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAdmLim_000.Checked = True
        Me.opAdmLim_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAdmLim_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAdmLim_000.Location = New System.Drawing.Point(8, 16)
        Me.opAdmLim_000.Name = "opAdmLim_000"
        Me.opAdmLim_000.Size = New System.Drawing.Size(60, 16)
        Me.opAdmLim_000.TabIndex = 9
        Me.opAdmLim_000.TabStop = True
        Me.opAdmLim_000.Text = "Anos"
        Me.opAdmLim_000.UseVisualStyleBackColor = False
        '
        'cmdPlst
        '
        Me.cmdPlst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst.Location = New System.Drawing.Point(48, 199)
        Me.cmdPlst.Name = "cmdPlst"
        Me.cmdPlst.Picture = CType(resources.GetObject("cmdPlst.Picture"), System.Drawing.Image)
        Me.cmdPlst.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst.TabIndex = 6
        Me.cmdPlst.Text = "..."
        Me.cmdPlst.UseVisualStyleBackColor = False
        '
        'txUnidade
        '
        Me.txUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUnidade.Location = New System.Drawing.Point(8, 200)
        Me.txUnidade.Name = "txUnidade"
        Me.txUnidade.Size = New System.Drawing.Size(37, 20)
        Me.txUnidade.TabIndex = 5
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(8, 156)
        Me.txDenom.MaxLength = 30
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(301, 20)
        Me.txDenom.TabIndex = 1
        '
        'txCodPlano
        '
        Me.txCodPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPlano.Location = New System.Drawing.Point(8, 112)
        Me.txCodPlano.Name = "txCodPlano"
        Me.txCodPlano.Size = New System.Drawing.Size(81, 20)
        Me.txCodPlano.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(104, 100)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 13
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(320, 39)
        Me.CRTBAR1.TabIndex = 11
        '
        'lblUnidade
        '
        Me.lblUnidade.AutoSize = True
        Me.lblUnidade.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnidade.ForeColor = System.Drawing.Color.Blue
        Me.lblUnidade.Location = New System.Drawing.Point(75, 203)
        Me.lblUnidade.Name = "lblUnidade"
        Me.lblUnidade.Size = New System.Drawing.Size(21, 13)
        Me.lblUnidade.TabIndex = 7
        Me.lblUnidade.Text = "Un"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Unidade"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Denominação"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cód. do Plano"
        '
        'fraValorAdicional
        '
        Me.fraValorAdicional.BackColor = System.Drawing.SystemColors.Control
        Me.fraValorAdicional.Controls.Add(Me.chkValorAdicional)
        Me.fraValorAdicional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraValorAdicional.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraValorAdicional.Location = New System.Drawing.Point(212, 184)
        Me.fraValorAdicional.Name = "fraValorAdicional"
        Me.fraValorAdicional.Size = New System.Drawing.Size(97, 41)
        Me.fraValorAdicional.TabIndex = 16
        Me.fraValorAdicional.TabStop = False
        Me.fraValorAdicional.Text = "Valor Adicional"
        Me.ToolTip1.SetToolTip(Me.fraValorAdicional, "Valor adicional somado ao valor gerado através de percentual na rotina de reajuste" & _
        " dos planos de saúde.")
        '
        'chkValorAdicional
        '
        Me.chkValorAdicional.BackColor = System.Drawing.SystemColors.Control
        Me.chkValorAdicional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkValorAdicional.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkValorAdicional.Location = New System.Drawing.Point(40, 16)
        Me.chkValorAdicional.Name = "chkValorAdicional"
        Me.chkValorAdicional.Size = New System.Drawing.Size(17, 17)
        Me.chkValorAdicional.TabIndex = 16
        Me.chkValorAdicional.UseVisualStyleBackColor = False
        '
        'f77BenefPlanoEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(320, 231)
        Me.Controls.Add(Me.fraValorAdicional)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdPlst)
        Me.Controls.Add(Me.txUnidade)
        Me.Controls.Add(Me.txDenom)
        Me.Controls.Add(Me.txCodPlano)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lblUnidade)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 20102100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BenefPlanoEdita"
        Me.Text = "Plano de Benefício"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraValorAdicional.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 

End Class
