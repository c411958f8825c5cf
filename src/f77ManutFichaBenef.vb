''' <summary>
''' Keeps the benefit entries of a chosen person's financial record in FICHAFINANC_DETALHE_BENEF,
''' through a grid and a set of edit fields driven by toolbar buttons. Choosing a person in CRMATR1
''' stores that person in the P_opc* globals and refills the grid through oFBn.MontaSet/LeProximo.
''' Clicking a grid row copies the row into the edit fields, and SALVA or EXCLUI write the fields
''' back through oFBn. The flag fLoading is shared state: code raises it while it fills fields, so
''' the Change handlers, OpTipo_Click and sMostraGrid skip their work. dtInicio and DtFinal are
''' built from the reference year and bound the payment dates both for the grid and for the
''' latest-payroll lookup on insert.
''' </summary>
Friend Class f77ManutFichaBenef
	Inherits VBLibrary.VB6Form


	''' <summary>
	''' Raised while code fills fields or the grid. Change handlers, OpTipo_Click and sMostraGrid
	''' return or skip work while it is True, so each path that raises it must lower it again.
	''' </summary>
	Private fLoading As Boolean

	''' <summary>
	''' Business object with two uses: it lists records (MontaSet, then LeProximo until Retorno is
	''' non-zero) and it saves or deletes the single record described by its properties. Its
	''' connection, database class and CustomID are set in Form_Load.
	''' </summary>
	Private oFBn As New AdmBen.o77FichaFinDetBenef
	''' <summary>
	''' Used here only to look up each grid row's benefit name through GetNome and NomeBeneficio.
	''' </summary>
	Private oOpcInd As New AdmBen.oBenefOpcPessoa
	''' <summary>
	''' Privilege string taken from B_Priv in Form_Load and checked before insert, edit, save and
	''' delete.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	''' <summary>
	''' Object-typed so it can hold "" or a "dd/mm/yyyy" text: 1 January of the reference year here,
	''' 31 December in DtFinal, e.g. year 2015 gives "01/01/2015" and "31/12/2015". Until txeAnoRef
	''' loses focus or an insert runs with chkBuscaUltFolha checked, both stay unset and sMostraGrid
	''' passes them on as they are.
	''' </summary>
	Private dtInicio As Object
	Private DtFinal As Object

	''' <summary>
	''' Recordset reused by INCLUI and SALVA for their header queries.
	''' </summary>
	Private dsethea As ADODB.Recordset

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPickList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPickList_005, cmdPickList_004, cmdPickList_003, cmdPickList_002, cmdPickList_001, cmdPickList_000})
		OpTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OpTipo_001, OpTipo_000})
		Me.ObjectIsInitializing = False
	End Sub

    ''' <summary>
    ''' Scans dependent rows from competence 201401 on. Where the stored CPF contains "/" or a run
    ''' of eleven zeros, it replaces the value with the dependent's CPF from CR_fBuscaCPFDependente,
    ''' using one parameterized UPDATE per row keyed on the row's full key. On error the handler
    ''' reports it and closes the recordset if it is open. Rows already updated before the error
    ''' keep their new value.
    ''' </summary>
    Public Sub VerificaCPFDependentes()

        Dim CaracPoint As Short

        Dim lsSql As String = ""
        Dim lsCPFDep As String = ""
        Dim dseVarredura As ADODB.Recordset
        Dim cmdAtualiza As ADODB.Command

        On Error GoTo ERRO_VerificaCPFDependentes


        lsSql = "SELECT FICHAFINANC_DETALHE_BENEF.* "
        lsSql = lsSql & " FROM FICHAFINANC_DETALHE_BENEF"
        lsSql = lsSql & " WHERE finNroDependente <> 0"
        ' Competence is a yyyymm integer, so this selects January 2014 onward; the order groups
        ' rows by competence, secondary payroll, dependent and rubric.
        lsSql = lsSql & " AND finDataCompet >= 201401"
        lsSql = lsSql & " ORDER BY finDataCompet, finTipoFolhaSecund, finNroDependente, finCodigoRubrica"


        dseVarredura = HSIS.BDConexao.Execute(lsSql, , 0)

        Do Until dseVarredura.EOF

            ' Null CPFs are skipped, so a null is never filled in; only a present but malformed
            ' value is rewritten.
            If Not IsDBNull(dseVarredura.Fields("finBenefCPF").Value) Then
                ' InStr is 1-based and returns 0 when the text is absent. For example
                ' "12345678/0001" finds "/" at 9, and "00000000000" finds the zero run at 1; both
                ' rewrite the row. An 11-digit CPF with neither pattern keeps CaracPoint at 0 and
                ' is left alone.
                CaracPoint = InStr(CStr(dseVarredura.Fields("finBenefCPF").Value), "/")
                If CaracPoint = 0 Then
                    CaracPoint = InStr(CStr(dseVarredura.Fields("finBenefCPF").Value), StrDup(11, "0"))
                End If

                If CaracPoint > 0 Then
                    ' The CPF comes from the person code plus the dependent number. If it comes
                    ' back empty, "" & keeps it a string, and fParamTexto still gives it size 1.
                    lsCPFDep = CR77Lib.oModObj.CR_fBuscaCPFDependente(dseVarredura.Fields("finCodPessoa").Value, dseVarredura.Fields("finNroDependente").Value)

                    ' The three "?" markers are filled in the order finBenefCPF, finTipoFolha,
                    ' finTipoFolhaSecund, so the Append calls below must keep that order. The
                    ' numeric key parts are written into the text directly.
                    lsSql = "UPDATE FICHAFINANC_DETALHE_BENEF SET "
                    lsSql = lsSql & "finBenefCPF = ?"


                    lsSql = lsSql & " WHERE "
                    lsSql = lsSql & " finCodPessoa = " & dseVarredura.Fields("finCodPessoa").Value
                    lsSql = lsSql & " AND finNroDependente = " & dseVarredura.Fields("finNroDependente").Value
                    lsSql = lsSql & " AND finTipoFolha = ?"
                    lsSql = lsSql & " AND finTipoFolhaSecund = ?"
                    lsSql = lsSql & " AND finDataCompet = " & dseVarredura.Fields("finDataCompet").Value
                    ' The start-of-validity date is written in the syntax CR_FormatData produces
                    ' for the database class in HSIS.BDClasse.
                    lsSql = lsSql & " AND finDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(dseVarredura.Fields("finDtInicVigencia").Value, HSIS.BDClasse)
                    lsSql = lsSql & " AND finCaracFolha = " & dseVarredura.Fields("finCaracFolha").Value
                    lsSql = lsSql & " AND finCodigoRubrica = " & dseVarredura.Fields("finCodigoRubrica").Value


                    ' A new Command is built for each matching row and bound to the shared
                    ' connection, so each update runs on its own.
                    cmdAtualiza = New ADODB.Command
                    With cmdAtualiza
                        .ActiveConnection = HSIS.BDConexao
                        .CommandType = ADODB.CommandTypeEnum.adCmdText
                        .CommandText = lsSql
                        .Parameters.Append(fParamTexto(cmdAtualiza, "finBenefCPF", "" & lsCPFDep))
                        .Parameters.Append(fParamTexto(cmdAtualiza, "finTipoFolha", "" & dseVarredura.Fields("finTipoFolha").Value))
                        .Parameters.Append(fParamTexto(cmdAtualiza, "finTipoFolhaSecund", "" & dseVarredura.Fields("finTipoFolhaSecund").Value))
                        .Execute(, , -1)
                    End With

                End If

            End If


            dseVarredura.MoveNext()
        Loop
        dseVarredura.Close()

        Exit Sub

ERRO_VerificaCPFDependentes:

        CaracPoint = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: VerificaCPFDependentes")
        ' State 1 is ADO's adStateOpen, so the recordset is closed only when the error happened
        ' after it opened.
        If Not dseVarredura Is Nothing AndAlso dseVarredura.State = 1 Then dseVarredura.Close()


    End Sub

    ''' <summary>
    ''' Builds an input adVarChar parameter whose size is the value's length, floored at 1 so an
    ''' empty value still gets a valid size. For example "12345678901" gives size 11 and "" gives
    ''' size 1.
    ''' </summary>
    Private Function fParamTexto(ByVal cmd As ADODB.Command, ByVal sNome As String, ByVal sValor As String) As ADODB.Parameter
        Return cmd.CreateParameter(sNome, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sValor)), sValor)
    End Function


    ''' <summary>
    ''' Deletes, in one statement, every benefit detail row whose finValorMonetario is 0 and whose
    ''' competence is 201401 or later. Errors are only reported.
    ''' </summary>
    Public Sub ExcluiParticipacoesZeradas()


        Dim lsSql As String = ""

        On Error GoTo ERRO_ExcluiParticipacoesZeradas

        lsSql = "DELETE FROM FICHAFINANC_DETALHE_BENEF "
        lsSql = lsSql & " WHERE finValorMonetario = 0"
        lsSql = lsSql & " AND finDataCompet >= 201401"

        HSIS.BDConexao.Execute(lsSql, , -1)


        Exit Sub

ERRO_ExcluiParticipacoesZeradas:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiParticipacoesZeradas")

    End Sub

	''' <summary>
	''' Sets up the shared picklist PL1 for the pressed button and opens it. The chosen code and
	''' name come back in PL1_Change under the same Indice.
	''' </summary>
	Private Sub cmdPickList_Click(ByRef Index As Short)

		Dim sSql As String = ""

		' Failures while setting up or opening PL1 don't stop the handler. The hourglass set next
		' is reset in PL1_Change or PL1_TrapError.
		On Error Resume Next

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		With PL1
			.DBClasse = HSIS.BDClasse
			.DBConexao = HSIS.BDConexao
			.Tipo = CRPLst80.crEnumTipoPickList.CR_LISTDB
			' The index travels with the picklist so PL1_Change knows which pair of fields to
			' fill.
			.Indice = Index
		End With
		Select Case Index
			Case 0 'Benefícios
				' The benefit list is filtered by supplier, so a supplier must be chosen first;
				' otherwise the pointer is reset, a message is shown and nothing opens.
				If TxFornecedor.Text = "" Then
					MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
					VBLibrary.VB6Methods.MsgBox6("Informe o Fornecedor do Benefício", MsgBoxStyle.Critical, "Critica")
					Exit Sub
				Else
					With PL1
						.Titulo = "Benefícios"
						.Campo1 = "bnfCodBeneficio"
						.Campo2 = "bnfDenominacao"
						' Sql holds a table name followed by its filter, not a full statement. The
						' supplier text has its quotes doubled so it can sit inside the literal.
						sSql = "BENEFICIO WHERE bnfCodEmpresa='" & P_EmpBenef & "'"
						sSql = sSql & " AND bnfCodPrestador = '" & Replace(TxFornecedor.Text, "'", "''") & "'"
						' Only benefits with bnfHabilitado 0 or null are listed.
						sSql = sSql & " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
						.Sql = sSql
						.SqlOrdCod = "bnfCodbeneficio ASC"
						.SqlOrdAlfa = "bnfDenominacao ASC"
					End With
				End If

			Case 1 'Fornecedores
				With PL1
					.Tipo = CRPLst80.crEnumTipoPickList.CR_LISTDB
					.Titulo = "Prestadores de Benefícios"
					.Campo1 = "prsCodPrestador"
					.Campo2 = "prsRazaoSocial"
					.Sql = "PRESTADOR_BENEFICIO WHERE prsCodEmpresa='" & P_EmpPrest & "'"
					.SqlOrdCod = "ORDER BY prsCodPrestador ASC"
					.SqlOrdAlfa = "ORDER BY prsRazaoSocial ASC"
				End With

			Case 2 'Rubrica
				With PL1
					.Titulo = "Rubricas"
					.Campo1 = "rubCodigoRubrica"
					.Campo2 = "rubDenominacao"
					' Same filter on rubrics: rubHabilitada 0 or null.
					sSql = "RUBRICA where (rubHabilitada = 0 OR rubHabilitada Is Null)"
					.Sql = sSql
					.SqlOrdCod = "rubCodigoRubrica ASC"
					.SqlOrdAlfa = "rubDenominacao ASC"
				End With

			' Buttons 3 and 5 open the same payroll-type list. PL1_Change sends index 3 to TxFolha
			' and index 5 to TxFolhaAprop.
			Case 3, 5 'Folha normal 
				With PL1
					.Titulo = "Folhas"
					.Campo1 = "tflCodFolha"
					.Campo2 = "tflDenominRotina"

					sSql = "TIPOFOLHA"

					.Sql = sSql
					.SqlOrdCod = "tflCodFolha ASC"
					.SqlOrdAlfa = "tflDenominRotina ASC"
				End With
			' Lists the selected person's dependents, joined to their type for the third column.
			' It relies on P_opcCodPessoa, which Form_Load sets to -1 until a person is chosen.
			Case 4
				With PL1
					.Titulo = "Dependentes"
					.Campo1 = "depNroDepend"
					.Campo2 = "depNomeDepend"
					.Campo3 = "tdpDescTpDepend"
					sSql = "DEPENDENTE, TIPO_DEPEND Where depCodPessoa =" & P_opcCodPessoa
					sSql = sSql & " And DEPENDENTE.depTipoDepend = TIPO_DEPEND.tdpTipoDepend"
					.Sql = sSql
					.SqlOrdCod = "depNroDepend ASC"
					.SqlOrdAlfa = "depNomeDepend ASC"
				End With
		End Select

		' Opens the list; the user's choice or cancellation arrives through PL1.Change.
		PL1.Ativa()

	End Sub

	''' <summary>
	''' Accepts only a year from 1900 to 9999 (an empty text gives Val 0 and is refused). It
	''' publishes the year in P_opcAnoBase and opens f77ManutFichaBenefCore with Show(1), the modal
	''' form of this library.
	''' </summary>
	Private Sub cmdReembCopart_Click() Handles cmdReembCopart.Click

		If Val(txeAnoRef.Text) < 1900 Or Val(txeAnoRef.Text) > 9999 Then
			CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
			txeAnoRef.SetFocus()
			Exit Sub
		Else
			P_opcAnoBase = CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef)
			f77ManutFichaBenefCore.Show(1, Nothing)
		End If

	End Sub

	''' <summary>
	''' Forwards selector errors to CR_ExibeErros; the returned value is not read.
	''' </summary>
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		Dim R As Short

		R = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)

	End Sub

	''' <summary>
	''' On a successful choice, copies the person's identity into the P_opc* globals that the rest
	''' of this form reads, then reloads the grid and sets the toolbar.
	''' </summary>
	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

		' Lets pending window messages run before the lookups.
		VBLibrary.VB6Methods.DoEvents6()

		If Status = True Then

			P_opcCodPessoa = CRMATR1.CR_oCodPessoa
			P_opcCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
			P_opcSitPessoa = CRMATR1.CR_oUltimaSituacao
			P_opcNroFilial = CRMATR1.CR_oNroFilial
			P_opcNomePessoa = CRMATR1.CR_oNomePessoa
			P_opcMatricula = CRMATR1.CR_oMatricula

			' A person whose last situation is "3" needs a Yes to the confirmation. Any other
			' answer resets the selector and leaves the grid as it was.
			If Trim(P_opcSitPessoa) = "3" Then
				If CR77Lib.oErr.CR_Msg(563, 292, "Crítica") <> System.Windows.Forms.DialogResult.Yes Then
					CRMATR1.CR_Reset()
					Exit Sub
				End If
			End If

			' The reload uses the P_opcCodPessoa just stored together with the current dtInicio
			' and DtFinal.
			sMostraGrid()

			CRTBAR1.CR_SetBarra("1222201")

		End If

	End Sub

	''' <summary>
	''' Cancels the choice of a person unless the reference year is valid, with the same 1900 to
	''' 9999 rule used elsewhere.
	''' </summary>
	Private Sub CRMATR1_ValidaAntes(ByRef Cancela As Boolean) Handles CRMATR1.ValidaAntes

		If Val(txeAnoRef.Text) < 1900 Or Val(txeAnoRef.Text) > 9999 Then
			Cancela = True
			CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
			txeAnoRef.SetFocus()
			Exit Sub
		End If

	End Sub

	''' <summary>
	''' Dispatches on the toolbar button's key. A runtime error jumps to TrataErro, which reports it
	''' and resumes at Saida to restore the pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

		On Error GoTo TrataErro
		Dim sSql As String = ""


		Select Case button.Key

            Case "SAI"  'Fechar
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub


			Case "INCLUI"

                ' Each action first checks the user's privilege; on refusal nothing on the form
                ' changes.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRINCLUSAO, 0) Then
                    Exit Sub
                End If


                ' With chkBuscaUltFolha checked, insert pre-fills the payroll fields from the
                ' latest normal payroll paid in the reference year, so the year must be valid
                ' first.
                If chkBuscaUltFolha.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    If Val(txeAnoRef.Text) < 1900 Or Val(txeAnoRef.Text) > 9999 Then
                        CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                        txeAnoRef.SetFocus()
                        Exit Sub
                    Else

                        ' For example, year 2015 gives "01/01/2015" to "31/12/2015". These also
                        ' overwrite the bounds that txeAnoRef_LostFocus left, which sMostraGrid
                        ' later uses.
                        dtInicio = "01/01/" & CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef)
                        dtInicio = VBLibrary.VB6Methods.Format6(dtInicio, "dd/mm/yyyy", 0, 0)

                        DtFinal = "31/12/" & CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef)
                        DtFinal = VBLibrary.VB6Methods.Format6(DtFinal, "dd/mm/yyyy", 0, 0)

                    End If
                End If


                ' Keeps the Change handlers from switching the toolbar while the fields are filled
                ' by code.
                fLoading = True

                If chkBuscaUltFolha.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then

                    ' Header rows for this company and person with fihCaracFolha = 0 and a payment
                    ' date inside the year, newest first. The first row read is therefore the
                    ' latest payment.
                    sSql = "SELECT FICHAFINANC_HEADER.*"
                    sSql = sSql & " FROM FICHAFINANC_HEADER"
                    sSql = sSql & " WHERE fihCodEmpresa = '" & HSIS.CodEmpresa & "'"
                    sSql = sSql & " AND fihCodPessoa = " & P_opcCodPessoa
                    sSql = sSql & " AND fihCaracFolha = 0"
                    sSql = sSql & " AND fihDataPagto BETWEEN " & CR77Lib.oLib.CR_FormatData(dtInicio, HSIS.BDClasse)
                    sSql = sSql & " AND " & CR77Lib.oLib.CR_FormatData(DtFinal, HSIS.BDClasse)
                    sSql = sSql & " ORDER BY fihDataPagto DESC"

                    dsethea = HSIS.BDConexao.Execute(sSql, , 0)

                    ' When no header matches, the payroll fields keep whatever they held.
                    If Not dsethea.EOF Then
                        MskCompet.Text = dsethea.Fields("fihDataCompet").Value
                        TxFolhaAprop.Text = dsethea.Fields("fihTipoFolha").Value
                        TxFolhaNomeAprop.Text = CR77Lib.oModObj.CR_fGetNomeFolha(P_EmpTpFolha, dsethea.Fields("fihTipoFolha").Value)
                        TxFolha.Text = dsethea.Fields("fihTipoFolhaSecund").Value
                        TxFolhaNome.Text = CR77Lib.oModObj.CR_fGetNomeFolha(P_EmpTpFolha, dsethea.Fields("fihTipoFolhaSecund").Value)
                        ' The characteristic text comes from CR_fCaracFolhaLit, fed with the
                        ' header's characteristic and the payroll type of the secondary payroll
                        ' just placed in TxFolha.
                        TxCarac.Text = CR77Lib.CR_fCaracFolhaLit(dsethea.Fields("fihCaracFolha").Value, CR77Lib.oModObj.CR_fGetTipoFolha(P_EmpTpFolha, TxFolha.Text))
                        MskIniVig.Text = "" & dsethea.Fields("fihDtInicVigencia").Value
                        MskFimVig.Text = "" & dsethea.Fields("fihDtFimVigencia").Value
                        MskDtPagto.Text = "" & dsethea.Fields("fihDataPagto").Value
                    End If
                End If

                ' P_ModoOperacao 1 marks an insert. SALVA passes it to Salva, and in that mode
                ' takes the characteristic from TxCarac instead of the grid. sLimpaTela(True)
                ' clears only the dependent, value and identification fields, so the pre-filled
                ' payroll fields remain.
                P_ModoOperacao = 1
                sLimpaTela(True)
                CRTBAR1.CR_SetBarra("2221102")

                fLoading = False

                ' The direct call runs after fLoading is lowered, because OpTipo_Click does
                ' nothing while the flag is set. It applies the holder defaults: dependent number
                ' 0, the person's name, and the dependent picker disabled.
                OpTipo(0).Value = True
                OpTipo_Click(0)


			' Edit mode (P_ModoOperacao 0) enables only the end of validity, value, payment date
			' and the benefit and supplier pickers. The other fields stay as sLimpaTela(False)
			' left them in sMostraGrid.
			Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRINCLUSAO, 0) Then
                    Exit Sub
                End If
				P_ModoOperacao = 0

                MskFimVig.Enabled = True
				TxValor.Enabled = True
				MskDtPagto.Enabled = True
				cmdPickList(0).Enabled = True
				cmdPickList(1).Enabled = True

				CRTBAR1.CR_SetBarra("2222102")

			Case "EXCLUI"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CREXCLUSAO, 0) Then
                    Exit Sub
                End If

				' The confirmation's title warns that reimbursements and co-participations are
				' deleted as well.
				If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão (Inclusive Reembolsos e Coparticipações") <> System.Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                ' For these two CustomID values, a record whose identification code is filled
                ' cannot be deleted here; manual saves write an empty code.
                If HSIS.CustomID = "CST0021" Or HSIS.CustomID = "CST0041" Then
                    If Trim(txtCodIdentificacao.Text) <> "" Then
                        VBLibrary.VB6Methods.MsgBox6("Este registro não pode ser excluído, pois o mesmo foi incluído pelo processo de importação.", MsgBoxStyle.Critical, "Crítica")
                        Exit Sub
                    End If
                End If

                With oFBn
                    ' With no row selected, row 1 is used, because the characteristic below is
                    ' read from the grid.
                    If grGrid.RowSel <= 0 Then
                        grGrid.RowSel = 1
                    End If

                    .CodPessoa = P_opcCodPessoa
                    .NroDependente = TxNroDep.Text
                    .DataCompet = MskCompet.Text
                    ' "0###" pads to at least four digits, e.g. 12 becomes "0012", matching how
                    ' the grid shows payroll codes.
                    .TipoFolha = VBLibrary.VB6Methods.Format6(TxFolhaAprop.Text, "0###", 0, 0)
                    .TipoFolhaSecund = VBLibrary.VB6Methods.Format6(TxFolha.Text, "0###", 0, 0)
                    ' Column 7 is a hidden column holding the raw characteristic number written by
                    ' sMostraGrid.
                    .CaracFolha = grGrid.get_TextMatrix(grGrid.RowSel, 7)
                    .DtInicVigencia = MskIniVig.FormattedText
                    .CodigoRubrica = TxRubrica.Text
                    .Exclui()
                    ' A non-zero Retorno ends here with the error shown. On zero, the deletion is
                    ' audited, toolbar button 7 is clicked and the grid is reloaded.
                    If .Retorno Then
                        VBLibrary.VB6Methods.MsgBox6("" & Err.Number & " - " & Err.Description, MsgBoxStyle.OkOnly, Nothing)
                        Exit Sub
                    Else
                        CR77Lib.oAudit.CR_Registra("Manut.Ficha Financ Benef/Exclui/Matr.:" & P_opcMatricula & " NroDep:" & TxNroDep.Text)
                        CRTBAR1.CR_ClicaBotao(7)
                        sMostraGrid()
                    End If
                End With
			
			' Validates the fields in a fixed order, stopping at the first failure and focusing
			' that field or its picker. It then requires a matching normal payroll header, fills
			' oFBn and calls Salva with the current mode.
			Case "SALVA"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRINCLUSAO, 0) Then
                    Exit Sub
                End If

                If TxNroDep.Text = "" Then
                    CR77Lib.oErr.CR_ExibeErros(478, "", 16, "Critica", 1)
                    Exit Sub
                End If

                ' The competence is checked here before the later CInt conversions of
                ' MskCompet.Text.
                If CR77Lib.oLib.CR_fValidaCompetencia(MskCompet.Text) <> CRLib80.crEnumValCompetencia.VALCOMP_OK Then
                    CR77Lib.oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
                    MskCompet.SetFocus()
                    Exit Sub
                End If

                If TxFolhaAprop.Text = "" Then
                    CR77Lib.oErr.CR_ExibeErros(131, "", 16, "Critica", 1)
                    cmdPickList(5).SetFocus()
                    Exit Sub
                End If
                If TxFolha.Text = "" Then
                    CR77Lib.oErr.CR_ExibeErros(131, "", 16, "Critica", 1)
                    cmdPickList(3).SetFocus()
                    Exit Sub
                End If

                If MskIniVig.Text = "" Then
                    CR77Lib.oErr.CR_ExibeErros(162, "", 16, "Critica", 1)
                    MskIniVig.SetFocus()
                    Exit Sub
                End If
                If MskFimVig.Text = "" Then
                    CR77Lib.oErr.CR_ExibeErros(162, "", 16, "Critica", 1)
                    MskFimVig.SetFocus()
                    Exit Sub
                End If
                If TxRubrica.Text = "" Then
                    CR77Lib.oErr.CR_ExibeErros(361, "", 16, "Critica", 1)
                    TxRubrica.SetFocus()
                    Exit Sub
                End If

                ' A rubric must be numeric and non-zero, and must exist for P_EmpRubrica. An
                ' unknown rubric is cleared; a known one has its name refreshed.
                If Not VBLibrary.VB6Methods.IsNumeric6(TxRubrica.Text) Or Val(TxRubrica.Text) = 0 Then
                    CR77Lib.oErr.CR_Msg(47, 16, "Crítica")
                    TxRubrica.SetFocus()
                    Exit Sub
                Else
                    If Not CR77Lib.oModObj.CR_fExisteRubrica(P_EmpRubrica, TxRubrica.Text) Then
                        CR77Lib.oErr.CR_Msg(93, 16, "Crítica")
                        TxRubrica.Text = ""
                        TxRubricaNome.Text = ""
                        TxRubrica.SetFocus()
                        Exit Sub
                    Else
                        TxRubricaNome.Text = CR77Lib.oModObj.CR_fGetRubNome(P_EmpRubrica, CShort(TxRubrica.Text))
                    End If
                End If

                If TxBeneficio.Text = "" Then
                    CR77Lib.oErr.CR_ExibeErros(475, "", 16, "Critica", 1)
                    cmdPickList(0).SetFocus()
                    Exit Sub
                End If

                If MskDtPagto.Text = "" Then
                    CR77Lib.oErr.CR_ExibeErros(22, "", 16, "Critica", 1)
                    MskDtPagto.SetFocus()
                    Exit Sub
                End If
                If TxFornecedor.Text = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Informe o Fornecedor do Benefício", MsgBoxStyle.Critical, "Critica")
                    cmdPickList(1).SetFocus()
                    Exit Sub
                End If
                If TxValor.Text = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Informe o Valor do Benefício", MsgBoxStyle.Critical, "Critica")
                    TxValor.SetFocus()
                    Exit Sub
                End If

                ' A detail row is only saved when a normal header (fihCaracFolha = 0) exists for
                ' the same person, both payroll types, competence and start of validity. The text
                ' values have their quotes doubled.
                sSql = "SELECT fihCodPessoa FROM FICHAFINANC_HEADER"
                sSql = sSql & " WHERE"
                sSql = sSql & " fihCodPessoa = " & P_opcCodPessoa
                sSql = sSql & " AND fihTipoFolha = '" & Replace(TxFolhaAprop.Text, "'", "''") & "'"
                sSql = sSql & " AND fihTipoFolhaSecund = '" & Replace(TxFolha.Text, "'", "''") & "'"
                ' For example "201503" becomes 201503; the competence was already validated above.
                sSql = sSql & " AND fihDataCompet = " & CInt(MskCompet.Text)
                sSql = sSql & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(MskIniVig.FormattedText, HSIS.BDClasse)
                sSql = sSql & " AND fihCaracFolha = 0"


                dsethea = HSIS.BDConexao.Execute(sSql, , 0)

                If dsethea.EOF Then
                    VBLibrary.VB6Methods.MsgBox6("Não existe folha normal na ficha financeira para este colaborador para as datas informadas!", MsgBoxStyle.Critical, "Critica")
                    Exit Sub
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oFBn
                    If grGrid.RowSel <= 0 Then
                        grGrid.RowSel = 1
                    End If
                    .CodPessoa = P_opcCodPessoa
                    .NroDependente = CShort(TxNroDep.Text)
                    .DataCompet = CInt(MskCompet.Text)
                    .TipoFolha = (VBLibrary.VB6Methods.Format6(TxFolhaAprop.Text, "0###", 0, 0))
                    .TipoFolhaSecund = (VBLibrary.VB6Methods.Format6(TxFolha.Text, "0###", 0, 0))

                    ' In edit mode the characteristic comes from the selected grid row. On insert,
                    ' "Normal" maps to 0 and any other text goes through Val, so text without
                    ' leading digits also gives 0.
                    If P_ModoOperacao <> 1 Then
                        .CaracFolha = grGrid.get_TextMatrix(grGrid.RowSel, 7)
                    Else
                        If Trim(TxCarac.Text) = "Normal" Then
                            .CaracFolha = 0
                        Else
                            .CaracFolha = Val(TxCarac.Text)
                        End If
                    End If

                    .DtInicVigencia = CStr(MskIniVig.FormattedText)
                    .DtFimVigencia = CStr(MskFimVig.FormattedText)
                    .CodigoRubrica = CShort(TxRubrica.Text)
                    .ValorMonetario = CDbl(TxValor.Text)
                    .DataPagto = CStr(MskDtPagto.FormattedText)
                    .CodFornecedor = TxFornecedor.Text
                    .CodBeneficio = TxBeneficio.Text
                    ' The holder's CPF is always stored. The beneficiary's CPF and birth date come
                    ' from the holder when OpTipo(0) is set, otherwise from the dependent number
                    ' in TxNroDep.
                    .BenefCPFTitular = CR77Lib.oModObj.CR_fBuscaCPF(P_opcCodPessoa)
                    If OpTipo(0).Value Then
                        .BenefCPF = CR77Lib.oModObj.CR_fBuscaCPF(P_opcCodPessoa)
                        .BenefDataNascimento = CR77Lib.oModObj.CR_fGetDtNascim(P_opcCodPessoa)
                    Else
                        .BenefCPF = CR77Lib.oModObj.CR_fBuscaCPFDependente(P_opcCodPessoa, CShort(TxNroDep.Text))
                        .BenefDataNascimento = CR77Lib.oModObj.CR_fGetDtNascimDep(P_opcCodPessoa, CShort(TxNroDep.Text))
                    End If

                    ' Records saved from this form carry an empty identification code and type 0,
                    ' which lets the EXCLUI check for the two CustomID values allow their
                    ' deletion.
                    .CodigoIdentificacao = ""
                    .CodigoIdentificacaoTipo = 0

                    .Salva(P_ModoOperacao)

                    ' Retorno 15 shows message 15. Zero audits the save, clicks toolbar button 7
                    ' and reloads the grid. Any other value shows the current Err text.
                    If .Retorno = 15 Then
                        CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Critica", 1)
                    ElseIf .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Manut.Ficha Financ Benef/Inclui/Matr.:" & P_opcMatricula)
                        CRTBAR1.CR_ClicaBotao(7)
                        sMostraGrid()
                    Else
                        VBLibrary.VB6Methods.MsgBox6("" & Err.Number & " - " & Err.Description, MsgBoxStyle.OkOnly, Nothing)
                    End If
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                End With
                ' Leaves without passing Saida; the pointer was already reset just above.
                Exit Sub
			
			' Resets the toolbar and clears and disables the fields with fLoading raised. DoEvents
			' lets the queued Change events run while the flag is still set, so they are ignored.
			Case "CANCELA"

                fLoading = True
                CRTBAR1.CR_SetBarra("1222201")
                sLimpaTela(False)

                VBLibrary.VB6Methods.DoEvents6()
                fLoading = False

            Case "IMPRIME"
                ' Opens the print form with Show(0), the modeless form of this library;
                ' Form_Unload closes it with this form.
                f77ManutFichaBenefImprime.Show(0, Nothing)

        End Select

Saida:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub


TrataErro:


        ' Reports the error, then continues at Saida so the pointer returns to default.
        CR77Lib.CR_s77ExibeMsg(Err, "Operação")
        Resume Saida


    End Sub

    ''' <summary>
    ''' Load order: help context, icon, privilege string, then the CPF correction pass over the
    ''' whole table, then the selector is set up and started. If the selector fails to start, the
    ''' form unloads. fLoading stays True until after sMostraGrid, so that call only clears txTotal;
    ''' the grid fills once a person is chosen.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load


        Call setaHelpContextID(Me)

        fLoading = True

        Me.Icon = CR77LibView.FMDI.Icon
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)


        Me.Top = 500
        Me.Left = 500

        lsUsrPrivInd = B_Priv.PlanBenef


        ' The CPF correction runs each time this form is opened, before any record is shown.
        VerificaCPFDependentes()

        ' -1 marks that no person is chosen yet.
        P_opcCodPessoa = -1

        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.CR_TODOS
            .Pessoa = CRSelMat80.crEnumTipoPessoa.CR_BENEFICIARIO
            .Situacao = CRSelMat80.crEnumUltimaSituacao.CR_SINTETICA
            .PermiteSelecao = True
        End With

        ' The data objects receive their connection only when the selector started.
        If CRLibMatric.CR_fStartMATRIC(CRMATR1) = True Then

            With oFBn
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse
                .CustomID = HSIS.CustomID

                ' For these two CustomID values the identification field is shown, and sLimpaGrid
                ' adds a 20th column for it.
                If HSIS.CustomID = "CST0021" Or HSIS.CustomID = "CST0041" Then
                    Label18.Visible = True
                    txtCodIdentificacao.Visible = True
                End If

            End With

            With oOpcInd
                .BD = HSIS.BDConexao
            End With

            ' Builds the grid's header and column widths before any fill.
            sLimpaGrid()
            sMostraGrid()

            fLoading = False

            CRTBAR1.CR_SetBarra("2222201")
        Else
            VBLibrary.VB6Methods.Unload6(Me)
        End If

    End Sub

    ''' <summary>
    ''' Closes the print form together with this one.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        VBLibrary.VB6Methods.Unload6(f77ManutFichaBenefImprime)

	End Sub
	
	
	''' <summary>
	''' Rebuilds the grid from oFBn for P_opcCodPessoa, with payment dates bounded by dtInicio and
	''' DtFinal, writing one row per record and summing the values into txTotal. It returns at once
	''' while fLoading is set. It raises fLoading itself while filling and lowers it at
	''' Erro_Verificacao, which is reached both by falling through and by Resume after an error.
	''' </summary>
	Public Sub sMostraGrid()

		Dim fdx As Short
		Dim dVlrPartTotal As Double

        Dim lsSql As String = ""

		
		On Error GoTo Trata_Erro

		txTotal.Text = ""
        dVlrPartTotal = 0

		If fLoading Then
			Exit Sub
		End If
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With grGrid
            .Rows = 1
            ' Visible rows are the height divided by 235, e.g. a height of 2350 gives 10 rows,
            ' header included.
            .Rows = (.Height / 235)
            fLoading = True
            ' Clears and disables the edit fields under fLoading, so their Change handlers do
            ' nothing.
            sLimpaTela(False)
            grGrid.Rows = grGrid.Height / 235

            With oFBn
                .CodPessoa = P_opcCodPessoa
                .DtInicPagamento = dtInicio
                .DtFimPagamento = DtFinal
                .TotalSet = True

                .MontaSet()
                ' Row 0 is the fixed header, so data starts at row 1.
                fdx = 1
                Do While .Retorno = 0
                    grGrid.Row = fdx
                    grGrid.Col = 0
                    grGrid.set_ColAlignment(0, 2)
                    grGrid.Text = .NroDependente
                    grGrid.Col = 1
                    ' Dependent number 0 is the holder, whose name comes from P_opcNomePessoa;
                    ' other numbers look up the dependent's name.
                    If .NroDependente > 0 Then
                        grGrid.Text = CR77Lib.oModObj.CR_fGetNomeDependente(.CodPessoa, .NroDependente)
                    Else
                        grGrid.Text = P_opcNomePessoa
                    End If
                    grGrid.Col = 2
                    grGrid.set_ColAlignment(1, 2)
                    ' For example competence 201503 is shown as "2015/03"; grGrid_Click copies
                    ' this text back into MskCompet.
                    grGrid.Text = VBLibrary.VB6Methods.Format6(.DataCompet, "####/##", 0, 0)
                    grGrid.Col = 3
                    grGrid.set_ColAlignment(1, 2)
                    grGrid.Text = VBLibrary.VB6Methods.Format6(.TipoFolhaSecund, "0###", 0, 0)
                    grGrid.Col = 4
                    ' Hidden column 4 keeps the main payroll type that grGrid_Click copies into
                    ' TxFolhaAprop, while column 3 shows the secondary type.
                    grGrid.Text = .TipoFolha
                    grGrid.Col = 5
                    grGrid.set_ColAlignment(2, 2)
                    grGrid.Text = CStr(.DtInicVigencia)
                    grGrid.Col = 6
                    grGrid.Text = .DtFimVigencia
                    grGrid.Col = 7
                    grGrid.Text = CStr(.CaracFolha)
                    grGrid.Col = 8
                    grGrid.Text = CR77Lib.CR_fCaracFolhaLit(.CaracFolha, CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, .TipoFolhaSecund))
                    grGrid.Col = 9
                    grGrid.Text = CStr(.DataPagto)
                    grGrid.Col = 10
                    grGrid.set_ColAlignment(4, 7)
                    grGrid.Text = CStr(.CodigoRubrica)
                    grGrid.Col = 11
                    grGrid.Text = VBLibrary.VB6Methods.Format6(.ValorMonetario, "#,##0.00", 0, 0)
                    dVlrPartTotal = dVlrPartTotal + VBLibrary.VB6Methods.Format6(.ValorMonetario, "#,##0.00", 0, 0)
                    grGrid.Col = 12
                    grGrid.Text = VBLibrary.VB6Methods.Format6(.VlrReembAnoAtu, "#,##0.00", 0, 0)
                    grGrid.Col = 13
                    grGrid.Text = VBLibrary.VB6Methods.Format6(.VlrReembAnoAnt, "#,##0.00", 0, 0)
                    grGrid.Col = 14
                    grGrid.Text = VBLibrary.VB6Methods.Format6(.VlrCoParticipacao, "#,##0.00", 0, 0)
                    grGrid.Col = 15
                    grGrid.Text = .CodFornecedor
                    grGrid.Col = 16
                    grGrid.Text = CR77Lib.oModObj.CR_fGetNomeFornecedor(CR77Lib.P_EmpPrest, .CodFornecedor)
                    grGrid.Col = 17
                    grGrid.Text = .CodBeneficio
                    grGrid.Col = 18
                    ' Looks up the benefit name for this row's company and benefit code.
                    oOpcInd.GetNome(CR77Lib.P_EmpBenef, .CodBeneficio, 0, 0)
                    grGrid.Text = oOpcInd.NomeBeneficio

                    If HSIS.CustomID = "CST0021" Or HSIS.CustomID = "CST0041" Then
                        grGrid.Col = 19
                        grGrid.Text = .CodigoIdentificacao
                    End If

                    fdx = fdx + 1
                    ' Adds a row whenever the next index would pass the last row. For example,
                    ' with 10 rows, writing row 9 makes fdx 10, and Rows becomes 11.
                    If fdx > grGrid.Rows - 1 Then
                        grGrid.Rows = fdx + 1
                    End If

                    ' Moves to the next record; a non-zero Retorno ends the loop.
                    .LeProximo()
                Loop
                txTotal.Text = VBLibrary.VB6Methods.Format6(dVlrPartTotal, "#,##0.00", 0, 0)
            End With

        End With
		

' Restores the flag and pointer after a normal fill and after an error.
Erro_Verificacao: 
		fLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub 

Trata_Erro: 
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Mostra Grid")
		Resume Erro_Verificacao

	End Sub

	''' <summary>
	''' A blank column 0 means an empty row, and only the toolbar is reset. Otherwise the selected
	''' row's columns are copied into the edit fields under fLoading, and the option button is set
	''' from the dependent number (0 means the holder).
	''' </summary>
	Private Sub grGrid_Click() Handles grGrid.Click

		With grGrid
			.Col = 0
			If .Text = "" Then
				CRTBAR1.CR_SetBarra("1222201")
			Else

				fLoading = True

                If Val(.get_TextMatrix(.RowSel, 0)) = 0 Then
                    OpTipo(0).Value = True
                Else
                    OpTipo(1).Value = True
                End If
				TxNroDep.Text = .get_TextMatrix(.RowSel, 0)
				TxNomeDep.Text = .get_TextMatrix(.RowSel, 1)
				MskCompet.Text = .get_TextMatrix(grGrid.RowSel, 2)
				TxFolhaAprop.Text = .get_TextMatrix(grGrid.RowSel, 4)
                TxFolhaNomeAprop.Text = CR77Lib.oModObj.CR_fGetNomeFolha(CR77Lib.P_EmpTpFolha, TxFolhaAprop.Text)
                TxFolha.Text = .get_TextMatrix(grGrid.RowSel, 3)
                TxFolhaNome.Text = CR77Lib.oModObj.CR_fGetNomeFolha(CR77Lib.P_EmpTpFolha, TxFolha.Text)
                TxCarac.Text = .get_TextMatrix(grGrid.RowSel, 8)
                MskIniVig.Text = .get_TextMatrix(grGrid.RowSel, 5)
                MskFimVig.Text = .get_TextMatrix(grGrid.RowSel, 6)
                TxRubrica.Text = .get_TextMatrix(grGrid.RowSel, 10)
                ' Column 10 holds the rubric number written by sMostraGrid, converted with CShort
                ' for the name lookup.
                TxRubricaNome.Text = CR77Lib.oModObj.CR_fGetRubNome(CR77Lib.P_EmpRubrica, CShort(.get_TextMatrix(grGrid.RowSel, 10)))
                TxValor.Text = .get_TextMatrix(grGrid.RowSel, 11)
                MskDtPagto.Text = .get_TextMatrix(grGrid.RowSel, 9)
                TxFornecedor.Text = .get_TextMatrix(grGrid.RowSel, 15)
                TxFornecedorNome.Text = .get_TextMatrix(grGrid.RowSel, 16)
                TxBeneficio.Text = .get_TextMatrix(grGrid.RowSel, 17)
                TxBeneficioNome.Text = .get_TextMatrix(grGrid.RowSel, 18)

                If HSIS.CustomID = "CST0021" Or HSIS.CustomID = "CST0041" Then
                    txtCodIdentificacao.Text = .get_TextMatrix(grGrid.RowSel, 19)
                End If

                CRTBAR1.CR_SetBarra("2112101")

				' Extends the selection to the last column, so the whole row is selected.
				.ColSel = .Cols - 1

				fLoading = False

            End If
		End With
		
	End Sub

	''' <summary>
	''' Clears the dependent, value and identification fields, and enables or disables the editable
	''' inputs and all six picker buttons together. The payroll, rubric, benefit and supplier texts
	''' are kept.
	''' </summary>
	Public Sub sLimpaTela(ByRef Habilitado As Boolean)

        TxNroDep.Text = ""
        TxNomeDep.Text = ""
        TxValor.Text = ""
        txtCodIdentificacao.Text = ""

		MskCompet.Enabled = Habilitado
		MskIniVig.Enabled = Habilitado
		MskFimVig.Enabled = Habilitado
		TxValor.Enabled = Habilitado
		MskDtPagto.Enabled = Habilitado
		OpTipo(0).Enabled = Habilitado
		OpTipo(1).Enabled = Habilitado

		cmdPickList(0).Enabled = Habilitado
		cmdPickList(1).Enabled = Habilitado
		cmdPickList(2).Enabled = Habilitado
		TxRubrica.Enabled = Habilitado
		cmdPickList(3).Enabled = Habilitado
		cmdPickList(4).Enabled = Habilitado
		cmdPickList(5).Enabled = Habilitado

	End Sub

	''' <summary>
	''' Clears the grid and lays out 19 columns, or 20 for the two CustomID values, with column 19
	''' hidden. Zero-width columns 4, 7, 15 and 17 keep the raw main payroll type, characteristic,
	''' supplier code and benefit code, which grGrid_Click and the toolbar actions read back.
	''' </summary>
	Public Sub sLimpaGrid()

		With grGrid
			.Clear()
            .Rows = (.Height / 235)
            .Cols = 19
			If HSIS.CustomID = "CST0021" Or HSIS.CustomID = "CST0041" Then
				.Cols = 20
				.Col = 19
				.Text = "Cod. Identif."
				.set_ColWidth(19, 0)

			End If
			.FixedRows = 1
			.FixedCols = 0

			.set_ColWidth(0, 300)
			.set_ColWidth(1, 2500)
			.set_ColWidth(2, 1000)
			.set_ColWidth(3, 600)
			.set_ColWidth(4, 0)
			.set_ColWidth(5, 1000)
			.set_ColWidth(6, 1000)
			.set_ColWidth(7, 0)
			.set_ColWidth(8, 700)
			.set_ColWidth(9, 1000)
			.set_ColWidth(10, 700)
			.set_ColWidth(11, 1000)
			.set_ColWidth(12, 1000)
			.set_ColWidth(13, 1000)
			.set_ColWidth(14, 1000)
			.set_ColWidth(15, 0)
			.set_ColWidth(16, 1400)
			.set_ColWidth(17, 0)
			.set_ColWidth(18, 1400)

			.set_FixedAlignment(0, 4) 'centralizado
			.set_FixedAlignment(1, 4) 'centralizado
			.set_FixedAlignment(2, 4) 'centralizado
			.set_FixedAlignment(3, 4) 'centralizado
			.set_FixedAlignment(4, 4) 'centralizado
			.set_FixedAlignment(5, 4) 'centralizado
			.set_FixedAlignment(6, 4) 'centralizado
			.set_FixedAlignment(7, 4) 'centralizado
			.set_FixedAlignment(8, 4) 'centralizado
			.set_FixedAlignment(9, 4) 'centralizado
			.set_FixedAlignment(10, 4) 'centralizado
			.set_FixedAlignment(11, 4) 'centralizado
			.set_FixedAlignment(12, 4) 'centralizado
			.set_FixedAlignment(13, 4) 'centralizado
			.set_FixedAlignment(14, 4) 'centralizado
			.set_FixedAlignment(15, 4) 'centralizado
			.set_FixedAlignment(16, 4) 'centralizado
			.set_FixedAlignment(17, 4) 'centralizado
			.set_FixedAlignment(18, 4) 'centralizado


			.Row = 0
			.Col = 0
			.Text = "#"
			.Col = 1
			.Text = "Denom. Beneficiário"
			.Col = 2
			.Text = "Competência"
			.Col = 3
			.Text = "Folha"
			.Col = 4
			.Text = ""
			.Col = 5
			.Text = "Inic. Vig."
			.Col = 6
			.Text = "Fim Vig."
			.Col = 7
			.Text = ""
			.Col = 8
			.Text = "Carac."
			.Col = 9
			.Text = "Dt Pagto"
			.Col = 10
			.Text = "Rubrica"
			.Col = 11
			.Text = "Valor"
			.Col = 12
			.Text = "Reemb.Atu"
			.Col = 13
			.Text = "Reemb.Ant"
			.Col = 14
			.Text = "Coparticip."
			.Col = 15
			.Text = ""
			.Col = 16
			.Text = "Fornecedor"
			.Col = 17
			.Text = ""
			.Col = 18
			.Text = "Benefício"

		End With

	End Sub

	''' <summary>
	''' A double click on a filled row clicks toolbar button 4; on an empty row it only sets the
	''' toolbar.
	''' </summary>
	Private Sub grGrid_DblClick() Handles grGrid.DblClick

        With grGrid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_SetBarra("1222202")
            Else
                CRTBAR1.CR_ClicaBotao(4)
            End If
        End With

	End Sub

	''' <summary>
	''' Derives the validity period from the competence text, taking its first four characters as
	''' the year and its last two as the month. For example "2015/03" gives start "01032015" and end
	''' CR_fUltimoDiaMes(3, 2015) followed by "032015", e.g. "31032015".
	''' </summary>
	Private Sub MskCompet_LostFocus() Handles MskCompet.LostFocus
		If MskCompet.Text <> "" Then
			MskIniVig.Text = ("01" & Strings.Right(MskCompet.Text, 2) & Strings.Left(MskCompet.Text, 4))
			MskFimVig.Text = (CR77Lib.oLib.CR_fUltimoDiaMes(CShort(Strings.Right(MskCompet.Text, 2)), CShort(Strings.Left(MskCompet.Text, 4))) & Strings.Right(MskCompet.Text, 2) & Strings.Left(MskCompet.Text, 4))
		End If
	End Sub

	''' <summary>
	''' A user change to the payment date switches the toolbar; changes made by code under fLoading
	''' don't.
	''' </summary>
	Private Sub MskDtPagto_Change() Handles MskDtPagto.Change
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221101")
		End If
	End Sub

	''' <summary>
	''' Same rule for the end of validity.
	''' </summary>
	Private Sub MskFimVig_Change() Handles MskFimVig.Change
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221101")
		End If
	End Sub

	''' <summary>
	''' Index 0 (holder) sets dependent number 0 and the person's name, locks both fields and
	''' disables the dependent picker. Index 1 clears both fields and enables the picker. Ignored
	''' while fLoading is set.
	''' </summary>
	Public Sub OpTipo_Click(ByRef Index As Short)
		If fLoading Then
			Exit Sub
		End If

        If Index = 0 Then
            TxNroDep.Text = CStr(0)
            TxNroDep.Enabled = False
            TxNomeDep.Text = P_opcNomePessoa
            TxNomeDep.Enabled = False
            cmdPickList(4).Enabled = False
        Else
            TxNroDep.Text = ""
            TxNomeDep.Text = ""
            cmdPickList(4).Enabled = True
        End If
	End Sub

	''' <summary>
	''' With Status False (no choice made), clears the code and name pair for that index. Otherwise
	''' copies Retorno1 and Retorno2 into it. Indices: 0 benefit, 1 supplier, 2 rubric, 3 secondary
	''' payroll, 4 dependent, 5 main payroll.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
        If Status = False Then
            Select Case Indice
                Case 0
                    TxBeneficio.Text = ""
                    TxBeneficioNome.Text = ""
                Case 1
                    TxFornecedor.Text = ""
                    TxFornecedorNome.Text = ""
                Case 2
                    TxRubrica.Text = ""
                    TxRubricaNome.Text = ""
                Case 3
                    TxFolha.Text = ""
                    TxFolhaNome.Text = ""
                    TxCarac.Text = ""
                Case 4
                    TxNroDep.Text = ""
                    TxNomeDep.Text = ""
                Case 5
                    TxFolhaAprop.Text = ""
                    TxFolhaNomeAprop.Text = ""

            End Select

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If


        Select Case Indice

            Case 0 'beneficio
                TxBeneficio.Text = PL1.Retorno1
                TxBeneficioNome.Text = PL1.Retorno2

            Case 1 'fornecedor
                TxFornecedor.Text = PL1.Retorno1
                TxFornecedorNome.Text = PL1.Retorno2

            Case 2 'rubrica
                TxRubrica.Text = PL1.Retorno1
                TxRubricaNome.Text = PL1.Retorno2

            Case 3 'folha
                TxFolha.Text = PL1.Retorno1
                TxFolhaNome.Text = PL1.Retorno2
                ' Choosing a secondary payroll also resets the characteristic text, using
                ' characteristic 0 and the chosen payroll's type.
                TxCarac.Text = CR77Lib.CR_fCaracFolhaLit(0, CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, TxFolha.Text))

            Case 4
                TxNroDep.Text = PL1.Retorno1
                TxNomeDep.Text = PL1.Retorno2
                ' After a dependent is chosen, focus moves to the value.
                TxValor.SetFocus()

            Case 5 'folha
                TxFolhaAprop.Text = PL1.Retorno1
                TxFolhaNomeAprop.Text = PL1.Retorno2
        End Select

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

	End Sub

	''' <summary>
	''' Reports the picklist error and resets the pointer that cmdPickList_Click set.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

	''' <summary>
	''' A user change to the benefit switches the toolbar, except while fLoading is set.
	''' </summary>
	Private Sub TxBeneficio_Change() Handles TxBeneficio.Change
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221101")
		End If
	End Sub

	''' <summary>
	''' Limits the year entry to four digits while it has focus.
	''' </summary>
	Private Sub txeAnoRef_GotFocus() Handles txeAnoRef.GotFocus
        txeAnoRef.Mask = "####"

	End Sub

	''' <summary>
	''' An invalid year keeps the focus and leaves the previous bounds. A valid year recomputes
	''' dtInicio and DtFinal, e.g. 2015 gives "01/01/2015" and "31/12/2015".
	''' </summary>
	Private Sub txeAnoRef_LostFocus() Handles txeAnoRef.LostFocus
		If Val(txeAnoRef.Text) < 1900 Or Val(txeAnoRef.Text) > 9999 Then
			CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
			txeAnoRef.SetFocus()
			Exit Sub
		End If

		If CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef) <> "" Then
			dtInicio = "01/01/" & CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef)
			dtInicio = VBLibrary.VB6Methods.Format6(dtInicio, "dd/mm/yyyy", 0, 0)
			DtFinal = "31/12/" & CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef)
			DtFinal = VBLibrary.VB6Methods.Format6(DtFinal, "dd/mm/yyyy", 0, 0)
		Else
			dtInicio = ""
			DtFinal = ""
		End If

	End Sub

	''' <summary>
	''' A user change to the supplier switches the toolbar, except while fLoading is set.
	''' </summary>
	Private Sub TxFornecedor_Change() Handles TxFornecedor.Change
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221101")
		End If
	End Sub

	''' <summary>
	''' Enter on a non-empty rubric runs the same checks as SALVA: numeric, non-zero and existing.
	''' An unknown rubric is cleared; a known one shows its name.
	''' </summary>
	Private Sub TxRubrica_KeyPress(ByRef KeyAscii As Short) Handles TxRubrica.KeyPress

		If KeyAscii = 13 And Trim(TxRubrica.Text) <> "" Then
			If Not VBLibrary.VB6Methods.IsNumeric6(TxRubrica.Text) Or Val(TxRubrica.Text) = 0 Then
				CR77Lib.oErr.CR_Msg(47, 16, "Crítica")
				Exit Sub
			Else
				If Not CR77Lib.oModObj.CR_fExisteRubrica(CR77Lib.P_EmpRubrica, CShort(TxRubrica.Text)) Then
					CR77Lib.oErr.CR_Msg(93, 16, "Crítica")
					TxRubrica.Text = ""
					TxRubricaNome.Text = ""
					Exit Sub
				Else
					TxRubricaNome.Text = CR77Lib.oModObj.CR_fGetRubNome(CR77Lib.P_EmpRubrica, CShort(TxRubrica.Text))
				End If
			End If
		End If

	End Sub

	''' <summary>
	''' A user change to the value switches the toolbar, except while fLoading is set.
	''' </summary>
	Private Sub txValor_Change() Handles TxValor.Change
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221101")
		End If
	End Sub

	''' <summary>
	''' Enter in the value field clicks toolbar button 6. In insert mode (P_ModoOperacao 1) it then
	''' clicks button 3 and selects the dependent option.
	''' </summary>
	Private Sub txValor_KeyPress(ByRef KeyAscii As Short) Handles TxValor.KeyPress
		If KeyAscii = 13 Then
			If P_ModoOperacao = 1 Then
				CRTBAR1.CR_ClicaBotao(6)
				CRTBAR1.CR_ClicaBotao(3)
				OpTipo(1).Value = True
			Else
				CRTBAR1.CR_ClicaBotao(6)
			End If
		End If
	End Sub

End Class
