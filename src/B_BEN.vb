' Keeps project-wide public state and provides user access setup, option loading and band lookups
' for benefit plans. B_fVerificaAcesso reads the current user's privilege for each of twelve
' resource codes into B_Rec. It stores some of them in B_Priv and disables FMDI menu items and
' toolbar buttons the user may not use. B_sCarregaOpcoes turns three option values from oOpcMgr
' into flags in B_Opcoes. The three B_fGetFaixa functions run the same o76BenefPlanoValor query
' for one band of a plan and return its value, its points, or a text with the value.
Option Strict Off
Option Explicit On

Imports CR77Lib
Imports CR77Comum
Imports CR77Dados
Imports VBLibrary
Imports VB = Microsoft.VisualBasic

Module B_BEN
	
	''' <summary>
	''' Option source read by B_sCarregaOpcoes. If it is Nothing there, every read fails silently
	''' and the flags fall into their non-"0" branches.
	''' </summary>
	Public oOpcMgr As CROpcMgr80.CRGerenciadorOpcoes
	
	Public P_bnfCodigo As String = ""
	Public P_bnfCodPrest As String = ""
	Public P_bnfDenominacao As String = ""
	Public P_bnfNomeParam As String = ""
	Public P_bnfTpBeneficiario As String = ""
	Public P_BnfAlt As TD_BnfIndiv
	Public P_bnfIdInicio As Short
	Public P_bnfLimite As Short
	''' <summary>
	''' Filled by B_fVerificaAcesso and keeps its privilege values after B_Rec is erased at the end
	''' of that function.
	''' </summary>
	Public B_Priv As TD_Privilegio
	''' <summary>
	''' Exists only while B_fVerificaAcesso runs: that function sizes it and erases it on exit, so
	''' no other code can rely on its contents.
	''' </summary>
	Public B_Rec() As TD_Recurso
	Public B_Opcoes As TD_OpcaoModulo
	Public P_bnfCodInt As Short
	Public P_bnfNroPontos As Short
	Public P_bnfPontosPorFaixa As Short
	
	Public P_besCodigo As String = ""
	Public P_besDenominacao As String = ""
	Public P_besCodPrest As String = ""
	Public P_besNomePrest As String = ""
	Public P_besCompetencia As Integer
	Public P_besCodTabela As String = ""
	Public P_besCompetEdita As String = ""
	
	Public P_plnCodigo As String = ""
	Public P_plnDenom As String = ""
	Public P_plnTpBeneficiario As String = ""
	Public P_plnNroFaixa As Short
	
	Public P_opcNomePessoa As String = ""
	Public P_opcCodAgrupMatr As String = ""
	Public P_opcCodPessoa As Integer
	Public P_opcSitPessoa As String = ""
	Public P_opcNroFilial As Short
	Public P_opcMatricula As Integer
	Public P_opcAnoBase As String = ""
	Public P_opcNomeBenef As String = ""
	Public P_opcNroBeneficiario As Short
	Public P_opcTipoBeneficiario As String = ""
	Public P_opcDescrTpBenef As String = ""
	
	Public P_bhiGeraHist As Short
	Public P_bhiCodBenef As String = ""
	Public P_bhiCodPlano As String = ""
	Public P_bhiNroBenef As Short
	Public P_bhiDataOcorr As Object
	Public P_bhiTipoOcorr As Short
	Public P_bhiNroPontos As Short
	Public P_bhiNroPtsUsados As Short
	
	Public B_apbCodPessoa As Integer
	Public B_apbNroBeneficiario As Short
	Public B_apbModoOper As Short
	Public B_apbMatricula As String = ""
	Public B_apbNomeColab As String = ""
	Public B_apbNomeBeneficiario As String = ""
	Public B_apbTipoBeneficiario As String = ""
	Public B_apbAlterou As Boolean
	Public B_Beneficio As TD_ProgBenef
	Public P_ModoOperacao As Short
	Public P_CodRetorno As Boolean
	
	Public P_UsrPrivInd As String = ""
	
	Public B_prbCodPessoa As Integer
	Public B_iTipoResumo As Short
	Public B_sTitResumo As String = ""
	
	Public B_bglCodPessoa As Integer
	Public B_bglNroFilial As Short
	Public B_bglMatricula As Integer
	Public B_bglPesFisJur As Short
	Public B_bglPesFisCadastro As Short
	Public B_bglNomePessoa As String = ""
	Public B_bglCodAgrupMatr As String = ""
	Public B_bglTipoPessoa As String = ""
	
	Public bPlanoAberto As Boolean
	Public BNF_E() As TD_BenefHdr
	Public BFX_E() As TD_BnfFaixas
	
	Public VtBnfr() As TD_Beneficiarios
	
	Public F_sPLCodTab As String = ""
	Public F_sNomeTabela As String = ""
	Public F_dPLDataIni As Object
	Public F_dPLDataFim As Object
	Public F_dPLVigencia As Object
	Public F_sPLOrdem As String = ""
	Public F_sMatriz As String = ""
	Public AT_dDtIniVig As Object
	Public AT_dDtFimVig As Object
	Public F_sCodTab As String = ""
	Public F_sEmpTabela As String = ""
	Public F_fExclTab As Short
	
	''' <summary>
	''' Returns True when the checks finish or when HSIS.UsrNivel is 0; a level of 0 returns early
	''' without disabling any menu. Returns False when the first resource lookup reports 2 or when
	''' any error is raised.
	''' </summary>
	Function B_fVerificaAcesso() As Boolean
		Dim usrCadBenef As Boolean
		On Error GoTo TrataErro
		Dim lIdxRec As Short
		Dim oRec As New CRSegMgr80.RecursoSistema
		
		B_fVerificaAcesso = True
		If HSIS.UsrNivel = 0 Then GoTo ExitRoutine
		
		' ReDim(12) makes 13 slots, but only 0 to 11 are used. Each starts at
		' HSIS.UsrPrivilegioNivel, so a resource the lookup does not return keeps the user's
		' general level.
		ReDim B_Rec(12)
		For lIdxRec = 0 To 11
			B_Rec(lIdxRec).Privilegio = HSIS.UsrPrivilegioNivel
		Next 
		VB6Methods.DoEvents6()
		
		B_Rec(0).CodRecurso = "CADASTRO"
		B_Rec(1).CodRecurso = "BENEF"
		B_Rec(2).CodRecurso = "BNFPLANO"
		B_Rec(3).CodRecurso = "BNFINDIV"
		B_Rec(4).CodRecurso = "OPCINDIV"
		B_Rec(5).CodRecurso = "PRGGLOB"
		B_Rec(6).CodRecurso = "ALTPROG"
		B_Rec(7).CodRecurso = "OPCOES"
		B_Rec(8).CodRecurso = "RELAT"
		B_Rec(9).CodRecurso = "BNRESFIN"
		B_Rec(10).CodRecurso = "RELESP"
		B_Rec(11).CodRecurso = "TABFXBENEF"
		
		With oRec
			.NroModulo = HSIS.NroModulo
			.CodUsuario = HSIS.UsrNome
			.CustomID = HSIS.CustomID
			' BuscaRecurso and BuscaProximo walk the user's resource rows. Retorno 0 means a row
			' was read, and any other value ends the loop; ItemIDs not in the list are ignored.
			.BuscaRecurso(6)
			If .Retorno = 2 Then
				B_fVerificaAcesso = False
				GoTo ExitRoutine
			End If
			Do While .Retorno = 0
				Select Case .ItemID
					Case "CADASTRO"
						B_Rec(0).Privilegio = .PrivilegioIndividual
					Case "BENEF"
						B_Rec(1).Privilegio = .PrivilegioIndividual
					Case "BNFPLANO"
						B_Rec(2).Privilegio = .PrivilegioIndividual
					Case "BNFINDIV"
						B_Rec(3).Privilegio = .PrivilegioIndividual
					Case "OPCINDIV"
						B_Rec(4).Privilegio = .PrivilegioIndividual
					Case "PRGGLOB"
						B_Rec(5).Privilegio = .PrivilegioIndividual
					Case "ALTPROG"
						B_Rec(6).Privilegio = .PrivilegioIndividual
					Case "OPCOES"
						B_Rec(7).Privilegio = .PrivilegioIndividual
					Case "RELAT"
						B_Rec(8).Privilegio = .PrivilegioIndividual
					Case "BNRESFIN"
						B_Rec(9).Privilegio = .PrivilegioIndividual
					Case "RELESP"
						B_Rec(10).Privilegio = .PrivilegioIndividual
					Case "TABFXBENEF"
						B_Rec(11).Privilegio = .PrivilegioIndividual
				End Select
				.BuscaProximo(6)
				VB6Methods.DoEvents6()
			Loop 
		End With
		
		' The entries are handled in index order, and that order matters. usrCadBenef is set by
		' CADASTRO, BNFINDIV and RELAT and then gates the entries that follow each one. For
		' example, if CADASTRO fails the check, BENEF only disables its button and B_Priv.CadBenef
		' stays unset.
		For lIdxRec = 0 To 11
			Select Case B_Rec(lIdxRec).CodRecurso
				Case "CADASTRO"
					If Not CR_f76ChecaUsrPriv(B_Rec(lIdxRec).Privilegio, crCrUpDeOK, 1) Then
						FMDI.mnuCadastros.Enabled = False
						CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BENEF").Enabled = False
						usrCadBenef = False
					Else
						usrCadBenef = True
					End If
				Case "BENEF"
					If usrCadBenef Then
						B_Priv.CadBenef = B_Rec(lIdxRec).Privilegio
						If Not CR_f76ChecaUsrPriv(B_Priv.CadBenef, crCrUpDeOK, 1) Then
							FMDI.mnuCadOpc(0).Enabled = False
							CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BENEF").Enabled = False
						End If
					Else
						CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BENEF").Enabled = False
					End If
				Case "BNFPLANO"
					B_Priv.PlanBenef = B_Rec(lIdxRec).Privilegio
				' TABFXBENEF is at index 11, after RELAT has overwritten usrCadBenef. So it tests
				' the CADASTRO privilege in B_Rec(0) directly instead of using the flag.
				Case "TABFXBENEF"
					If CR_f76ChecaUsrPriv(B_Rec(0).Privilegio, crCrUpDeOK, 1) Then
						B_Priv.TabFxBen = B_Rec(lIdxRec).Privilegio
						If Not CR_f76ChecaUsrPriv(B_Priv.TabFxBen, crCrUpDeOK, 1) Then
							FMDI.mnuCadOpc(2).Enabled = False
						End If
					End If
				Case "BNFINDIV"
					If Not CR_f76ChecaUsrPriv(B_Rec(lIdxRec).Privilegio, crCrUpDeOK, 1) Then
						FMDI.mnuIndiv.Enabled = False
						CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BNFOPCIND").Enabled = False
						usrCadBenef = False
					Else
						usrCadBenef = True
					End If
				Case "OPCINDIV"
					If usrCadBenef Then
						B_Priv.OpcIndiv = B_Rec(lIdxRec).Privilegio
						If Not CR_f76ChecaUsrPriv(B_Priv.OpcIndiv, crCrUpDeOK, 1) Then
							FMDI.mnuIndOpc(0).Enabled = False
							CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BNFOPCIND").Enabled = False
						End If
					Else
						CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BNFOPCIND").Enabled = False
					End If
				Case "PRGGLOB"
					If usrCadBenef Then
						B_Priv.ProgGbl = B_Rec(lIdxRec).Privilegio
						If Not CR_f76ChecaUsrPriv(B_Priv.ProgGbl, crCrUpDeOK, 1) Then
							FMDI.mnuIndOpc(2).Enabled = False
						End If
					End If
				Case "ALTPROG"
					If usrCadBenef Then
						B_Priv.AltProg = B_Rec(lIdxRec).Privilegio
						If Not CR_f76ChecaUsrPriv(B_Priv.AltProg, crCrUpDeOK, 1) Then
							FMDI.mnuIndOpc(3).Enabled = False
						End If
					End If
				Case "OPCOES"
					If Not CR_f76ChecaUsrPriv(B_Rec(lIdxRec).Privilegio, crCrUpDeOK, 1) Then
						FMDI.mnuOpcoes.Enabled = False
					End If
				Case "RELAT"
					If Not CR_f76ChecaUsrPriv(B_Rec(lIdxRec).Privilegio, crCrUpDeOK, 1) Then
						FMDI.mnuRelat.Enabled = False
						usrCadBenef = False
					Else
						usrCadBenef = True
					End If
				Case "BNRESFIN"
					If usrCadBenef Then
						' The two report entries are tested against crCrUpDe, not the crCrUpDeOK
						' used by the other entries.
						If Not CR_f76ChecaUsrPriv(B_Rec(lIdxRec).Privilegio, crCrUpDe, 1) Then
							FMDI.mnuRelOpc(0).Enabled = False
						End If
					End If
				Case "RELESP"
					If usrCadBenef Then
						If Not CR_f76ChecaUsrPriv(B_Rec(lIdxRec).Privilegio, crCrUpDe, 1) Then
							FMDI.mnuRelOpc(2).Enabled = False
						End If
					End If
			End Select
			VB6Methods.DoEvents6()
		Next 
		
		B_fVerificaAcesso = True
ExitRoutine: 
		oRec = Nothing
		' Both the normal path and the error path reach this line, so B_Rec is released either
		' way.
		VB6ArrayMethods.Erase6(B_Rec, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
		Exit Function
TrataErro: 
		' lIdxRec just receives the return of CR_ExibeErros; the value is not used afterwards.
		lIdxRec = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Verificação de Acesso", 0)
		B_fVerificaAcesso = False
		Resume ExitRoutine
	End Function
	
	''' <summary>
	''' Reads options 0, 1 and 2 in that order. Under Resume Next, a failed read leaves vValor at
	''' its previous value, and the following If still runs on it.
	''' </summary>
	Sub B_sCarregaOpcoes()
		On Error Resume Next
		Dim vValor As String = ""
		
		With oOpcMgr
			'Lista os Beneficiários por Cargo
			B_Opcoes.BenefPorCargo = False
			vValor = .CR_GetValorOpcao(0)
			' Only the exact text "0" clears the flag; an empty or any other value sets it.
			If vValor = "0" Then
				B_Opcoes.BenefPorCargo = False
			Else
				B_Opcoes.BenefPorCargo = True
			End If
			'Edita Pontos do Beneficiário
			B_Opcoes.EditaPontos = True
			vValor = .CR_GetValorOpcao(1)
			If vValor = "0" Then
				B_Opcoes.EditaPontos = False
			Else
				B_Opcoes.EditaPontos = True
			End If
			'Gera Histórico do Beneficiário
			B_Opcoes.GeraHistorico = True
			vValor = .CR_GetValorOpcao(2)
			' This mapping is the reverse of the two above: "0" turns GeraHistorico on, and any
			' other value, including an empty one, turns it off.
			If vValor = "0" Then
				B_Opcoes.GeraHistorico = True
			Else
				B_Opcoes.GeraHistorico = False
			End If
		End With
	End Sub
	
	''' <summary>
	''' With pNroFax 3 and a stored value, the result is "Faixa: 3-Valor: " followed by VALOR
	''' formatted with five decimals. If the row is not found, the result is never assigned and is
	''' Nothing. The error path returns "" instead, so callers see two different empty results.
	''' </summary>
	Function B_fGetStringFaixaVlr(ByVal pCdBnf As String, ByVal pCdPln As String, ByVal pTpBenef As String, ByVal pNroFax As Short) As String
		On Error GoTo TrataErro
		Dim oBenefValor As New o76BenefPlanoValor
		Dim iNumFaixa As Short
		
		oBenefValor.BD = HSIS.BDConexao
		oBenefValor.TipoBanco = HSIS.BDClasse
		iNumFaixa = pNroFax
		' A band number of 0 is read as band 1; any other number, negatives included, is passed
		' through unchanged.
		If iNumFaixa = 0 Then iNumFaixa = 1
		With oBenefValor
			.CodEmpresa = P_EmpBenef
			.CodBeneficio = pCdBnf
			.CodPlano = pCdPln
			.TipoBeneficiario = pTpBenef
			.NroFaixa = iNumFaixa
			' Looks up the row by company, benefit, plan, beneficiary type and band; Retorno 0
			' means it was found.
			.MontaSet(2)
			If .Retorno = 0 Then 
				B_fGetStringFaixaVlr = "Faixa: " & iNumFaixa & "-" & "Valor: " & VB6Methods.Format6(.VALOR, "#,##0.00000", 0, 0)
			End If
		End With
		
ExitRoutine: 
		Exit Function
TrataErro: 
		B_fGetStringFaixaVlr = ""
		Resume ExitRoutine
	End Function
	
	''' <summary>
	''' Runs the same lookup as B_fGetStringFaixaVlr and returns VALOR. A missing row or an error
	''' returns 0, the same as a band whose stored value is zero.
	''' </summary>
	Function B_fGetFaixaValor(ByVal pCdBnf As String, ByVal pCdPln As String, ByVal pTpBenef As String, ByVal pNroFax As Short) As Double
		On Error GoTo TrataErro
		Dim oBenefValor As New o76BenefPlanoValor
		Dim iNumFaixa As Short
		
		oBenefValor.BD = HSIS.BDConexao
		oBenefValor.TipoBanco = HSIS.BDClasse
		iNumFaixa = pNroFax
		If iNumFaixa = 0 Then iNumFaixa = 1
		With oBenefValor
			.CodEmpresa = P_EmpBenef
			.CodBeneficio = pCdBnf
			.CodPlano = pCdPln
			.TipoBeneficiario = pTpBenef
			.NroFaixa = iNumFaixa
			.MontaSet(2)
			If .Retorno = 0 Then 
				B_fGetFaixaValor = .VALOR
			End If
		End With
		
ExitRoutine: 
		Exit Function
TrataErro: 
		B_fGetFaixaValor = 0#
		Resume ExitRoutine
	End Function
	
	''' <summary>
	''' Runs the same lookup and returns NroPontos. It returns 0 when the row is missing or an error
	''' is raised, so a zero result does not tell those cases apart from a band with zero points.
	''' </summary>
	Function B_fGetFaixaPontos(ByVal pCdBnf As String, ByVal pCdPln As String, ByVal pTpBenef As String, ByVal pNroFax As Short) As Short
		On Error GoTo TrataErro
		Dim oBenefPlanVlr As New o76BenefPlanoValor
		Dim iNumFaixa As Short
		
		oBenefPlanVlr.BD = HSIS.BDConexao
		oBenefPlanVlr.TipoBanco = HSIS.BDClasse
		iNumFaixa = pNroFax
		If iNumFaixa = 0 Then iNumFaixa = 1
		With oBenefPlanVlr
			.CodEmpresa = P_EmpBenef
			.CodBeneficio = pCdBnf
			.CodPlano = pCdPln
			.TipoBeneficiario = pTpBenef
			.NroFaixa = iNumFaixa
			.MontaSet(2)
			If .Retorno = 0 Then 
				B_fGetFaixaPontos = .NroPontos
			End If
		End With
		
ExitRoutine: 
		Exit Function
TrataErro: 
		B_fGetFaixaPontos = 0
		Resume ExitRoutine
	End Function
End Module
