Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports CRCfgMgr80
Imports CRCustom80
Imports CREmpMgr80
Imports CRErro80
Imports CRLib80
Imports CRLgnMgr80
Imports CRProg80
Imports CRRegMgr80
Imports CRResMgr80
Imports CRSegMgr80
Imports CRSelFilial80
Imports CRSelMat80
Imports CRSql80
Imports DadosBeneficioToolsVBL
Partial Class f77BenefProgrGlobal
    Inherits VBLibrary.VB6Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Field initializers below run before this body, so the benefit, scheduled-change and union
    ''' objects exist before any control is built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOperacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOperacao_000, optOperacao_001})
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_002, cmdPList_001, cmdPList_003, cmdPList_000})
        optQuem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optQuem_000, optQuem_001})
        opOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opOrdem_001, opOrdem_000})
        Me.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even when disposing the components container
        ' throws.
        Try
            ' components stays Nothing when no designer components were added; on a finalizer call
            ' (disposing False) only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Set in InitializeComponents from an array literal whose order differs from the name
    ''' suffixes: cmdPList_002 comes first and cmdPList_000 last.
    ''' </summary>
    Public optOperacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optQuem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Built the same way, with opOrdem_001 placed ahead of opOrdem_000.
    ''' </summary>
    Public opOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' InitializeComponent must assign these controls before InitializeComponents builds the arrays
    ''' from them, because the arrays take the references held at that moment.
    ''' </summary>
    Public WithEvents cmdPList_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
    Public WithEvents optQuem_000 As VBLibrary.VB6OptionButton
    Public WithEvents optQuem_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOperacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOperacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents opOrdem_001 As VBLibrary.VB6OptionButton
    Public WithEvents opOrdem_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPList_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
#End Region

#Region "Code Migrated from: Benef/f77BenefProgrGlobal.frm"
    ''' <summary>
    ''' Created once for each form instance and kept for the form's lifetime.
    ''' </summary>
    Dim oPlnVlr As New o76BenefPlanoValor
    Dim oPrgAlt As New o76BenefAltProgramada
    Dim oBnf As New o76Beneficios

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so comparing or concatenating it before the
    ''' first assignment needs no Nothing check.
    ''' </summary>
    Dim lsCodAgrupMat As String = ""
    Dim sNomeColab As String = ""

    ''' <summary>
    ''' Like the other string fields here, it starts empty rather than Nothing.
    ''' </summary>
    Dim sMens As String = ""
    Dim lsUsrPrivInd As String = ""
    Dim lsTipoBeneficiario As String = ""

    ''' <summary>
    ''' Created together with the form, like the benefit objects above, so it exists before any form
    ''' method runs.
    ''' </summary>
    Dim oSind As New oSindicato

#End Region

End Class
