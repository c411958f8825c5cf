<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77InfoSessao
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents txInfo As VBLibrary.VB6TextBox
	Public WithEvents cmdOK As VBLibrary.VB6CommandButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.txInfo = New VBLibrary.VB6TextBox()
		Me.cmdOK = New VBLibrary.VB6CommandButton()
		Me.SuspendLayout()
		'
		'txInfo
		'
		Me.txInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txInfo.Location = New System.Drawing.Point(8, 8)
		Me.txInfo.Multiline = True
		Me.txInfo.Name = "txInfo"
		Me.txInfo.ReadOnly = True
		Me.txInfo.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txInfo.Size = New System.Drawing.Size(424, 185)
		Me.txInfo.TabIndex = 1
		Me.txInfo.TabStop = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(359, 201)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(73, 23)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'f77InfoSessao
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(440, 232)
		Me.Controls.Add(Me.txInfo)
		Me.Controls.Add(Me.cmdOK)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77InfoSessao"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Informações da Sessão"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
