' Prints a benefit and position report for the current benefit company and position company. The
' toolbar handler sends the IMPRIME key to sImprime, which logs on with the stored connection,
' builds a selection formula, picks one of two report files by opRel and runs the report.
' Form_Load recreates Report1, sets its preview and decides whether the single-benefit filter can
' be chosen.
Imports CRRelMgr80
Imports VBLibrary 

Partial Friend Class f77BenefCargoImprime
Inherits VB6Form


    Dim Report1 As New CRGerenciadorRelatorios

      Private Sub sImprime()

  On Error GoTo Trata_Erro

  Dim Codigo As String = ""
  Dim err1 As Short

  MousePointer = vbHourglass

  'inicializa o relatório do Report1
  Report1.LogOnServer(CR_oRegConexao.FonteDados, _
                             CR_oRegConexao.UserID, _
                             CR_oRegConexao.UserPWD)
  ' With P_EmpBenef "01" and P_EmpCargo "02", Codigo becomes {BENEFICIO.bnfCodEmpresa} = '01' AND
  ' {BNF_BENEFICIO_CARGO.bcrCodEmpCargo} = '02'.
  Codigo = "{BENEFICIO.bnfCodEmpresa} = '" & _
           P_EmpBenef & "'"


  Codigo = Codigo & " AND {BNF_BENEFICIO_CARGO.bcrCodEmpCargo} = '" & _
           P_EmpCargo & "'"

  'verifica selecao pela FORMULA acionando as condicoes
  'inclui o criterio de selecao selecionado
  If optOpc(1).Value = True Then


    ' This filter is reachable only when optOpc(1) is enabled, which Form_Load allows only for a
    ' non-empty B_BEN.P_besCodigo.
    Codigo = Codigo & " AND {BENEFICIO.bnfCodBeneficio} = '" & _
        B_BEN.P_besCodigo & "'"


  End If

  Report1.SelectionFormula = Codigo
  Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'")
  ' opRel(0) is opRel_000, the checked-by-default "Cargos por Benefícios".
  If opRel(0).Value = True Then
    Report1.ReportFileName = CR_f76MontaNomeExterno("rbcrbn")
  Else
    Report1.ReportFileName = CR_f76MontaNomeExterno("rbbncr")
  End If

  ' A False result reports the manager's own code and message, while runtime errors go to
  ' Trata_Erro instead.
  If Report1.Action = False Then
     err1 = oErr.CR_ExibeErros(Report1.CodErro, _
                                Report1.MsgErro, _
                                vbCritical, _
                                "Impressão")
  End If

Trata_Erro_Fim:

  MousePointer = vbDefault

  Exit Sub

Trata_Erro:

  err1 = oErr.CR_ExibeErros(Err.Number, _
                              Err.Description, _
                              vbCritical, _
                              "Impressão")

  ' Resuming here restores the default pointer on the error path too.
  Resume Trata_Erro_Fim

End Sub

Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
  
  On Error GoTo Trata_Erro

  Dim err1 As Short

  MousePointer = vbHourglass

  Select Case button.Key

    Case "SAI"
      VB6Methods.Unload6(Me)
      ' Exiting here skips Trata_Erro_Fim, so the pointer is not reset on unload.
      Exit Sub

    Case "IMPRIME"
      sImprime()

  End Select

Trata_Erro_Fim:

  MousePointer = vbDefault
  Exit Sub

Trata_Erro:

  err1 = oErr.CR_ExibeErros(Err.Number, _
                              Err.Description, _
                              vbCritical, _
                              "Operação")

  Resume Trata_Erro_Fim

End Sub

  Private Sub Form_Load() Handles Me.Load

    setaHelpContextID(Me)

  CR_s76CenterForm(Me)

  Report1 = New CRGerenciadorRelatorios

  CR_s77SetRPreviewDim(Report1, "Benefícios")
  
  CRTBAR1.CR_MostraTitulo( _
    HSIS.MostraTituloTBar)

  CRTBAR1.CR_SetBarra("0000001")
 If B_BEN.P_besCodigo = "" Then
      optOpc(1).Enabled = False
       
  End If

  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

    On Error Resume Next

  End Sub


End Class
