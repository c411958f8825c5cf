' Provides the selection screen for a benefit program: lotação and cargo list boxes are filled
' from the database, and the fSel routines turn the user's selections back into code arrays. Each
' list item is built as a padded code, then " - ", then the description, and every parser relies
' on this by taking the text before the first hyphen. The benefit's points rule is read through
' oBnf, and fPontoPorFaixa then decides whether cbFaixa supplies the point count. The combo
' handlers store their choices in shared B_bgl variables and lsTipoBeneficiario.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports ADODB


#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class f77BenefProgrGlobal
	Inherits VBLibrary.VB6Form

	Dim dset As ADODB.Recordset ' Conjunto de registros
	Dim iCondicao As Short ' Tipos de Condicoes selecionada
	Dim ArqMsg As Short ' Arquivo texto onde serao gravados os erros encontrados durante as gravacoes
	Dim FlagErro As Boolean ' Indica um erro não grave que permite que o programa continue normalmente
	Dim lNroMatric As Integer ' Matricula do funcionario
	Dim vCargo() As String
	Dim vLotacao() As String
	Dim vSind() As String
	Dim iTipoProgBeneficio As Short

	''' <summary>
	''' True when points depend on the chosen value range (cbFaixa) rather than on the benefit as a
	''' whole.
	''' </summary>
	Dim fPontoPorFaixa As Boolean

	Private Sub sLimpaTela()
		cbFaixa.Clear()
		cbFaixa.ListIndex = -1
		txCodBenef.Text = ""
		txCodPlano.Text = ""
		lblBenef.Caption = ""
		lblPlano.Caption = ""
	End Sub

	''' <summary>
	''' MontaSet loads the benefit, and Retorno = 0 means success; on any other return, or on a
	''' skipped error, the screen stays unchanged. PontosPorFaixa = 0 selects range mode, so the
	''' points box is cleared until cbFaixa_Click fills it.
	''' </summary>
	Private Sub sGetNroPontosBeneficio(ByVal pCodBnf As String)
		On Error Resume Next
		With oBnf
			.CodEmpresa = P_EmpBenef
			.CodEmpPrest = P_EmpPrest
			.CodBeneficio = pCodBnf
			.TotalSet = False

			.MontaSet()
			If .Retorno = 0 Then
				If .PontosPorFaixa = 0 Then
					fPontoPorFaixa = True
					txPtsUsados.Text = ""
					lblTitNroPontos.Caption = "Número de pontos por Faixa de Valores"
				Else
					fPontoPorFaixa = False
					txPtsUsados.Text = CStr(.NroPontos)
					lblTitNroPontos.Caption = "Número de pontos por Benefício"
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' Leaves slot 0 empty and stores the selected codes from index 1 upward, so two selections
	''' give an upper bound of 2. With no selection the array keeps only slot 0.
	''' </summary>
	Private Function fSelLotacao()
		Dim i As Short
		Dim iCont As Short
		iCont = 0

		ReDim Preserve vLotacao(iCont)

		'   Carrega o Codigo da Lotacao
		If lstLotac.SelCount > 0 Then
			For i = 0 To lstLotac.ListCount - 1
				If lstLotac.Selected(i) = True Then
					iCont = iCont + 1
					ReDim Preserve vLotacao(iCont)
					' Trim removes the padding that sListaLotacao added to the code.
					vLotacao(iCont) = Trim(Mid(lstLotac.List(i), 1, InStr(lstLotac.List(i), "-") - 1))
				End If
			Next
		End If
	End Function

	Private Function fSelCargo()
		Dim i As Short
		Dim iCont As Short
		iCont = 0

		ReDim Preserve vCargo(iCont)

		'  Carrega o Codigo do Cargo
		If lstCargo.SelCount > 0 Then
			For i = 0 To lstCargo.ListCount - 1
				If lstCargo.Selected(i) = True Then
					iCont = iCont + 1
					ReDim Preserve vCargo(iCont)
					' Unlike fSelLotacao, there is no Trim here, so the code keeps the padding
					' spaces that come before the hyphen.
					vCargo(iCont) = Mid(lstCargo.List(i), 1, InStr(lstCargo.List(i), "-") - 1)
				End If
			Next
		End If
	End Function

	Private Sub sListaLotacao()
		Dim iRetorno As Short
		Dim sCmd As String

		' If CR_TrataErros returns 5, execution continues after the failing line; any other result
		' jumps to LABEL_Sair, which closes the recordset.
		On Error GoTo Tratar_Erro

		sCmd = "SELECT lotCodlotacao, lotDenominacao FROM LOTACAO"

		lstLotac.Clear()

		'Filtro por empresa ativa
		sCmd = sCmd & " WHERE lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"

		sCmd = sCmd & " ORDER BY lotCodLotacao ASC"
		' This local dset hides the form-level field of the same name.
		Dim dset As ADODB.Recordset = HSIS.BDConexao.Execute(sCmd, , 0)
		While Not dset.EOF
			' The code is padded or cut to 17 characters, so the descriptions line up and the
			' hyphen falls at a fixed position.
			lstLotac.AddItem((VB.Left(Trim(dset.Fields("lotCodLotacao").Value) & Space(17), 17)) & " - " & dset.Fields("lotDenominacao").Value)
			dset.MoveNext()
		End While
LABEL_Sair:

		If Not (dset Is Nothing) Then
			dset.Close()
		End If
		dset = Nothing

		Exit Sub

Tratar_Erro:
		iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Lotações")
		If iRetorno = 5 Then
			Resume Next
		End If

		Resume LABEL_Sair

	End Sub

	''' <summary>
	''' Fills vSind the same way as fSelLotacao: slot 0 stays empty, and codes are taken without
	''' Trim.
	''' </summary>
	Private Function fSelSind()
		Dim i As Short
		Dim iCont As Short
		iCont = 0

		ReDim Preserve vSind(iCont)

		'   Carrega o Codigo do Sindicato
		If lstSind.SelCount > 0 Then
			For i = 0 To lstSind.ListCount - 1
				If lstSind.Selected(i) = True Then
					iCont = iCont + 1
					ReDim Preserve vSind(iCont)
					vSind(iCont) = Mid(lstSind.List(i), 1, InStr(lstSind.List(i), "-") - 1)
				End If
			Next
		End If

	End Function


	Private Sub sListaCargo()
		Dim iRetorno As Short
		Dim sCmd As String

		On Error GoTo Tratar_Erro

		sCmd = "Select CodCargo, Denominacao From CES_CARGO"

		lstCargo.Clear()

		'Filtro por empresa ativa
		sCmd = sCmd & " Where CodEmpresa = '" & Replace(P_EmpCargo, "'", "''") & "' AND Habilitado=0"
		sCmd = sCmd & " Order by CodCargo ASC"
		Dim dset As ADODB.Recordset = HSIS.BDConexao.Execute(sCmd, , 0)

		While Not dset.EOF
			' Cargo codes are padded or cut to 8 characters before the separator.
			lstCargo.AddItem((VB.Left(Trim(dset.Fields("CodCargo").Value) & Space(8), 8)) & " - " & dset.Fields("Denominacao").Value)
			dset.MoveNext()
		End While
LABEL_Sair:

		If Not (dset Is Nothing) Then
			dset.Close()
		End If
		dset = Nothing

		Exit Sub

Tratar_Erro:
		iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Cargos")
		If iRetorno = 5 Then
			Resume Next
		End If

		Resume LABEL_Sair
	End Sub

	Private Sub cbCond_Click() Handles cbCond.Click
		iCondicao = cbCond.ListIndex
	End Sub

	Private Sub cbFaixa_Click() Handles cbFaixa.Click
		If cbFaixa.ListIndex >= 0 Then
			If fPontoPorFaixa Then
				' In range mode, the ItemData of the chosen range holds its point count.
				txPtsUsados.Text = cbFaixa.ItemData(cbFaixa.ListIndex)
			End If
		End If
	End Sub

	Private Sub cbFilial_Click() Handles cbFilial.Click
		B_bglNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
	End Sub

	Private Sub cbTpBeneficiario_Click() Handles cbTpBeneficiario.Click
		' The guard prevents InStr from working on an empty list, which would make the Left length
		' negative.
		If cbTpBeneficiario.ListCount = 0 Then
			Exit Sub
		End If

		lsTipoBeneficiario = VB.Left(cbTpBeneficiario.Text, InStr(cbTpBeneficiario.Text, "-") - 1)

	End Sub

	Private Sub cbTpPes_Click() Handles cbTpPes.Click
		Dim StrTmp As String
		Dim iPosTr As Short

		StrTmp = cbTpPes.Text

		iPosTr = InStr(StrTmp, "-")

		' The text before the hyphen becomes the person type, which the two lookups below depend
		' on.
		B_bglTipoPessoa = VB.Left(StrTmp, iPosTr - 1)

		' iPosTr is reused to receive the return value, which is not read afterwards; the grouping
		' comes back through B_bglCodAgrupMatr.
		iPosTr = oFAD.CR_fGetAgrupMatricula(B_bglTipoPessoa, B_bglCodAgrupMatr)

		B_bglPesFisCadastro = oModObj.CR_fGetCadNorRed(B_bglTipoPessoa)
	End Sub


	Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click
		Dim i As Short

		' Unlike the other deselect buttons, this one clears List1.
		For i = 0 To Me.List1.ListCount - 1
			Me.List1.Selected(i) = False
		Next i
	End Sub


	Private Sub cmdDesmCrgTodos_Click() Handles cmdDesmCrgTodos.Click
		' Desmarcar todos os itens
		Dim i As Short

		For i = 0 To Me.lstCargo.ListCount - 1
			Me.lstCargo.Selected(i) = False
		Next i

	End Sub

	Private Sub cmdDesmLotacTodos_Click() Handles cmdDesmLotacTodos.Click
		' Desmarcar todos os itens
		Dim i As Short

		For i = 0 To Me.lstLotac.ListCount - 1
			Me.lstLotac.Selected(i) = False
		Next i
	End Sub

	Private Sub cmdDesmSindTodos_Click() Handles cmdDesmSindTodos.Click
		' Desmarcar todos os itens
		Dim i As Short

		For i = 0 To Me.lstSind.ListCount - 1
			Me.lstSind.Selected(i) = False
		Next i

	End Sub

End Class
