Imports VBLibrary

''' <summary>
''' Shared lookups of the module (CR77Lib.oModObj): people, dependants, benefits, suppliers, payroll
''' types and pay items read from the suite's tables on HSIS.BDConexao, schema checks and the
''' fillers of the branch / beneficiary-type / person-type combos. A lookup that finds nothing gives
''' "" or 0; a failing one shows the error and gives the same.
''' </summary>
Friend Class CR77ModObj
    Public CR_CodEmpresa As String = ""
    Public CR_NroWSAtual As Short
    Public CR_TipoRestricao As Short
    ' Filled by CR_fGetNomePessoa.
    Public CR_retNomePessoa As String = ""
    Public CR_retMatricula As Integer

    ''' <summary>First column of the first row, DBNull.Value when there is none or on error.</summary>
    Private Function fValor(ByVal pOnde As String, ByVal pSQL As String, ByVal ParamArray pValores() As Object) As Object
        Dim rs As ADODB.Recordset
        fValor = DBNull.Value
        Try
            rs = CR77Lib.CR_fConsulta(pSQL, pValores)
            If Not rs.EOF Then fValor = rs.Fields("v").Value
            rs.Close()
        Catch ex As Exception
            CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Consulta: " & pOnde, 0)
        End Try
    End Function

    Private Function fTexto(ByVal pOnde As String, ByVal pSQL As String, ByVal ParamArray pValores() As Object) As String
        Return Trim(fValor(pOnde, pSQL, pValores) & "")
    End Function

    Private Function fNumero(ByVal pOnde As String, ByVal pSQL As String, ByVal ParamArray pValores() As Object) As Double
        Return Val(fValor(pOnde, pSQL, pValores) & "")
    End Function

    ' ---------------------------------------------------------------- people
    Public Sub CR_fGetNomePessoa(ByVal pCodPessoa As Integer)
        Dim rs As ADODB.Recordset
        CR_retNomePessoa = ""
        CR_retMatricula = 0
        On Error GoTo Erro
        rs = CR77Lib.CR_fConsulta("SELECT mteNomeExtenso, mteNroMatrExterno FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
        If Not rs.EOF Then
            CR_retNomePessoa = Trim(rs.Fields("mteNomeExtenso").Value & "")
            CR_retMatricula = CInt(Val(rs.Fields("mteNroMatrExterno").Value & ""))
        End If
        rs.Close()
        Exit Sub
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Consulta: Nome da Pessoa", 0)
    End Sub

    Public Function CR_fGetTipoBeneficiario(ByVal pCodPessoa As Integer) As String
        Return fTexto("Tipo de Beneficiário", "SELECT pffTipoBeneficiario AS v FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ?", pCodPessoa)
    End Function

    Public Function CR_fGetTipoBenefDepend(ByVal pCodPessoa As Integer, ByVal pNroDep As Short) As String
        Return fTexto("Tipo de Beneficiário", "SELECT depTipoBeneficiario AS v FROM DEPENDENTE WHERE depCodPessoa = ? AND depNroDepend = ?", pCodPessoa, pNroDep)
    End Function

    Public Function CR_fGetNomeDependente(ByVal pCodPessoa As Integer, ByVal pNroDep As Short) As String
        Return fTexto("Nome do Dependente", "SELECT depNomeDepend AS v FROM DEPENDENTE WHERE depCodPessoa = ? AND depNroDepend = ?", pCodPessoa, pNroDep)
    End Function

    Public Function CR_fBuscaCPF(ByVal pCodPessoa As Integer) As String
        Return fTexto("CPF", "SELECT pfiCPFNumeroDigito AS v FROM PESSOA_FISICA WHERE pfiCodPessoa = ?", pCodPessoa)
    End Function

    Public Function CR_fBuscaCPFDependente(ByVal pCodPessoa As Integer, ByVal pNroDep As Short) As String
        Return fTexto("CPF do Dependente", "SELECT depCPFNumeroDigito AS v FROM DEPENDENTE WHERE depCodPessoa = ? AND depNroDepend = ?", pCodPessoa, pNroDep)
    End Function

    ''' <summary>The birth date as read (a Date, or DBNull when unknown).</summary>
    Public Function CR_fGetDtNascim(ByVal pCodPessoa As Integer) As Object
        Return fValor("Data de Nascimento", "SELECT pfiDataNascim AS v FROM PESSOA_FISICA WHERE pfiCodPessoa = ?", pCodPessoa)
    End Function

    Public Function CR_fGetDtNascimDep(ByVal pCodPessoa As Integer, ByVal pNroDep As Short) As Object
        Return fValor("Data de Nascimento", "SELECT depDataNascDep AS v FROM DEPENDENTE WHERE depCodPessoa = ? AND depNroDepend = ?", pCodPessoa, pNroDep)
    End Function

    Public Function CR_fGetMatrExterna(ByVal pCodPessoa As Integer) As Integer
        Return CInt(fNumero("Matrícula", "SELECT mteNroMatrExterno AS v FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa))
    End Function

    ''' <summary>Last situation of the person ("3" = dismissed).</summary>
    Public Function CR_fGetUltSitPessoa(ByVal pCodPessoa As Integer) As String
        Return fTexto("Situação", "SELECT mteUltSituacao AS v FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
    End Function

    ''' <summary>Benefit points the person has (PESSOA_FIS_FUNC.pffNroPontosBenef).</summary>
    Public Function CR_fGetNroPontosBenef(ByVal pCodPessoa As Integer) As Short
        Return CShort(fNumero("Pontos", "SELECT pffNroPontosBenef AS v FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ?", pCodPessoa))
    End Function

    Public Sub CR_f76SetNroPontosBeneficio(ByVal pCodPessoa As Integer, ByVal pPontos As Short)
        On Error GoTo Erro
        CR77Lib.CR_sExecutaSQL("UPDATE PESSOA_FIS_FUNC SET pffNroPontosBenef = ? WHERE pffCodPessoa = ?", pPontos, pCodPessoa)
        Exit Sub
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Gravação: Pontos", 0)
    End Sub

    Public Function CR_f76GetCodCargoPessoa(ByVal pCodPessoa As Integer) As String
        Return fTexto("Cargo", "SELECT pffCodCargo AS v FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ?", pCodPessoa)
    End Function

    ' ---------------------------------------------------------------- imports
    ''' <summary>
    ''' The person with registration pMatricula in company pCodEmpresa (and branch pNroFilial, when
    ''' not 0; and a person type of grouping pCodAgrup, when given): the person's code, 0 when none,
    ''' minus the count when several match. The last three arguments are the callers' fixed
    ''' options and change nothing here.
    ''' </summary>
    Public Function CR_fGetMatrOuPessoa(ByVal pCodEmpresa As String, ByVal pNroFilial As Double, ByVal pCodAgrup As String, ByVal pOpcao As Integer, ByVal pMatricula As Double, ByVal pOpcao2 As Integer, ByVal pOpcao3 As Integer) As Integer
        Dim rs As ADODB.Recordset, n As Integer, lCod As Integer
        On Error GoTo Erro
        rs = CR77Lib.CR_fConsulta("SELECT mteCodPessoa FROM MATRICULA_EXTERNA" &
            " WHERE mteCodEmpresa = ? AND mteNroMatrExterno = ? AND (? = 0 OR mteNroFilial = ?)" &
            " AND (? = '' OR mteTipoPessoa IN (SELECT tpeCodTipo FROM TIPO_PESSOA WHERE tpeCodAgrupMatr = ?))",
            pCodEmpresa & "", pMatricula, pNroFilial, pNroFilial, pCodAgrup & "", pCodAgrup & "")
        Do While Not rs.EOF
            n = n + 1
            lCod = CInt(rs.Fields("mteCodPessoa").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        Return IIf(n > 1, -n, lCod)
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Consulta: Matrícula", 0)
        Return 0
    End Function

    ''' <summary>Registration grouping of a person type (TIPO_PESSOA).</summary>
    Public Function CR_f77GetAgrupMatr(ByVal pTipoPessoa As String) As String
        Return fTexto("Agrupamento", "SELECT tpeCodAgrupMatr AS v FROM TIPO_PESSOA WHERE tpeCodTipo = ?", pTipoPessoa & "")
    End Function

    ''' <summary>The first person with this CPF (punctuation ignored), 0 when none.</summary>
    Public Function CR_f77BuscaCodPessoaPeloCPF(ByVal pCPF As String, ByVal pOpcao As Integer) As Integer
        Return CInt(fNumero("CPF", "SELECT MIN(pfiCodPessoa) AS v FROM PESSOA_FISICA WHERE REPLACE(REPLACE(REPLACE(pfiCPFNumeroDigito, '.', ''), '-', ''), ' ', '') = ?", fDigitos(pCPF)))
    End Function

    ''' <summary>
    ''' How many active people of the company (not dismissed, admitted by pDataRef) have this CPF;
    ''' pCodPessoa gets the one admitted last.
    ''' </summary>
    Public Function CR_f77BuscaCodPessoaAtivaPeloCPFAdmissao(ByVal pCPF As String, ByVal pDataRef As Date, ByRef pCodPessoa As Integer) As Short
        Dim rs As ADODB.Recordset, n As Short
        On Error GoTo Erro
        pCodPessoa = 0
        rs = CR77Lib.CR_fConsulta("SELECT pfiCodPessoa FROM PESSOA_FISICA, MATRICULA_EXTERNA, PESSOA_FUNC" &
            " WHERE REPLACE(REPLACE(REPLACE(pfiCPFNumeroDigito, '.', ''), '-', ''), ' ', '') = ?" &
            " AND mteCodPessoa = pfiCodPessoa AND pfuCodPessoa = pfiCodPessoa AND mteCodEmpresa = ?" &
            " AND (mteUltSituacao <> '3' OR mteUltSituacao IS NULL) AND pfuDtInicioContrato <= ?" &
            " ORDER BY pfuDtInicioContrato DESC", fDigitos(pCPF), CR_CodEmpresa, pDataRef)
        Do While Not rs.EOF
            If n = 0 Then pCodPessoa = CInt(rs.Fields("pfiCodPessoa").Value)
            n = n + 1
            rs.MoveNext()
        Loop
        rs.Close()
        Return n
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Consulta: CPF", 0)
        Return 0
    End Function

    Private Function fDigitos(ByVal pTexto As String) As String
        Dim c As Char
        fDigitos = ""
        For Each c In pTexto & ""
            If Char.IsDigit(c) Then fDigitos = fDigitos & c
        Next
    End Function

    ' ---------------------------------------------------------------- names
    ''' <summary>Name of the benefit; the supplier, when given (not "" or 0), must be the benefit's.</summary>
    Public Function CR_fGetNomeBeneficio(ByVal pEmpBenef As String, ByVal pCodPrest As String, ByVal pCodBenef As String) As String
        pCodPrest = Trim(pCodPrest & "")
        If pCodPrest = "0" Then pCodPrest = ""
        Return fTexto("Benefício", "SELECT bnfDenominacao AS v FROM BENEFICIO WHERE bnfCodEmpresa = ? AND bnfCodBeneficio = ? AND (? = '' OR bnfCodPrestador = ?)",
            pEmpBenef & "", pCodBenef & "", pCodPrest, pCodPrest)
    End Function

    Public Function CR_fGetNomeFornecedor(ByVal pEmpPrest As String, ByVal pCodForn As String) As String
        Return fTexto("Fornecedor", "SELECT prsRazaoSocial AS v FROM PRESTADOR_BENEFICIO WHERE prsCodEmpresa = ? AND prsCodPrestador = ?", pEmpPrest & "", pCodForn & "")
    End Function

    Public Function CR_fGetNomeFolha(ByVal pEmpTpFolha As String, ByVal pCodFolha As String) As String
        Return fTexto("Folha", "SELECT tflDenominRotina AS v FROM TIPOFOLHA WHERE tflCodEmpresa = ? AND tflCodFolha = ?", pEmpTpFolha & "", pCodFolha & "")
    End Function

    ''' <summary>Payroll type of the payroll code (TIPOFOLHA.tflTipoFolha).</summary>
    Public Function CR_fGetTipoFolha(ByVal pEmpTpFolha As String, ByVal pCodFolha As String) As Short
        Return CShort(fNumero("Tipo de Folha", "SELECT tflTipoFolha AS v FROM TIPOFOLHA WHERE tflCodEmpresa = ? AND tflCodFolha = ?", pEmpTpFolha & "", pCodFolha & ""))
    End Function

    ''' <summary>Pay items are not kept per company here: pEmpRubrica does not narrow the lookup.</summary>
    Public Function CR_fGetRubNome(ByVal pEmpRubrica As String, ByVal pCodRubrica As Short) As String
        Return fTexto("Rubrica", "SELECT rubDenominacao AS v FROM RUBRICA WHERE rubCodigoRubrica = ?", pCodRubrica)
    End Function

    Public Function CR_fExisteRubrica(ByVal pEmpRubrica As String, ByVal pCodRubrica As Short) As Boolean
        Return fNumero("Rubrica", "SELECT COUNT(*) AS v FROM RUBRICA WHERE rubCodigoRubrica = ?", pCodRubrica) > 0
    End Function

    ''' <summary>Description of code pCodigo of characteristic pNome (TIPBENEF, UNBENEF ...).</summary>
    Public Function CR_fGetDescrCarac(ByVal pNome As String, ByVal pCodigo As String) As String
        Return fTexto("Característica", "SELECT carDescricao AS v FROM CARACTERISTICA WHERE carNome = ? AND carCodigo = ?", pNome & "", Trim(pCodigo & ""))
    End Function

    ''' <summary>
    ''' Registration of a supplier of the company: its code is the registration number, 14 digits
    ''' a CNPJ (type 1) and 11 digits a CPF (type 2). False when the supplier is unknown or its code
    ''' is neither.
    ''' </summary>
    Public Function CR_f77GetCnpjCpfFornecedor(ByVal pEmpPrest As String, ByVal pCodForn As String, ByRef pTipo As Short, ByRef pNrInscricao As String) As Boolean
        Dim sNumero As String = fDigitos(pCodForn)
        If fNumero("Fornecedor", "SELECT COUNT(*) AS v FROM PRESTADOR_BENEFICIO WHERE prsCodEmpresa = ? AND prsCodPrestador = ?", pEmpPrest & "", pCodForn & "") = 0 Then Return False
        If sNumero <> Trim(pCodForn & "") Or (Len(sNumero) <> 14 And Len(sNumero) <> 11) Then Return False
        pTipo = CShort(IIf(Len(sNumero) = 14, 1, 2))
        pNrInscricao = sNumero
        Return True
    End Function

    ' ---------------------------------------------------------------- checks
    ''' <summary>True when the table (pColuna "*") or the column exists in the database.</summary>
    Public Function CR_f77ExisteColunaTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
        If pColuna = "*" Then
            Return fNumero("Tabela", "SELECT COUNT(*) AS v FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND LOWER(TABLE_NAME) = LOWER(?)", pTabela) > 0
        End If
        Return fNumero("Coluna", "SELECT COUNT(*) AS v FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND LOWER(TABLE_NAME) = LOWER(?) AND LOWER(COLUMN_NAME) = LOWER(?)", pTabela, pColuna) > 0
    End Function

    ''' <summary>
    ''' Runs the caller's SELECT: rows found mean dependent records (pDescricao) exist, the
    ''' deletion is refused with a message and True is returned. An error refuses it too.
    ''' </summary>
    Public Function CR_fNaoPodeExcluir(ByVal pSQL As String, ByVal pDescricao As String) As Boolean
        Dim rs As ADODB.Recordset
        On Error GoTo Erro
        rs = CR77LibLogin.HSIS.BDConexao.Execute(pSQL)
        CR_fNaoPodeExcluir = Not rs.EOF
        rs.Close()
        If CR_fNaoPodeExcluir Then CR77Lib.oErr.CR_ExibeErros(811, pDescricao, MsgBoxStyle.Critical, "Exclusão", 1)
        Exit Function
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Exclusão", 0)
        Return True
    End Function

    Public Function CR_f76GetBenefVincCargo(ByVal pEmpBenef As String, ByVal pCodBenef As String, ByVal pEmpCargo As String, ByVal pCodCargo As String) As Boolean
        Return fNumero("Benefício x Cargo", "SELECT COUNT(*) AS v FROM BNF_BENEFICIO_CARGO WHERE bcrCodEmpBenef = ? AND bcrCodBeneficio = ? AND bcrCodEmpCargo = ? AND bcrCodCargo = ?",
            pEmpBenef & "", pCodBenef & "", pEmpCargo & "", pCodCargo & "") > 0
    End Function

    ''' <summary>Registration kind of a person type: 1 normal, 2 reduced (TIPO_PESSOA).</summary>
    Public Function CR_fGetCadNorRed(ByVal pTipoPessoa As String) As Short
        Return CShort(fNumero("Tipo de Pessoa", "SELECT tpeCadNorRed AS v FROM TIPO_PESSOA WHERE tpeCodTipo = ?", pTipoPessoa & ""))
    End Function

    ''' <summary>
    ''' Length of the department-code prefix of structure level pNivel: the levels of
    ''' ESTRUTURA_LOTACAO are numbered by their length; 17, the whole code, for an unknown level.
    ''' </summary>
    Public Function CR_fNroPosLot(ByVal pNivel As Short) As Short
        If fNumero("Estrutura da Lotação", "SELECT COUNT(*) AS v FROM ESTRUTURA_LOTACAO WHERE eslLotacaoNroSeql = ?", pNivel) > 0 Then Return pNivel
        Return 17
    End Function

    ''' <summary>
    ''' Edit mask and display format of a document number: 4 CNPJ, 5 CEI, 6 CPF. 0 when known, 1
    ''' otherwise.
    ''' </summary>
    Public Function CR_fGetMascEdicao(ByVal pTipo As Short, ByVal pEscopo As String, ByRef pMascara As String, ByRef pFormato As String) As Short
        Select Case pTipo
            Case 4 : pMascara = "##\.###\.###\/####\-##"
            Case 5 : pMascara = "##\.###\.#####\/##"
            Case 6 : pMascara = "###\.###\.###\-##"
            Case Else : Return 1
        End Select
        pFormato = Replace(pMascara, "#", "@")
        Return 0
    End Function

    ''' <summary>
    ''' True when the user is inside one of his restricted periods now (SIS_RESTRICAO_HORARIO). A
    ''' running generation (pProcAtivo above 0) does not lift it: the MDI form only holds its login
    ''' prompt meanwhile.
    ''' </summary>
    Public Function CR_f77VerificaRestrHorario(ByVal pUsuario As String, ByVal pProcAtivo As Short) As Boolean
        Dim sAgora As String = Format(Now, "HH:mm")
        Return fNumero("Horário Restrito", "SELECT COUNT(*) AS v FROM SIS_RESTRICAO_HORARIO WHERE rhoCodUsuario = ? AND (rhoDiaSemana = 0 OR rhoDiaSemana = ?)" &
            " AND ((rhoHoraInicial <= rhoHoraFinal AND ? >= rhoHoraInicial AND ? < rhoHoraFinal)" &
            " OR (rhoHoraInicial > rhoHoraFinal AND (? >= rhoHoraInicial OR ? < rhoHoraFinal)))",
            pUsuario & "", Weekday(Now), sAgora, sAgora, sAgora, sAgora) > 0
    End Function

    ''' <summary>1 when the company has open (status 0) benefit requests, else 0.</summary>
    Public Function CR_fVerifSolicitacaoBENEFs(ByVal pCodEmpresa As String, ByVal pModo As Short) As Short
        Return CShort(IIf(fNumero("Solicitações", "SELECT COUNT(*) AS v FROM SOLICITACAO_BENEF WHERE CodEmpresa = ? AND Status = 0", pCodEmpresa & "") > 0, 1, 0))
    End Function

    ' ---------------------------------------------------------------- combos
    ''' <summary>
    ''' Branches of the company the user may see, "number - name" with the number in ItemData
    ''' (modes 2 and 3 list the same).
    ''' </summary>
    Public Sub CR_sCarregaFiliais(ByVal pCombo As VB6ComboBox, ByVal pModo As Short)
        Dim rs As ADODB.Recordset, sSQL As String
        On Error GoTo Erro
        sSQL = "SELECT filNroFilial, filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? AND (filHabilitado = 0 OR filHabilitado IS NULL)"
        If CR77LibLogin.HSIS.UsrNivel <> 0 And (CR_TipoRestricao = 1 Or CR_TipoRestricao = 3) Then
            rs = CR77Lib.CR_fConsulta(sSQL & " AND filNroFilial IN (SELECT ufiNroFilial FROM SIS_USUARIO_FILIAL WHERE ufiCodUsuario = ? AND ufiCodEmpresa = ?)" &
                " ORDER BY filNroFilial", CR_CodEmpresa, CR77LibLogin.HSIS.UsrNome, CR_CodEmpresa)
        Else
            rs = CR77Lib.CR_fConsulta(sSQL & " ORDER BY filNroFilial", CR_CodEmpresa)
        End If
        pCombo.Clear()
        Do While Not rs.EOF
            pCombo.AddItem(rs.Fields("filNroFilial").Value & " - " & rs.Fields("filNomeFilial").Value, -1)
            pCombo.ItemData(pCombo.NewIndex) = CInt(rs.Fields("filNroFilial").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        Exit Sub
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Carga de Filiais", 0)
    End Sub

    ''' <summary>Beneficiary types "code-description" (characteristic TIPBENEF).</summary>
    Public Sub CR_sCarregaTpBeneficiarios(ByVal pCombo As VB6ComboBox)
        sCarregaCombo(pCombo, "SELECT carCodigo AS c, carDescricao AS d FROM CARACTERISTICA WHERE carNome = ? ORDER BY carCodigo", "Tipos de Beneficiário", "TIPBENEF")
    End Sub

    ''' <summary>Person (contract) types "code-description" (TIPO_PESSOA); both modes list them all.</summary>
    Public Sub CR_sCarregaTpPess(ByVal pCombo As VB6ComboBox, ByVal pModo As Short)
        sCarregaCombo(pCombo, "SELECT tpeCodTipo AS c, tpeDescricao AS d FROM TIPO_PESSOA ORDER BY tpeCodTipo", "Tipos de Pessoa")
    End Sub

    Private Sub sCarregaCombo(ByVal pCombo As VB6ComboBox, ByVal pSQL As String, ByVal pOnde As String, ByVal ParamArray pValores() As Object)
        Dim rs As ADODB.Recordset
        On Error GoTo Erro
        rs = CR77Lib.CR_fConsulta(pSQL, pValores)
        pCombo.Clear()
        Do While Not rs.EOF
            pCombo.AddItem(Trim(rs.Fields("c").Value & "") & "-" & Trim(rs.Fields("d").Value & ""), -1)
            rs.MoveNext()
        Loop
        rs.Close()
        Exit Sub
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Carga de " & pOnde, 0)
    End Sub
End Class
