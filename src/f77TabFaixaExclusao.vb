''' <summary>
''' Shows the chosen table and its start date, then returns the user's deletion choice in
''' B_BEN.F_fExclTab, where 0 means cancelled; each button unloads the form.
''' </summary>
Friend Class f77TabFaixaExclusao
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
		optExcl = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optExcl_001, optExcl_000})
		Me.ObjectIsInitializing = False
	End Sub

	Private Sub cmdCancela_Click() Handles cmdCancela.Click
		B_BEN.F_fExclTab = 0
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub

	''' <summary>
	''' optExcl(0) is optExcl_001, because InitializeComponents puts that control first in the
	''' array.
	''' </summary>
	Private Sub cmdOK_Click() Handles cmdOK.Click
		' The choice goes back through B_BEN.F_fExclTab: 1 or 2 by option.
		If optExcl(0).Value Then
			B_BEN.F_fExclTab = 1
		Else
			B_BEN.F_fExclTab = 2
		End If
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Icon = CR77LibView.FMDI.Icon
		' Centres the form on screen; for example, a screen height of 600 and a form height of 200
		' give a Top of 200.
		Top = (VisualBasic6_Support.Screen6.Height - Height) / 2
		Left = (VisualBasic6_Support.Screen6.Width - Width) / 2

		' Starts at 0, the value Cancela also sets, so only Continua stores a deletion choice.
		B_BEN.F_fExclTab = 0

		txTabela.Text = f77TabFaixas.txCodTab.Text
		Label1.Caption = f77TabFaixas.txDenom.Text
		txData.Text = B_BEN.AT_dDtIniVig
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
	End Sub
End Class
