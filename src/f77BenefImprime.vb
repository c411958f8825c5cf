' Prints the benefits report from a small form. The toolbar's IMPRIME button calls sImprime, which
' logs the report manager onto the data source, builds a selection formula, sets the company-name
' formula and report file, and runs the report. The SAI button unloads the form. Form_Load centres
' the form, replaces the report manager and sets its preview, and configures the toolbar. Errors
' in sImprime and in the toolbar handler go to the shared error display, then reset the mouse
' pointer.
Imports VBLibrary.VBRUN
Imports CRLib80.CRLib
Imports CRToolBar80
Imports CRAudit80.CRAuditoria
Imports CRCustom80
Imports CRCalUnv80

Friend Class f77BenefImprime
  Inherits VBLibrary.VB6Form

  Private CGCFormat As String = ""
  Private cgcmask As String = ""
  Private CeiFormat As String = ""
  Private CEImask As String = ""
  Private CPFFormat As String = ""
  Private CPFmask As String = ""
  Private InscrEstFormat As String = ""
  Private InscrEstmask As String = ""
  Private InscrMunFormat As String = ""
  Private InscrMunmask As String = ""


  ''' <summary>
  ''' Created here and created again in Form_Load, so printing always uses the instance made at
  ''' load.
  ''' </summary>
  Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    Me.ObjectIsInitializing = True
    InitializeComponent()
    optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001})
    Me.ObjectIsInitializing = False
  End Sub

  Private Sub sImprime()
    On Error GoTo ErrorHandler

    Dim selFormula As String = ""

    MousePointer = MousePointerConstants.vbHourglass

    Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)


    ' Every filter value is wrapped in single quotes as a string literal in the report's formula
    ' syntax.
    selFormula = "{BENEFICIO.bnfCodEmpresa} = '" & CR77Lib.P_EmpBenef & "'"
    selFormula = selFormula & " AND {PRESTADOR_BENEFICIO.prsCodEmpresa} = '" & CR77Lib.P_EmpPrest & "'"
    ' The second option narrows the report to the current benefit code; Form_Load disables it when
    ' that code is empty.
    If optOpc(1).Value = True Then selFormula = selFormula & " AND {BENEFICIO.bnfCodBeneficio} = '" & B_BEN.P_besCodigo & "'"

    ' A checked box (value 1) keeps only rows whose bnfHabilitado is 0 or null.
    If chkBeneficiosAtivos.Value = 1 Then
      selFormula = selFormula & " AND ({BENEFICIO.bnfHabilitado} = 0 OR IsNull({BENEFICIO.bnfHabilitado}))"
    End If

    Report1.SelectionFormula = selFormula
    Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)

    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rbbees", False, 0)

    ' A False result reports the manager's own error code and message rather than raising an
    ' error.
    If Not Report1.Action(1) Then
      If CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0) = 7 Then
      End If
    End If

ExitHandler:
    MousePointer = MousePointerConstants.vbDefault
    Exit Sub

ErrorHandler:
    If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0) = 7 Then
    End If
    Resume ExitHandler
  End Sub

  Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

    On Error GoTo CRTBAR1_Clicado_Err

    Me.MousePointer = MousePointerConstants.vbHourglass

    With button
      Select Case .Key
        Case "SAI"
          VBLibrary.VB6Methods.Unload6(Me)
          ' Returns straight after unloading, so the exit label's pointer reset is not run.
          Exit Sub
        Case "IMPRIME"
          Call sImprime()
      End Select
    End With

CRTBAR1_Clicado_Exit:
    Me.MousePointer = MousePointerConstants.vbDefault
    Exit Sub

CRTBAR1_Clicado_Err:
    If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0) = 7 Then
    End If
    Resume CRTBAR1_Clicado_Exit

  End Sub
  Private Sub Form_Load() Handles MyBase.Load
    CR77Lib.setaHelpContextID(Me)

    CR77LibView.CR_s76CenterForm(Me)

    Report1 = New CRRelMgr80.CRGerenciadorRelatorios
    CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Benefícios")

    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("0000001")

    If B_BEN.P_besCodigo = "" Then
      optOpc(1).Enabled = False
    End If

  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

  End Sub

End Class
