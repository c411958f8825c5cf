<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77TabFaixaExclusao
#Region "Windows Form Designer generated code "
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

	Public optExcl As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label13 As VBLibrary.VB6Label
	Public WithEvents Label14 As VBLibrary.VB6Label
	Public WithEvents optExcl_001 As VBLibrary.VB6OptionButton
	Public WithEvents optExcl_000 As VBLibrary.VB6OptionButton
	Public WithEvents cmdCancela As VBLibrary.VB6CommandButton
	Public WithEvents cmdOK As VBLibrary.VB6CommandButton
	Public WithEvents txData As VBLibrary.VB6TextBox
	Public WithEvents txTabela As VBLibrary.VB6TextBox
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77TabFaixaExclusao))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label14 = New VBLibrary.VB6Label
		Me.Label13 = New VBLibrary.VB6Label
		Me.optExcl_001 = New VBLibrary.VB6OptionButton
		Me.optExcl_000 = New VBLibrary.VB6OptionButton
		Me.cmdCancela = New VBLibrary.VB6CommandButton
		Me.cmdOK = New VBLibrary.VB6CommandButton
		Me.txData = New VBLibrary.VB6TextBox
		Me.txTabela = New VBLibrary.VB6TextBox
		Me.Label1 = New VBLibrary.VB6Label
		Me.Label2 = New VBLibrary.VB6Label
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.SuspendLayout()
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label14)
		Me.Picture1.Controls.Add(Me.Label13)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.ScaleHeight = 617.655!
		Me.Picture1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbUser
		Me.Picture1.ScaleWidth = 5266.654!
		Me.Picture1.Size = New System.Drawing.Size(363, 49)
		Me.Picture1.TabIndex = 8
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(12, 8)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(119, 13)
		Me.Label14.TabIndex = 9
		Me.Label14.Text = "Exclusão de Tabela"
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(36, 28)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(273, 13)
		Me.Label13.TabIndex = 10
		Me.Label13.Text = "Permite remover uma ocorrência (faixa) ou toda a tabela."
		Me.optExcl_001.BackColor = System.Drawing.SystemColors.Control
		Me.optExcl_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optExcl_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optExcl_001.Location = New System.Drawing.Point(8, 124)
		Me.optExcl_001.Name = "optExcl_001"
		Me.optExcl_001.Size = New System.Drawing.Size(247, 17)
		Me.optExcl_001.TabIndex = 7
		Me.optExcl_001.TabStop = True
		Me.optExcl_001.Text = "Exclui a Tabela e todas as suas ocorrências"
		Me.optExcl_001.UseVisualStyleBackColor = False
		Me.optExcl_000.BackColor = System.Drawing.SystemColors.Control
		Me.optExcl_000.Checked = True
		Me.optExcl_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optExcl_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optExcl_000.Location = New System.Drawing.Point(8, 97)
		Me.optExcl_000.Name = "optExcl_000"
		Me.optExcl_000.Size = New System.Drawing.Size(192, 17)
		Me.optExcl_000.TabIndex = 6
		Me.optExcl_000.TabStop = True
		Me.optExcl_000.Text = "Exclui somente esta ocorrência de"
		Me.optExcl_000.UseVisualStyleBackColor = False
		Me.cmdCancela.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancela.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancela.Location = New System.Drawing.Point(264, 160)
		Me.cmdCancela.Name = "cmdCancela"
		Me.cmdCancela.Size = New System.Drawing.Size(73, 22)
		Me.cmdCancela.TabIndex = 5
		Me.cmdCancela.Text = "&Cancela"
		Me.cmdCancela.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(188, 160)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(73, 22)
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = "&Continua"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.txData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txData.Location = New System.Drawing.Point(201, 96)
		Me.txData.Name = "txData"
		Me.txData.Size = New System.Drawing.Size(81, 20)
		Me.txData.TabIndex = 1
		Me.txTabela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTabela.Location = New System.Drawing.Point(49, 60)
		Me.txTabela.Name = "txTabela"
		Me.txTabela.Size = New System.Drawing.Size(69, 20)
		Me.txTabela.TabIndex = 0
		Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Blue
		Me.Label1.Location = New System.Drawing.Point(124, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(86, 13)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Nome da Tabela"
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(7, 63)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(40, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Tabela"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
		Me.ClientSize = New System.Drawing.Size(363, 202)
		Me.ControlBox = False
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.optExcl_001)
		Me.Controls.Add(Me.optExcl_000)
		Me.Controls.Add(Me.cmdCancela)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.txData)
		Me.Controls.Add(Me.txTabela)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.HelpContextID = 60106100
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(166, 97)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77TabFaixaExclusao"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Tabela de Faixas de Valores"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
