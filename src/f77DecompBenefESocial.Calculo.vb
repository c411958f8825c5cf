' Splits one benefit amount among a person's beneficiaries and writes one detail line per
' beneficiary through GravaValor, after deleting the FICHAFINANC_DETALHE_BENEF lines that hold the
' same payroll key and benefit rubrics. The form's option buttons select the mode. One writes the
' whole value as a single line. Another builds the beneficiary list from the individual history
' table, the current option table, or both, and then splits by band value or in equal shares. The
' list lives in B_BEN.VtBnfr, and each entry is matched against the band chain in B_BEN.BFX_E that
' starts at the titular's Ender found in B_BEN.BNF_E. The history and table look-ups run as GoTo
' blocks that return through a small stack of label codes, and dsetdet and dsethea must already be
' positioned on the current payroll record.
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports VB = Microsoft.VisualBasic                                 'Visual Basic functions
Imports stdole

Imports ADODB
Imports CRRDOCode_77
Imports CRRDOCode_76
Imports CR77Lib
Imports CR77Tipos
Imports CR77LibLogin
Imports CR77LibFAD
Imports VBLibrary

Partial Class f77DecompBenefESocial
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Most inputs come from the shared B_BEN structure, the form controls and the positioned
    ''' recordsets, not from the arguments. pValor feeds only the single-line mode, the equal-share
    ''' split and the remainder given to the last beneficiary. pCodRubrica, pCodBenef and
    ''' pCodFornecedor are handed on to GravaValor for every written line.
    ''' </summary>
    Private Function fCalcBeneficio(ByRef pCodBenef As String, ByRef pCodRubrica As Short, ByRef pValor As Double, ByRef pCodFornecedor As String) As Boolean
        'Declaraçaão de Varaveis
        Dim rsIsenHis As ADODB.Recordset
        Dim rsBenef As ADODB.Recordset
        Dim rsRubrica As ADODB.Recordset

        ' Holds the days from the inclusion date to month end, used only to prorate the band value
        ' for CST0004.
        Dim vlDiasAfast As Short
        Dim vlSalMin As Double
        ' p is reused for several separate walks: the BNF_E search, the BFX_E chain, the VtBnfr
        ' scans and the digit parse. Its value is meaningful only inside each walk.
        Dim j As Short, p As Short
        ' x is the current VtBnfr index. z only receives the return of CR_ExibeErros.
        Dim x As Short, z As Short
        ' Start index of the titular's band chain in BFX_E, or -1 while pCodBenef has not been
        ' found in BNF_E.
        Dim y As Short
        Dim IndRub As Short

        Dim rsFaixaAceita As ADODB.Recordset                                        'Recordset para manipular faixas
        Dim rsFaixaAceitaAux As ADODB.Recordset                                     'Recordset auxiliar para manipular faixas
        Dim vlFaixaSal As Double                                                    'objeto para receber valor da faixa salarial
        Dim PercentAssociadoAux As Double                                           'objeto auxiliar para receber percentual do associado de acordo com as faixas
        ' Set from the prefix of P_besCodTabela: 0 with no table, 1 for '#code', 4 for '#code*n'
        ' and 2 for '%code'. Any non-zero value makes table lookup replace the per-person band.
        Dim PercentLimite As Short                                                  'objeto para receber percentual limite de acordo com as faixas
        Dim PercentLimiteAux As Double

        ' vlBenefTotal is the PercEmp share taken out of the band value, and vlBenefEmp is what is
        ' left and written for the beneficiary.
        Dim vlBenefTotal As Double
        Dim vlBenefEmp As Double
        ' Running sums over the lines written so far. vlTotBenefBen is what the last beneficiary's
        ' remainder is computed from.
        Dim vlTotBenefEmp As Double
        Dim vlTotBenefBen As Double

        Dim vlSalMinAux As Double
        ' Counts lines written in this pass. When it equals qdadeBenefs, the current line is the
        ' last one.
        Dim ptos As Short
        ' Number of beneficiaries not flagged as excluded. It is the divisor of the equal-share
        ' split.
        Dim qdadeBenefs As Short
        Dim NroFaixa As Short
        Dim NroFaixaTab As Short
        Dim Enquadramento As Short
        Dim EnquadramentoAux As Short
        ' Double duty: while building from history, True means an existing VtBnfr entry was found.
        ' During decomposition, True after Tratadatas stops the walk of the band chain.
        Dim NaoAchou As Boolean
        ' Return-address stack for the GoTo blocks. Code 2 returns to OpcaoFFINANC and code 10
        ' returns to RetornoFaixa; CaseTipoDeFixas pops and dispatches.
        Dim Csr = New Stack(Of Integer)

        ' Any runtime error jumps to TrataErro, which reports it and resumes at Sair so the
        ' recordsets are still closed.
        On Error GoTo TrataErro
        Dim StrAux As String = ""
        Dim TipoDependente As String = ""
        Dim DataNascim As String = ""
        Dim TipoDependenteAux As String = ""
        Dim StrVazia As String = ""
        Dim CodTabelaOK As String = ""
        Dim CodEmpresaAux As String = ""

        ' Single-line mode: no beneficiary list is built and the whole value is written once.
        If opFormaDecomposicao(2).Value = True Then
            'Verificar se já existe registro, se já existe excluir o registro
            Dim vlExisteBenef As Short
            ' fExisteBenef is consulted only when the check box is set. Otherwise the line is
            ' always rewritten.
            If chkExistBenef.Value = 1 Then
                vlExisteBenef = fExisteBenef(pCodBenef)
            Else
                vlExisteBenef = 1
            End If
            ' Any result other than 1 leaves the existing lines untouched and writes nothing.
            If vlExisteBenef = 1 Then
                'INICIO DESPREZA BENEFICIO DO FORNECEDOR DE SAUDE - CADA_BENEF - 16/05/2018
                StrAux = "DELETE FROM FICHAFINANC_DETALHE_BENEF "
                'FIM DESPREZA BENEFICIO DO FORNECEDOR DE SAUDE - CADA_BENEF
                StrAux = StrAux & " WHERE finCodPessoa=" & dsetdet.Fields("finCodPessoa").Value
                ' With the person filter above, the key is competence, both payroll types,
                ' characteristic and start of validity, all from the current dsetdet row. Text
                ' columns are quoted, and the date is formatted for the database class by
                ' CR_FormatData.
                StrAux = StrAux & " AND finDataCompet=" & dsetdet.Fields("finDataCompet").Value
                StrAux = StrAux & " AND finTipoFolha='" & dsetdet.Fields("finTipoFolha").Value & "'"
                StrAux = StrAux & " AND finTipoFolhaSecund='" & dsetdet.Fields("finTipoFolhaSecund").Value & "'"
                StrAux = StrAux & " AND finCaracFolha=" & dsetdet.Fields("finCaracFolha").Value
                StrAux = StrAux & " AND finDtInicVigencia = " & oLib.CR_FormatData(CStr(dsetdet.Fields("finDtInicVigencia").Value), HSIS.BDClasse)


                'Configurar SQL de Deleção para Contemplar as Rubricas BNF Lidas
                For IndRub = 1 To VB6ArrayMethods.UBound6(vtBRRubBenef, 1)
                    ' The first rubric opens a parenthesised OR group, closed by the ')' after the
                    ' loop. For example, codes 10 and 12 give AND (finCodigoRubrica = 10 OR
                    ' finCodigoRubrica = 12). The list is read from index 1 upward.
                    If IndRub = 1 Then
                        StrAux = StrAux & " AND (finCodigoRubrica = " & vtBRRubBenef(IndRub)                 'Deleta Somente as rubricas informadas.
                    Else
                        StrAux = StrAux & " OR finCodigoRubrica = " & vtBRRubBenef(IndRub)
                    End If
                Next
                StrAux = StrAux & ")"

                ' Only rows with identification type 0 are removed, so lines with any other
                ' identification type survive the rewrite.
                StrAux = StrAux & " AND finCodigoIdentificacaoTipo = 0"
                HSIS.BDConexao.Execute(StrAux)
                ' The whole amount, truncated to two decimals, goes to the titular (dependent 0).
                ' x is still 0 here.
                oFFDet.ValorMonetario = oLib.CR_fTrunca(pValor, 2)
                oFFDet.NroDependente = 0
                GravaValor(pCodRubrica, pCodBenef, StrVazia, pCodFornecedor, x)

            End If

        Else

            'Retorna a Data de Nascimento, se for Idade Exata
            'Retorna a Tabela se Houver
            If B_BEN.P_besCodTabela <> "" Then
                ' '#' marks a table driven by exact age. An optional '*n' suffix gives the band to
                ' fall back on.
                If VB.Left(B_BEN.P_besCodTabela, 1) = "#" Then

                    ' NroFaixa temporarily holds the position of '*'. For '#ABC*3' it is 5, so
                    ' Mid(…, 2, 3) yields 'ABC' and the text after it yields EnquadramentoAux = 3.
                    NroFaixa = Strings.InStr(Trim(B_BEN.P_besCodTabela), "*")
                    If NroFaixa <> 0 Then
                        CodTabelaOK = Strings.Mid(B_BEN.P_besCodTabela, 2, NroFaixa - 2)
                        EnquadramentoAux = CShort(Val(Strings.Mid(B_BEN.P_besCodTabela, NroFaixa + 1)))
                        PercentLimite = 4                                                'Decompoe valor e empresa assume percentual limite
                    Else
                        ' Without '*', everything after '#' is the table code.
                        CodTabelaOK = Strings.Mid(Trim(B_BEN.P_besCodTabela), 2)   'Tira Sinal.
                        PercentLimite = 1                                               'Identificador de idade exata
                    End If

                ElseIf VB.Left(B_BEN.P_besCodTabela, 1) = "%" Then

                    ' '%' strips the sign the same way. Any other prefix leaves PercentLimite at 0
                    ' and CodTabelaOK empty.
                    PercentLimite = 2                                               'Identificador de percentual de 1. depen (Implantar Outros Casos)
                    CodTabelaOK = Strings.Mid(Trim(B_BEN.P_besCodTabela), 2)   'Tira Sinal.

                End If

            Else
                ' No table: each beneficiary keeps its own band setting.
                PercentLimite = 0
                CodTabelaOK = ""

            End If

            'R– Montagem do Array de BENEFICIARIOS

            y = -1                                                                      'Localização de Dados da Pessoa (Titular)
            ' The first BNF_E entry whose code equals the upper-cased benefit code gives the start
            ' of its band chain.
            For p = 0 To VB6ArrayMethods.UBound6(B_BEN.BNF_E, 1)
                If B_BEN.BNF_E(p).CdBenef = UCase(pCodBenef) Then
                    y = B_BEN.BNF_E(p).Ender
                    Exit For
                End If
            Next

            ' Without a chain there is nothing to decompose, so only the message is shown and
            ' nothing is deleted or written.
            If y = -1 Then
                oErr.CR_Msg(324, 16, "Calcula Benefícios")                        'As faixas decompostas não foram montadas
            Else


                'PASSO1-> Montar o Array com Todos os Benefeciarios
                ReDim B_BEN.VtBnfr(0)                                                               'Atribui um tamanho inicial qualquer
                'PASSO2-> Montar SQL de Consulta
                If Not opAssIndBenef(0).Value Then                                                  'PASSO2.1-> Montar SQL de Consulta-Associado de Acordo com a Fihanfinanc.
                    ' Pushing 2 makes CaseTipoDeFixas come back to OpcaoFFINANC once the history
                    ' list is complete.
                    Csr.Push(2)
                    GoTo TratamentoHIST_INDIV
                Else
                    ' On this route qdadeBenefs is still 0 and the list comes only from
                    ' BNF_OPCAO_PESSOA.
                    GoTo Buscalan
                End If
' Reached only after the history list was built and counted.
OpcaoFFINANC:
                'PASSO3->
                If opAssIndBenef(1).Value Then                                                      'PASSO2.1›Se Estiver no Beneficio não deve iniciar tyestes com Ficha Financeira
                    ' With the history-only option, an empty active list ends the calculation
                    ' without deleting or writing anything.
                    If qdadeBenefs <= 0 Then                                                        'PASSO3-> Se estiver tratando benef com quantidade de benef por DEP titular
                        GoTo NaoTemBenefDEsteFornec                                                 'Não assume Ficha Financeira Inicial sem Benef.
                    End If
                End If

Buscalan:
                ' The first option always rebuilds from the option table. The third option does so
                ' only when history left no active beneficiary, discarding the history list. The
                ' second option keeps the history list.
                If opAssIndBenef(0).Value Or ((opAssIndBenef(2).Value) And qdadeBenefs = 0) Then    'Em Casos em que não existe Benefici, assume um registro zero
                    ReDim B_BEN.VtBnfr(0)
                    ' Person options outer-joined to their dependent rows. The %, @ and $[ ]
                    ' markers and the join form are the dialect that oSQL.CR_Traduz converts into
                    ' the SQL actually executed.
                    StrAux = "SELECT OP.*,"
                    StrAux = StrAux & "D.*"
                    StrAux = StrAux & " FROM (BNF_OPCAO_PESSOA OP LEFT JOIN DEPENDENTE D"
                    StrAux = StrAux & " ON OP.bopCodPessoa=D.depCodPessoa NULL and"
                    StrAux = StrAux & "    OP.bopNroDependente=D.depNroDepend NULL)"

                    StrAux = StrAux & " WHERE OP.bopCodPessoa=%" & dsethea.Fields("fihCodPessoa").Value
                    ' Dependents born after the end of validity are left out. The Null branch
                    ' keeps the titular's row, which has no dependent match.
                    StrAux = StrAux & " AND (D.depDataNascDep <= @" & dsethea.Fields("fihDtFimVigencia").Value
                    StrAux = StrAux & " OR D.depDataNascDep is Null)"

                    StrAux = StrAux & " AND OP.bopCodBeneficio=$[" & pCodBenef & "]"
                    ' For this customer, dependents whose exclusion date is on or before the end
                    ' of validity are also left out.
                    If HSIS.CustomID = "CST0088" Then
                        StrAux = StrAux & " AND (D.depDataExcAssMedDirf > @" & dsethea.Fields("fihDtFimVigencia").Value        'Retirar Se não For Fornecedor Benef de Saúde
                        StrAux = StrAux & " OR D.depDataExcAssMedDirf is Null)"
                    End If

                    ' Highest dependent number first, then plan and band, which fixes the order in
                    ' which lines are written.
                    StrAux = StrAux & " ORDER BY OP.bopNroDependente DESC,OP.bopCodPlano,OP.bopNroFaixa"


                    With oSQL
                        ' If translation fails, the message and generated SQL are shown and the
                        ' function exits through Sair.
                        If Not .CR_Traduz(StrAux, False) Then
                            z = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Calcula Benefícios", 0)
                            GoTo Sair
                        End If
                        rsIsenHis = HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)
                    End With

                    'Salva os registros na Array VtBNFR(se estiver ativo)
                    x = 0                                                                   'Contador de beneficiarios que deve decompor
                    ' Counter restarts because the list is rebuilt from scratch.
                    qdadeBenefs = 0
                    Do While Not (rsIsenHis.EOF)
                        x = x + 1
                        qdadeBenefs = qdadeBenefs + 1
                        ' The array grows by one per row. Index 0 stays as an unused placeholder.
                        ReDim Preserve B_BEN.VtBnfr(x)                                              'Redimensiona a tabela a ser lançado o beneficiario
                        B_BEN.VtBnfr(x).bopNroDependente = rsIsenHis.Fields("bopNroDependente").Value
                        B_BEN.VtBnfr(x).bopCodPlano = "" & rsIsenHis.Fields("bopCodPlano").Value
                        ' Prefixing '0' makes a Null column yield 0 instead of raising a
                        ' conversion error.
                        B_BEN.VtBnfr(x).bopNroFaixa = 0 & rsIsenHis.Fields("bopNroFaixa").Value
                        B_BEN.VtBnfr(x).bopEnquadramento = 0 & rsIsenHis.Fields("bopEnquadramento").Value
                        B_BEN.VtBnfr(x).depTipoBeneficiario = "" & rsIsenHis.Fields("depTipoBeneficiario").Value
                        B_BEN.VtBnfr(x).depDataNascDep = "" & rsIsenHis.Fields("depDataNascDep").Value
                        B_BEN.VtBnfr(x).depCPF = "" & rsIsenHis.Fields("depCPFNumeroDigito").Value
                        ' Option-table rows carry no occurrence, so every one of them starts as
                        ' active.
                        B_BEN.VtBnfr(x).depExcluido = 0
                        ' The inclusion date is read only for CST0004, the only case that prorates
                        ' by it.
                        If HSIS.CustomID = "CST0004" Then
                            B_BEN.VtBnfr(x).bopDataInclusaoBenef = "" & rsIsenHis.Fields("bopDataInclusaoBenef").Value
                        Else
                            B_BEN.VtBnfr(x).bopDataInclusaoBenef = ""
                        End If
                        rsIsenHis.MoveNext()
                    Loop
                End If

                ' No active beneficiary after either route: nothing is deleted or written.
                If qdadeBenefs = 0 Then
                    GoTo NaoTemBenefDEsteFornec
                End If


                'DESPREZA DECOMPOSICAO UTILIZANDO BENEFICIOS DO FORNECEDOR DE SAUDE - CADA_BENEF - 16/05/2018
                StrAux = "DELETE FROM FICHAFINANC_DETALHE_BENEF "
                ' Same delete as in single-line mode, run only once it is known that there are
                ' beneficiaries to write.
                StrAux = StrAux & " WHERE finCodPessoa=" & dsetdet.Fields("finCodPessoa").Value
                StrAux = StrAux & " AND finDataCompet=" & dsetdet.Fields("finDataCompet").Value
                StrAux = StrAux & " AND finTipoFolha='" & dsetdet.Fields("finTipoFolha").Value & "'"
                StrAux = StrAux & " AND finTipoFolhaSecund='" & dsetdet.Fields("finTipoFolhaSecund").Value & "'"
                StrAux = StrAux & " AND finCaracFolha=" & dsetdet.Fields("finCaracFolha").Value
                StrAux = StrAux & " AND finDtInicVigencia = " & oLib.CR_FormatData(CStr(dsetdet.Fields("finDtInicVigencia").Value), HSIS.BDClasse)

                'Configuraçaão de Nova SQL para Deleção para contemplar as Rubricas BNF Lidas
                For IndRub = 1 To VB6ArrayMethods.UBound6(vtBRRubBenef, 1)
                    If IndRub = 1 Then
                        StrAux = StrAux & " AND (finCodigoRubrica = " & vtBRRubBenef(IndRub)
                    Else
                        StrAux = StrAux & " OR finCodigoRubrica = " & vtBRRubBenef(IndRub)
                    End If
                Next
                StrAux = StrAux & ")"

                StrAux = StrAux & " AND finCodigoIdentificacaoTipo = 0"


                ' Skipped for CSTXXXX, whose existing lines are kept.
                If HSIS.CustomID <> "CSTXXXX" Then
                    HSIS.BDConexao.Execute(StrAux)   'Retirar por Causa de preservação da Formula
                End If
                vlBenefTotal = 0
                vlBenefEmp = 0
                vlTotBenefEmp = 0
                vlTotBenefBen = 0
                ptos = 0

                ' Starts at 1 because index 0 is the placeholder left by ReDim(0).
                For x = 1 To VB6ArrayMethods.UBound6(B_BEN.VtBnfr, 1)
                    'Todo inicio de Leitura de um Beneficiario se não estiver Excluido
                    If B_BEN.VtBnfr(x).depExcluido = 0 Then

                        'ORGANIZAR O TIPO DE FAIXA COM BASE NA DATA DE NASCIMENTO


                        'Verifica Data de Nascimento do Dependente para Checar a Faixa Etaria
                        'Toda vez que existir uma mudança de faixa deve considerar o ultimo dia do mes 
                        'anterior a mudança.
                        If (B_BEN.VtBnfr(x).bopNroDependente = 0) Then

                            ' The titular (dependent 0) takes its type from the payroll header and
                            ' its birth date from the person record.
                            TipoDependente = "" & dsethea.Fields("fihTipoBeneficiario").Value
                            DataNascim = oModObj.CR_fGetDtNascim(dsethea.Fields("fihCodPessoa").Value) & ""

                        Else
                            TipoDependente = "" & B_BEN.VtBnfr(x).depTipoBeneficiario
                            DataNascim = "" & B_BEN.VtBnfr(x).depDataNascDep

                        End If

                        'Verifica a Faixa do Empregado
                        NroFaixa = B_BEN.VtBnfr(x).bopNroFaixa
                        ' Band 0 is treated as band 1 for the fixed-band match below.
                        If NroFaixa = 0 Then NroFaixa = 1
                        Enquadramento = B_BEN.VtBnfr(x).bopEnquadramento
                        'Original PassIvel de Critica

                        If PercentLimite <> 0 Then
                            ' When a table code is configured, the per-person fixed band is
                            ' ignored and the table or date logic below decides the band.
                            If CodTabelaOK <> "" Then
                                Enquadramento = 0
                            End If
                        End If

                        'Procura no Array o Cod do Plano e a Faixa para Decompor o Valor relativo a esta
                        NaoAchou = False
                        ' Walks the linked chain through Rlink from the titular's start until -1.
                        p = y
                        Do While p <> -1

                            ' A chain node applies only if both the plan (compared upper-cased)
                            ' and the beneficiary type match.
                            If B_BEN.BFX_E(p).CdPlano = UCase(B_BEN.VtBnfr(x).bopCodPlano) And B_BEN.BFX_E(p).TpBenef = TipoDependente Then

                                'VERIFICA SE FOI PASSADA UMA FAIXA ESPECIFICA COMO ANTERIOR
                                If Enquadramento = 0 Then

                                    'PercentLimite->0=SemPLImite	1=IdadeExataEmp 2=% da 1. Dep / 4=IdadeExataParcial
                                    If PercentLimite = 1 Or PercentLimite = 4 Then                  'É o caso IdadeExata com Plano Fornecedor
                                        ' The exact-age variants hand the whole work to
                                        ' Tratafaixas and stop the walk for this beneficiary.
                                        Tratafaixas(PercentLimite, rsFaixaAceitaAux, EnquadramentoAux, vlFaixaSal, rsRubrica)
                                        Exit Do
                                    Else

                                        ' A result of 1 from Tratadatas ends the calculation at
                                        ' once. NaoAchou set afterwards stops the walk for this
                                        ' beneficiary.
                                        If Tratadatas(DataNascim, j, p, vlSalMin, x, vlDiasAfast, PercentLimite, NroFaixaTab, vlBenefTotal, PercentAssociadoAux, PercentLimiteAux, vlBenefEmp, _
                                                      pValor, ptos, qdadeBenefs, vlTotBenefBen, vlTotBenefEmp, NaoAchou, CodEmpresaAux, CodTabelaOK, rsFaixaAceita, vlSalMinAux, _
                                                      TipoDependente, StrVazia, pCodRubrica, pCodBenef, pCodFornecedor) = 1 Then GoTo Sair
                                        If NaoAchou Then Exit Do
                                    End If

                                Else
                                    ' With a fixed band, only the node whose band number equals it
                                    ' is used.
                                    If NroFaixa = B_BEN.BFX_E(p).NFaixa Then
                                        'Achou Faixa para Somar e Decompor
                                        If opFormaDecomposicao(0).Value Then
                                            vlSalMin = B_BEN.BFX_E(p).VALOR
                                            If HSIS.CustomID = "CST0004" Then
                                                If (VB6Methods.IsDate6(B_BEN.VtBnfr(x).bopDataInclusaoBenef)) Then
                                                    ' Prorates when inclusion falls in the month of
                                                    ' validity but not on day 1. For inclusion on the
                                                    ' 11th of a 30-day month, 30 - 11 + 1 = 20 days, so
                                                    ' a band value of 300 becomes 300 / 30 * 20 = 200.
                                                    If Year(B_BEN.VtBnfr(x).bopDataInclusaoBenef) = Year(dsetdet.Fields("finDtInicVigencia").Value) And Month(B_BEN.VtBnfr(x).bopDataInclusaoBenef) = Month(dsetdet.Fields("finDtInicVigencia").Value) Then
                                                        If DateAndTime.Day(B_BEN.VtBnfr(x).bopDataInclusaoBenef) <> 1 Then
                                                            vlDiasAfast = oLib.CR_fUltimoDiaMes(Month(B_BEN.VtBnfr(x).bopDataInclusaoBenef), Year(B_BEN.VtBnfr(x).bopDataInclusaoBenef))
                                                            vlDiasAfast = vlDiasAfast - DateAndTime.Day(B_BEN.VtBnfr(x).bopDataInclusaoBenef) + 1
                                                            vlSalMin = VB6Methods.Format6(B_BEN.BFX_E(p).VALOR / 30 * vlDiasAfast, "#,##0.00", 0, 0)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            ' Example: a band value of 200 with PercEmp 30 gives
                                            ' vlBenefTotal 60 and vlBenefEmp 140. Format6 rounds
                                            ' both to two decimals.
                                            vlBenefTotal = VB6Methods.Format6(vlSalMin * (B_BEN.BFX_E(p).PercEmp / 100), "#,##0.00", 0, 0)
                                            vlBenefEmp = VB6Methods.Format6(vlSalMin - vlBenefTotal, "#,##0.00", 0, 0)
                                        Else
                                            ' The equal-share form ignores the band value. For
                                            ' example, pValor 100 with 3 beneficiaries gives 33.33
                                            ' each.
                                            vlBenefEmp = oLib.CR_fTrunca(pValor / qdadeBenefs, 2)
                                            vlBenefTotal = 0

                                        End If
                                        ptos = ptos + 1

                                        ' The last beneficiary takes what earlier lines left of
                                        ' pValor, never below 0. For example, 100 - 66.66 = 33.34,
                                        ' which absorbs the truncation remainder.
                                        If ptos = qdadeBenefs Then
                                            If HSIS.CustomID <> "CSTXXXX" Then
                                                oFFDet.ValorMonetario = oLib.CR_fTrunca(pValor - vlTotBenefBen, 2)
                                                If oFFDet.ValorMonetario < 0 Then
                                                    oFFDet.ValorMonetario = 0
                                                End If
                                            Else
                                                ' For CSTXXXX the last line gets its own share like
                                                ' the others.
                                                oFFDet.ValorMonetario = oLib.CR_fTrunca(vlBenefEmp, 2)
                                            End If
                                        Else
                                            'Coloca Benef na Tabela FFdetalheBenef's
                                            oFFDet.ValorMonetario = oLib.CR_fTrunca(vlBenefEmp, 2)
                                        End If
                                        ' The line is written under the beneficiary's dependent
                                        ' number, and its VtBnfr index is passed along.
                                        oFFDet.NroDependente = B_BEN.VtBnfr(x).bopNroDependente

                                        GravaValor(pCodRubrica, pCodBenef, StrVazia, pCodFornecedor, x)

                                        ' Totals are updated only after the write, so the
                                        ' remainder above never includes the current line.
                                        vlTotBenefEmp = vlTotBenefEmp + vlBenefTotal
                                        vlTotBenefBen = vlTotBenefBen + vlBenefEmp

                                        'Achou Beneficio e Colocou-o na Tabela -> Sai do Loop
                                        Exit Do
                                    End If
                                End If
                            End If
                            ' Moves to the next chain node when this one did not match or did not
                            ' end the walk.
                            p = B_BEN.BFX_E(p).Rlink
                            ' Lets the form process messages during long chains.
                            VB6Methods.DoEvents6()
                        Loop

                    End If                                                              'Beneficiario Não Esta Excluido no Mes de Ref
                Next                                                                    'TERMINO DO LOOP DAS FUNCIONAIS

' Empty-list exits land here and fall through to cleanup.
NaoTemBenefDEsteFornec:

            End If

        End If

' Common exit: every path, including errors, closes whichever recordsets were opened.
Sair:
        If Not (rsIsenHis Is Nothing) Then
            rsIsenHis.Close()
        End If
        rsIsenHis = Nothing

        If Not (rsBenef Is Nothing) Then
            rsBenef.Close()
        End If
        rsBenef = Nothing

        If Not (rsRubrica Is Nothing) Then
            rsRubrica.Close()
        End If
        rsRubrica = Nothing

        If Not (rsFaixaAceita Is Nothing) Then
            rsFaixaAceita.Close()
        End If
        rsFaixaAceita = Nothing

        Exit Function

' Shows the error twice: in a message box and through CR_ExibeErros. Then cleanup runs.
TrataErro:
        MessageBox.Show(Err.Description, "Aviso teste erro - fCalcBeneficio")
        z = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Calcula Benefícios", 0)
        Resume Sair
        Resume

' History block, reached by GoTo with 2 on the stack. It merges the individual history into
' VtBnfr.
TratamentoHIST_INDIV:
        'Seleção de Todos os Ultimos Regis. do Hist Indivi para escolher qual BNF fornec
        StrAux = "SELECT HI.*, D.*"
        StrAux = StrAux & " FROM (BNF_HIST_INDIV HI LEFT JOIN DEPENDENTE D"
        StrAux = StrAux & " ON HI.bhiCodPessoa=D.depCodPessoa NULL and"
        StrAux = StrAux & "    HI.bhiNroBeneficiario=D.depNroDepend NULL)"

        StrAux = StrAux & " WHERE HI.bhiCodPessoa=%" & dsethea.Fields("fihCodPessoa").Value
        StrAux = StrAux & " AND HI.bhiCodBeneficio=$[" & pCodBenef & "]"

        ' Occurrence types 0, 1 and 2 count only if dated on or before the end of validity.
        StrAux = StrAux & " AND ((HI.bhiTipoOcorrencia = %0"
        StrAux = StrAux & " AND  HI.bhiDataOcorrencia <=@" & dsethea.Fields("fihDtFimVigencia").Value & ")"
        StrAux = StrAux & " OR (HI.bhiTipoOcorrencia = %1"
        StrAux = StrAux & " AND  HI.bhiDataOcorrencia <=@" & dsethea.Fields("fihDtFimVigencia").Value & ")"
        StrAux = StrAux & " OR (HI.bhiTipoOcorrencia = %2"
        StrAux = StrAux & " AND  HI.bhiDataOcorrencia <=@" & dsethea.Fields("fihDtFimVigencia").Value & "))"

        If HSIS.CustomID = "CST0088" Then
            StrAux = StrAux & " AND (D.depDataExcAssMedDirf > @" & dsethea.Fields("fihDtFimVigencia").Value        'Retirar Se não For Fornecedor Benef de Saúde
            StrAux = StrAux & " OR D.depDataExcAssMedDirf is Null)"
        End If
        ' Ordered by date ascending within each beneficiary, so the latest occurrence for a
        ' dependent and plan is the one left in the list.
        StrAux = StrAux & " ORDER BY HI.bhiNroBeneficiario DESC,HI.bhiDataOcorrencia ASC, HI.bhiTipoOcorrencia DESC, HI.bhiCodPlano ASC, HI.bhiNroFaixa ASC"

        With oSQL
            If Not .CR_Traduz(StrAux, False) Then
                z = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Calcula Benefícios", 0)
                GoTo Sair
            End If
            rsIsenHis = HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)
        End With

        'Salva os registros na Array VtBNFR(se estiver ativo)
        x = 0                                                           'Contador de beneficiarios que deve decompor

        Do While Not (rsIsenHis.EOF)

            NaoAchou = False
            ' A dependent and plan already in the list are overwritten in place. The last matching
            ' index wins.
            For p = 1 To VB6ArrayMethods.UBound6(B_BEN.VtBnfr, 1)
                'Use Relational Table
                If B_BEN.VtBnfr(p).bopNroDependente = rsIsenHis.Fields("bhiNroBeneficiario").Value And B_BEN.VtBnfr(p).bopCodPlano = rsIsenHis.Fields("bhiCodplano").Value Then
                    x = p
                    NaoAchou = True
                End If
            Next
            If NaoAchou = False Then
                ' A new dependent and plan pair is appended after the current upper bound.
                x = VB6ArrayMethods.UBound6(B_BEN.VtBnfr, 1) + 1
                ReDim Preserve B_BEN.VtBnfr(x)                              'Redimensiona a tabela a ser lançado o beneficiario
            End If

            B_BEN.VtBnfr(x).bopNroDependente = rsIsenHis.Fields("bhiNroBeneficiario").Value
            B_BEN.VtBnfr(x).bopCodPlano = "" & rsIsenHis.Fields("bhiCodplano").Value
            If HSIS.CustomID = "CST0004" Then
                B_BEN.VtBnfr(x).bopDataInclusaoBenef = "" & rsIsenHis.Fields("bhiDataInclusaoBenef").Value
            Else
                B_BEN.VtBnfr(x).bopDataInclusaoBenef = ""
            End If

            ' With no special band (Null framing, or framing 1 without a special band), the band
            ' is taken from the digits of bhiNroFaixa.
            If IsDBNull(rsIsenHis.Fields("bhiEnquadramento").Value) OrElse (rsIsenHis.Fields("bhiEnquadramento").Value = 1 AndAlso IsDBNull(rsIsenHis.Fields("bhiNroFaixaEsp").Value)) Then
                StrAux = "" & rsIsenHis.Fields("bhiNroFaixa").Value              'Seguindo a Linha.
                p = VB6Methods.Len6(StrAux)
                TipoDependenteAux = ""
                ' Keeps the first run of digits, skipping leading non-digits and stopping at the
                ' first non-digit after it. For example, 'F12A3' gives '12'.
                For p = 1 To VB6Methods.Len6(StrAux)
                    If VB6Methods.IsNumeric6(Mid(StrAux, p, 1)) Then
                        TipoDependenteAux = TipoDependenteAux & Mid(StrAux, p, 1)
                    Else
                        If Trim(TipoDependenteAux) <> "" Then Exit For  'Remove as tras
                    End If

                Next
                ' A parsed band of 0 means no fixed band. Anything else sets framing 1.
                B_BEN.VtBnfr(x).bopNroFaixa = Val(TipoDependenteAux)
                If Val(TipoDependenteAux) = 0 Then
                    B_BEN.VtBnfr(x).bopEnquadramento = 0
                Else
                    B_BEN.VtBnfr(x).bopEnquadramento = 1
                End If
                ' A blank band text detours to the option table, with 10 pushed so the detour
                ' comes back to RetornoFaixa.
                If Trim(StrAux) = "" Then
                    Csr.Push(10)
                    GoTo FollowTabela
                End If
            Else
                B_BEN.VtBnfr(x).bopNroFaixa = rsIsenHis.Fields("bhiNroFaixaEsp").Value                       'Se Possuir Faixa Val Exata (EnquadramentoEsp)
                B_BEN.VtBnfr(x).bopEnquadramento = rsIsenHis.Fields("bhiEnquadramento").Value
            End If

' Return point of the option-table detour. It fills dependent data for the current row.
RetornoFaixa:
            ' The titular gets blank type and birth date here, and they are resolved later from
            ' the payroll header.
            If B_BEN.VtBnfr(x).bopNroDependente = 0 Then
                B_BEN.VtBnfr(x).depTipoBeneficiario = ""
                B_BEN.VtBnfr(x).depDataNascDep = ""
            Else
                B_BEN.VtBnfr(x).depTipoBeneficiario = "" & rsIsenHis.Fields("bhiTipoBeneficiario").Value         'bhiTipoBeneficiario
                ' If the history row has no type, the type from DEPENDENTE is used.
                If Trim(B_BEN.VtBnfr(x).depTipoBeneficiario) = "" Then                                          'Se estiver Vazio (15/03/2017)
                    B_BEN.VtBnfr(x).depTipoBeneficiario = "" & rsIsenHis.Fields("depTipoBeneficiario").Value         'bhiTipoBeneficiario
                End If
                B_BEN.VtBnfr(x).depDataNascDep = "" & rsIsenHis.Fields("depDataNascDep").Value

                B_BEN.VtBnfr(x).depCPF = "" & rsIsenHis.Fields("depCPFNumeroDigito").Value

            End If
            ' Occurrence type 2 flags the entry as excluded. A later row of type 0 or 1 for the
            ' same pair makes it active again.
            If rsIsenHis.Fields("bhiTipoOcorrencia").Value = 2 Then
                B_BEN.VtBnfr(x).depExcluido = 1
            Else
                B_BEN.VtBnfr(x).depExcluido = 0
            End If
            rsIsenHis.MoveNext()

        Loop

        ' Only entries not flagged as excluded count toward the split.
        qdadeBenefs = 0
        For p = 1 To VB6ArrayMethods.UBound6(B_BEN.VtBnfr, 1)
            If B_BEN.VtBnfr(p).depExcluido = 0 Then
                qdadeBenefs = qdadeBenefs + 1
            End If
        Next

        ' Pops the 2 pushed before the block, returning to OpcaoFFINANC.
        GoTo CaseTipoDeFixas

' Looks up the current option for the history row's dependent and plan.
FollowTabela:
        StrAux = "SELECT * FROM BNF_OPCAO_PESSOA"
        StrAux = StrAux & " WHERE "
        StrAux = StrAux & " bopCodPessoa = %" & dsethea.Fields("fihCodPessoa").Value
        StrAux = StrAux & " AND bopNroDependente = %" & rsIsenHis.Fields("bhiNroBeneficiario").Value
        StrAux = StrAux & " AND bopCodBeneficio =$[" & pCodBenef & "]"
        StrAux = StrAux & " AND bopCodPlano =$[" & rsIsenHis.Fields("bhiCodplano").Value & "]"
        With oSQL
            If Not .CR_Traduz(StrAux, False) Then
                z = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Calcula Benefícios", 0)
                GoTo Sair
            End If
            ' A recordset left from an earlier detour is closed before it is replaced.
            If Not (rsBenef Is Nothing) Then
                rsBenef.Close()
            End If
            rsBenef = HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)
        End With

        Enquadramento = 0
        ' If no option row is found, the entry keeps band 0 and framing 0 from the empty parse.
        If Not (rsBenef.EOF) Then
            NroFaixa = 0 & rsBenef.Fields("bopNroFaixa").Value                                  'Pega o Nro da Faixa
            Enquadramento = 0 & rsBenef.Fields("bopEnquadramento").Value

            ' Framing 0 in the option table clears the entry's framing and keeps its band.
            If Enquadramento = 0 Then
                B_BEN.VtBnfr(x).bopEnquadramento = 0
                GoTo CaseTipoDeFixas
            End If
            ' Otherwise the option table's band and framing replace the parsed ones.
            B_BEN.VtBnfr(x).bopNroFaixa = NroFaixa
            B_BEN.VtBnfr(x).bopEnquadramento = Enquadramento

        End If
' Dispatches on the last pushed code.
CaseTipoDeFixas:
        ' An empty stack means an unexpected jump here. Raising error 3 sends control to
        ' TrataErro.
        If Csr.Count = 0 Then Err.Raise(3)
        Select Case Csr.Pop()
            Case 2
                GoTo OpcaoFFINANC
            Case 10
                GoTo RetornoFaixa
        End Select

    End Function

End Class
