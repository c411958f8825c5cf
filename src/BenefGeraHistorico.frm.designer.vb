<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76BenefGeraHistorico
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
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
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label12 As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents cmdCancela As VBLibrary.VB6CommandButton
	Public WithEvents cmdOK As VBLibrary.VB6CommandButton
	Public WithEvents txPontos As VBLibrary.VB6TextBox
	Public WithEvents txeDtOcorr As VBLibrary.VB6MaskEdBox
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76BenefGeraHistorico))
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.lblTitulo = New VBLibrary.VB6Label()
		Me.Label12 = New VBLibrary.VB6Label()
		Me.cmdCancela = New VBLibrary.VB6CommandButton()
		Me.cmdOK = New VBLibrary.VB6CommandButton()
		Me.txPontos = New VBLibrary.VB6TextBox()
		Me.txeDtOcorr = New VBLibrary.VB6MaskEdBox()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.SuspendLayout()
		Me.Picture1.BackColor = System.Drawing.Color.White
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.Picture1.Controls.Add(Me.lblTitulo)
		Me.Picture1.Controls.Add(Me.Label12)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(234, 45)
		Me.Picture1.TabIndex = 6
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(57, 13)
		Me.lblTitulo.TabIndex = 7
		Me.lblTitulo.Text = "Histórico"
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(16, 24)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(166, 13)
		Me.Label12.TabIndex = 8
		Me.Label12.Text = "Dados para geração do Histórico."
		Me.cmdCancela.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancela.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancela.Location = New System.Drawing.Point(148, 132)
		Me.cmdCancela.Name = "cmdCancela"
		Me.cmdCancela.Size = New System.Drawing.Size(73, 22)
		Me.cmdCancela.TabIndex = 5
		Me.cmdCancela.Text = "Ca&ncela"
		Me.cmdCancela.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(69, 132)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(73, 22)
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = "&Continua"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.txPontos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txPontos.Location = New System.Drawing.Point(139, 96)
		Me.txPontos.MaxLength = 4
		Me.txPontos.Multiline = True
		Me.txPontos.Name = "txPontos"
		Me.txPontos.Size = New System.Drawing.Size(61, 19)
		Me.txPontos.TabIndex = 2
		Me.txPontos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txeDtOcorr.AllowPromptAsInput = False
		Me.txeDtOcorr.ClipMode = VBLibrary.MSMask.ClipModeConstants.ExcludeLiterals
		Me.txeDtOcorr.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDtOcorr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDtOcorr.HidePromptOnLeave = True
		Me.txeDtOcorr.Location = New System.Drawing.Point(119, 68)
		Me.txeDtOcorr.Mask = "##/##/####"
		Me.txeDtOcorr.Name = "txeDtOcorr"
		Me.txeDtOcorr.ResetOnPrompt = False
		Me.txeDtOcorr.ResetOnSpace = False
		Me.txeDtOcorr.Size = New System.Drawing.Size(81, 20)
		Me.txeDtOcorr.TabIndex = 0
		Me.txeDtOcorr.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(21, 99)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(115, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Nro. de Pontos usados"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(17, 71)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(100, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Data da Ocorrência"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
		Me.ClientSize = New System.Drawing.Size(234, 169)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.cmdCancela)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.txPontos)
		Me.Controls.Add(Me.txeDtOcorr)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.HelpContextID = 20202000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(670, 116)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76BenefGeraHistorico"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Gera Histórico de Benefício"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
