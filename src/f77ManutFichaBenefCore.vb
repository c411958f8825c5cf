' Designer partial of a form built on VB6Form: the constructor runs InitializeComponents, which
' creates the designer controls and then groups individual option and command buttons into indexed
' control arrays. Dispose releases the component container before the base form. It also holds the
' form's working state in person-related fields and in mask and format strings.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77ManutFichaBenefCore
	Inherits VBLibrary.VB6Form

	'Exigido pelo Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' These arrays stay Nothing until InitializeComponents assigns them after InitializeComponent.
	''' </summary>
	Public OpTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optESTpInscCo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	''' <summary>
	''' Index order follows the initializer, not the suffix: cmdPlist(0) is cmdPlist_001, and
	''' optESTpInsc(0) is optESTpInsc_001.
	''' </summary>
	Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public optESTpInsc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton

	Private oFBn As New o77FichaFinDetBenef
	Private oFBnCR As New o77FichaFinDetBnCoRe
	Private oOpcInd As New oBenefOpcPessoa
	
	Dim lsUsrPrivInd As String = ""
	
	Dim dtInicio As Object
	Dim DtFinal As Object
	
	Dim cbeCodPessoa As Integer
	Dim cbeNomePessoa As String = ""
	Dim cbeNroFilial As Short
	Dim cbeCodAgrupMatr As String = ""
	Dim cbeMatricula As Integer
	Dim cbeSitPessoa As String = ""
	
	Dim cgcmask As String = ""
	Dim CPFmask As String = ""
	Dim CGCFormat As String = ""
	Dim CPFFormat As String = ""
	
	Dim iIdIncluiRE As Boolean
	Dim iIdIncluiCO As Boolean

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		OpTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OpTipo_000, OpTipo_001})
		optESTpInscCo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optESTpInscCo_000, optESTpInscCo_001})
		cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_001, cmdPlist_000})
		optESTpInsc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optESTpInsc_001, optESTpInsc_000})
		MyBase.ObjectIsInitializing = False
	End Sub

	'Descartar substituições de formulário para limpar a lista de componentes.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Finally block runs the base Dispose even if disposing the container throws.
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	
End Class
