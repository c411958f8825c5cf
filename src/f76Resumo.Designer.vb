<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Resumo
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents cbFonte As VBLibrary.VB6ComboBox
	Public WithEvents txMsg As VBLibrary.VB6TextBox
	Public WithEvents cmdImprime As VBLibrary.VB6CommandButton
	Public WithEvents cmdOK As VBLibrary.VB6CommandButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Resumo))
		Me.cbFonte = New VBLibrary.VB6ComboBox()
		Me.txMsg = New VBLibrary.VB6TextBox()
		Me.cmdImprime = New VBLibrary.VB6CommandButton()
		Me.cmdOK = New VBLibrary.VB6CommandButton()
		Me.SuspendLayout()
		'
		'cbFonte
		'
		Me.cbFonte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFonte.Location = New System.Drawing.Point(4, 8)
		Me.cbFonte.Name = "cbFonte"
		Me.cbFonte.Size = New System.Drawing.Size(280, 21)
		Me.cbFonte.Sorted = True
		Me.cbFonte.TabIndex = 3
		Me.cbFonte.Text = "cbFonte"
		'
		'txMsg
		'
		Me.txMsg.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMsg.Location = New System.Drawing.Point(4, 36)
		Me.txMsg.Multiline = True
		Me.txMsg.Name = "txMsg"
		Me.txMsg.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbBoth
		Me.txMsg.Size = New System.Drawing.Size(673, 221)
		Me.txMsg.TabIndex = 2
		Me.txMsg.WordWrap = False
		'
		'cmdImprime
		'
		Me.cmdImprime.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImprime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdImprime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdImprime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImprime.Location = New System.Drawing.Point(608, 272)
		Me.cmdImprime.Name = "cmdImprime"
		Me.cmdImprime.Size = New System.Drawing.Size(69, 21)
		Me.cmdImprime.TabIndex = 1
		Me.cmdImprime.Text = "&Imprime"
		Me.cmdImprime.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(532, 272)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(73, 21)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "&Sai"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'f76Resumo
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ClientSize = New System.Drawing.Size(683, 304)
		Me.Controls.Add(Me.cbFonte)
		Me.Controls.Add(Me.txMsg)
		Me.Controls.Add(Me.cmdImprime)
		Me.Controls.Add(Me.cmdOK)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(56, 79)
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76Resumo"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Resumo do Processo"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
