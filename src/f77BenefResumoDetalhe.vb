' Builds a benefit financial summary: the user picks a payroll competence, loads and marks payroll
' sheets in grCot, picks a rubric group and a break structure, and sImprime sums payroll detail
' rows into the rows written by o76BenefResumo and o76BenefResumoDetalhe before running a report
' over them. sImprime reads an ordered recordset with control-break logic. It keeps running sums
' in the form-level vlr fields and previous keys in the Ant fields. Before each write through
' fGravaOccor or fGravaOccorDetalhe, it calls fBuscaColunas, fBuscaFaixa and fBuscaTotal to
' refresh the shared nCol, vlrFaixa and headcount. Pick-list results arrive through PL1_Change
' into vrCodGrupo, nroPrm and the text boxes, and cmdBuscaFolhas_Click must run before printing
' because it stores lsDtCompet, which sImprime validates. The option and check handlers keep the
' break options within what the queries can build.
Partial Friend Class f77BenefResumoDetalhe
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' When opSnAn(0) is selected, sImprime skips the per-person detail pass and uses the rbrsfn
    ''' report file; otherwise it runs the detail pass and uses rbrsfo.
    ''' </summary>
    Public opSnAn As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Its indices are the Index values handled in cmdPlst_Click and PL1_Change: 0 rubric group, 1
    ''' lotação structure, 2 band table.
    ''' </summary>
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    ''' <summary>
    ''' Through optModo_Click this decides sEmpTabela, the company code used to look up band tables
    ''' and to list them in the pick list.
    ''' </summary>
    Public optModo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Picks the break structure: 0 breaks only on report line, 1 also on filial, 2 also on lotação
    ''' (with or without filial). It drives the ORDER BY, the break keys and the Quebra report
    ''' formula in sImprime.
    ''' </summary>
    Public opEstrLot As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

	''' <summary>
	''' Recordset that sImprime iterates; the helper functions declare their own local dset, so
	''' their queries do not replace the one sImprime is still reading.
	''' </summary>
	Dim dset As ADODB.Recordset
    ''' <summary>
    ''' Rubric group set by PL1_Change index 0; both the main query filter and fBuscaColunas use it,
    ''' while sImprime checks txDenomGrupo to know a group was chosen.
    ''' </summary>
    Dim vrCodGrupo As Short
    ''' <summary>
    ''' Row count of grCot minus the header row, set in sImprime; cmdBuscaFolhas_Click uses its own
    ''' local k.
    ''' </summary>
    Dim k As Short
    ''' <summary>
    ''' Number of marked sheets, which is also the upper bound of the vt arrays; their slot 0 is
    ''' never filled.
    ''' </summary>
    Dim n As Short
    ''' <summary>
    ''' Every query builder here writes into this field, including cmdPlst_Click, so after a helper
    ''' call it holds that helper's statement; the error handlers of both write functions display
    ''' it.
    ''' </summary>
    Dim Sql As String = "" 'sql principal
    ''' <summary>
    ''' sImprime declares a local Linha that shadows this field; the helpers get the line through
    ''' their parameters.
    ''' </summary>
    Dim Linha As String = "" 'descrição nome da linha
    ''' <summary>
    ''' Holds the FROM/WHERE tail built in sImprime; the count query and both ordered selects append
    ''' to it, so all of them cover the same rows.
    ''' </summary>
    Dim Sqln As String = "" 'sql auxiliar
    Dim vlr1 As Double 'acumulador de valor 1
    Dim vlr2 As Double 'acumulador de valor 2
    Dim vlr3 As Double 'crédito
    ''' <summary>
    ''' Counts the distinct persons with a credit row in the current group; vlr3 is divided by it to
    ''' give vlr5.
    ''' </summary>
    Dim vlr4 As Double 'conta colchetes
    ''' <summary>
    ''' vlr3 divided by vlr4, or vlr3 itself when vlr4 is 0.
    ''' </summary>
    Dim vlr5 As Double 'rateio
    ''' <summary>
    ''' Title of the current line, filled by fBuscaColunas and copied to DenomGrupamento by both
    ''' write functions; it must be reloaded after each line change before the next write.
    ''' </summary>
    Dim nCol As New VBLibrary.VB6FixedString(50)
    ''' <summary>
    ''' fBuscaFaixa builds it as the first day of the competence month, in day/month/year order, and
    ''' then formats it for the database class.
    ''' </summary>
    Dim wIniVg As Object 'inicio de vigencia calculado para buscar nas tabelas
    ''' <summary>
    ''' fBuscaFaixa fills it when custo real is checked; otherwise sImprime sets it to vlr1 just
    ''' before computing vlr3.
    ''' </summary>
    Dim vlrFaixa As Double
    ''' <summary>
    ''' Lotação structure chosen in PL1_Change index 1, reset to 0 when that pick is cancelled;
    ''' CR_fNroPosLot turns it into nroPoslot.
    ''' </summary>
    Dim nroPrm As Short
    ''' <summary>
    ''' Number of leading characters of fihCodLotacao that form the lotação break key and the
    ''' fBuscaTotal filter; it is 17 unless opEstrLot(2) with subdivision is selected.
    ''' </summary>
    Dim nroPoslot As Short
    Dim quebra As String = ""
    ''' <summary>
    ''' Competence text captured by cmdBuscaFolhas_Click; sImprime checks year and month on this
    ''' stored copy, not on the current mask text.
    ''' </summary>
    Dim lsDtCompet As String = ""
    ''' <summary>
    ''' Numeric competence passed to oParamCalculo to list the sheets.
    ''' </summary>
    Dim llCompetencia As Integer
    ''' <summary>
    ''' Filled from index 1 to n; the sheet filter loops in fBuscaTotal and sImprime run from 1 to
    ''' UBound and never read slot 0.
    ''' </summary>
    Dim vtCodFolha() As String 'código da folha escolhida
    Dim vtDtInicVigencia() As Object 'data inicio vigência escolhida
    Dim vtDtFimVigencia() As Object 'data fim vigência escolhida
    ''' <summary>
    ''' A value of 2 makes the queries match the sheet on code and characteristic only, without the
    ''' vigência dates.
    ''' </summary>
    Dim vtTpFol() As Short 'tipo folha
    Dim vtCaracFolha() As Short 'característica folha
    Dim IPrBar As Boolean
    ''' <summary>
    ''' Filial key of the current row; stays 0 unless opEstrLot(1), or opEstrLot(2) without lotação
    ''' grouping, is selected.
    ''' </summary>
    Dim iNroFilialAtu As Short
    ''' <summary>
    ''' Lotação key of the current row, possibly cut to nroPoslot characters; stays empty unless
    ''' opEstrLot(2) is selected.
    ''' </summary>
    Dim sCodLotacaoAtu As String = ""
    ''' <summary>
    ''' Filial key of the group being summed; the group is written under it when a break is found,
    ''' and then it takes the current key.
    ''' </summary>
    Dim iNroFilialAnt As Short
    Dim sCodLotacaoAnt As String = ""
    ''' <summary>
    ''' Last person seen. In phase 1 it lets each person count once in vlr4; in phase 2 it names the
    ''' person whose totals are still pending. The value 0 means no person yet.
    ''' </summary>
    Dim lCodPessoaAnt As Integer
    ''' <summary>
    ''' Company code for band tables, set by optModo_Click; it starts as an empty string.
    ''' </summary>
    Dim sEmpTabela As String = ""

    ''' <summary>
    ''' Writer for summary rows. Form_Load gives it the connection, and sImprime deletes the
    ''' company's rows before refilling them.
    ''' </summary>
    Dim o76BenefResumo As New AdmBen.o76BenefResumo
	
	Dim SubDivisao As Short
	''' <summary>
	''' Report manager; Form_Load replaces this instance and sets its preview before any print.
	''' </summary>
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
    ''' <summary>
    ''' Writer for per-person detail rows, cleared and refilled by sImprime only while frSnAn is
    ''' visible.
    ''' </summary>
    Dim o76BenefResumoDetalhe As New AdmBen.o76BenefResumoDetalhe

    'variaveis adicionadas para atender a exportação do resumo detalhado
    Dim vlr1d As Double 'acumulador de valor 1
    Dim vlr2d As Double 'acumulador de valor 2
    Dim vlr3d As Double 'crédito
    Dim vlr4d As Double 'conta colchetes
    Dim vlr5d As Double 'rateio

    ''' <summary>
    ''' Builds the designer controls and the control arrays through InitializeComponents.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opSnAn = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opSnAn_001, opSnAn_000})
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002, cmdPLst_000, cmdPLst_001})
        optModo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optModo_000, optModo_001})
        opEstrLot = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstrLot_001, opEstrLot_002, opEstrLot_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    'duplica apóstrofos de valores de texto colocados em comandos SQL
    Private Function fSqlTexto(ByVal pValor As String) As String
        ' Example: the text a'b becomes a''b, so a quote in a value cannot end the literal early.
        ' Each quoted text value in the SQL built here goes through this function.
        Return Replace(pValor, "'", "''")
    End Function

    ''' <summary>
    ''' Looks up the band value in TABELA_FAIXA for report line pLinha and leaves it in vlrFaixa; a
    ''' missing row or a null tbfValorSoma gives 0. It returns False (0) on success and True when
    ''' the error path runs, and sImprime then stops.
    ''' </summary>
    Private Function fBuscaFaixa(ByRef pLinha As String) As Short
        Dim dset As ADODB.Recordset
        On Error GoTo TrataErro

        ' For a competence YYYYMM, characters 5-6 give the month and 1-4 the year, so the result
        ' reads 01/MM/YYYY.
        wIniVg = "01/" & Mid$(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet), 5, 2) & "/" & Mid$(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet), 1, 4)

        Sql = "Select tbfCodEmpresa, tbfValorSoma"
        Sql = Sql & " From"
        Sql = Sql & " TABELA_FAIXA"
        Sql = Sql & " Where"
        Sql = Sql & " tbfCodEmpresa ='" & fSqlTexto(sEmpTabela) & "'"
        Sql = Sql & " AND tbfCodTabela ='" & fSqlTexto(txTbFx.Text) & "'"
        Sql = Sql & " AND tbfDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(wIniVg, CR77LibLogin.HSIS.BDClasse)
        ' Val turns a line such as "12" into 12; text with no leading digits gives 0.
        Sql = Sql & " AND tbfNroFaixa = " & Val(pLinha)

        dset = CR77LibLogin.HSIS.BDConexao.Execute(Sql)

        If dset.EOF Then
            vlrFaixa = 0
        Else
            If Not IsDBNull(dset.Fields("tbfValorSoma").Value) Then
                vlrFaixa = CR77Lib.oLib.CR_fFormataValor(dset.Fields("tbfValorSoma").Value)
            Else
                vlrFaixa = 0
            End If
        End If

        ' False means success, because the callers test the result against True.
        fBuscaFaixa = False
Sair:
        ' When Execute fails, dset is still Nothing on arrival here, so the close is skipped.
        If dset Is Nothing Then Exit Function
        dset.Close()
        dset = Nothing
        Exit Function

TrataErro:
        ' When the handler answers 5, execution resumes after the failing statement; any other
        ' answer marks failure and leaves through Sair.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Função Busca Valor Faixa")
            Case 5
                Resume Next
        End Select
        fBuscaFaixa = True
        Resume Sair
    End Function

    Private Function fBuscaColunas(ByRef subg As Short) As Short
        Dim dset As ADODB.Recordset
        On Error GoTo TrataErro


        Sql = "SELECT gsgCodSubGrupo, gsgDenomGrupamento"
        Sql = Sql & " FROM GRUPAMENTO"
        Sql = Sql & " WHERE  gsgCodGrupo = " & CStr(vrCodGrupo)
        Sql = Sql & " and gsgCodSubGrupo = " & CStr(subg)
        Sql = Sql & " ORDER BY gsgCodSubGrupo ASC"

        dset = CR77LibLogin.HSIS.BDConexao.Execute(Sql)

        If dset.EOF Then
            nCol.Value = ""
        Else
            If Not IsDBNull(dset.Fields("gsgDenomGrupamento").Value) Then
                nCol.Value = dset.Fields("gsgDenomGrupamento").Value
            Else
                nCol.Value = ""
            End If
        End If

        fBuscaColunas = False
Sair:
        If dset Is Nothing Then Exit Function
        dset.Close()
        dset = Nothing
        Exit Function

TrataErro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Nome Benefícios")
            Case 5
                Resume Next
        End Select
        fBuscaColunas = True
        Resume Sair
    End Function
    ''' <summary>
    ''' Counts FICHAFINANC_HEADER rows for the company, the competence and the marked sheets. The
    ''' filial filter applies when pNroFilial is not 0, and the lotação-prefix filter when
    ''' pCodLotacao is not empty. sImprime writes this count as a group's headcount and gets 0 when
    ''' an error is handled.
    ''' </summary>
    Private Function fBuscaTotal(ByVal pNroFilial As Short, ByRef pCodLotacao As String) As Short
        Dim l As Integer
        Dim xCodLotacao As Object
        Dim dset As ADODB.Recordset
        On Error GoTo TrataErro

        Sql = "Select Count(fihCodPessoa) as Total"
        Sql = Sql & " FROM"
        Sql = Sql & " FICHAFINANC_HEADER"
        Sql = Sql & " WHERE"
        Sql = Sql & " fihCodEmpresa = '" & fSqlTexto(CR77LibLogin.HSIS.CodEmpresa) & "'"
        ' The competence goes into the SQL without quotes, just as the mask returns it.
        Sql = Sql & " AND fihDataCompet = " & CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)

        If pNroFilial <> 0 Then
            Sql = Sql & " AND fihNroFilial = " & pNroFilial
        End If
        ' The prefix length is nroPoslot, so a key that sImprime cut to that length compares with
        ' the same leading characters. The substring function is chosen by database class 0, 1 or
        ' 2.
        If pCodLotacao <> "" Then
            If CR77LibLogin.HSIS.BDClasse = 0 Then
                xCodLotacao = "Mid(fihCodLotacao,1," & nroPoslot & ")"
            ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                xCodLotacao = "Substr(fihCodLotacao,1," & nroPoslot & ")"
            ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
                xCodLotacao = "Substring(fihCodLotacao,1," & nroPoslot & ")"
            End If
            Sql = Sql & " AND " & xCodLotacao & "= '" & fSqlTexto(pCodLotacao) & "'"
        End If

        ' Builds AND ((sheet1) OR (sheet2) ...): the first sheet opens two parentheses and each
        ' later sheet opens one. For two sheets the result is AND ((A) OR (B)).
        For l = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtCodFolha, 1)
            If l = 1 Then
                ' Type 2 sheets match on code and characteristic only; other types must also match
                ' both vigência dates.
                If vtTpFol(l) <> 2 Then
                    Sql = Sql & " AND ((fihTipoFolhaSecund = '" & fSqlTexto(vtCodFolha(l)) & "'"
                    Sql = Sql & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtInicVigencia(l), CR77LibLogin.HSIS.BDClasse)
                    Sql = Sql & " AND fihDtFimVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtFimVigencia(l), CR77LibLogin.HSIS.BDClasse)
                    Sql = Sql & " AND fihCaracFolha = " & vtCaracFolha(l) & ")"
                Else
                    Sql = Sql & " AND ((fihTipoFolhaSecund = '" & fSqlTexto(vtCodFolha(l)) & "'"
                    Sql = Sql & " AND fihCaracFolha = " & vtCaracFolha(l) & ")"
                End If
            Else
                If vtTpFol(l) <> 2 Then
                    Sql = Sql & " OR (fihTipoFolhaSecund  = '" & fSqlTexto(vtCodFolha(l)) & "'"
                    Sql = Sql & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtInicVigencia(l), CR77LibLogin.HSIS.BDClasse)
                    Sql = Sql & " AND fihDtFimVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtFimVigencia(l), CR77LibLogin.HSIS.BDClasse)
                    Sql = Sql & " AND fihCaracFolha = " & vtCaracFolha(l) & ")"
                Else
                    Sql = Sql & " OR (fihTipoFolhaSecund = '" & fSqlTexto(vtCodFolha(l)) & "'"
                    Sql = Sql & " AND fihCaracFolha = " & vtCaracFolha(l) & ")"
                End If
            End If
        Next l
        ' The outer parenthesis opened by the first sheet is closed only when at least one sheet
        ' exists; with none, no sheet filter is added.
        If VBLibrary.VB6ArrayMethods.UBound6(vtCodFolha, 1) > 0 Then Sql = Sql & ")"

        dset = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
        ' A Count query returns exactly one row, so the field is read without an EOF check.
        fBuscaTotal = dset.Fields("Total").Value

Sair:
        If dset Is Nothing Then Exit Function
        dset.Close()
        dset = Nothing
        Exit Function

TrataErro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Total Colaboradores")
            Case 5
                Resume Next
        End Select
        ' On failure the count is 0, and the caller writes that as the headcount.
        fBuscaTotal = 0
        Resume Sair
    End Function
	
    ''' <summary>
    ''' Copies the phase-1 sums, the current nCol and vlrFaixa into o76BenefResumo and saves one
    ''' summary row, with CodPessoa carrying the headcount pTotColab. It returns True when Salva
    ''' leaves Retorno 2 or an error is handled, and False otherwise.
    ''' </summary>
    Private Function fGravaOccor(ByVal pNroFilial As Short, ByVal pCodLotacao As String, ByVal pLinha As Short, ByVal pTotColab As Integer) As Short
        On Error GoTo TrataErro

        With o76BenefResumo
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = pNroFilial
            ' An empty lotação key, used when no lotação break applies, is stored as 17 X
            ' characters; the cargo is always 8 X characters.
            .CodLotacao = If(pCodLotacao = "", VBLibrary.VB6Methods.String6(17, "X"), pCodLotacao)
            .CodCargo = VBLibrary.VB6Methods.String6(8, "X")
            .CodPessoa = pTotColab
            .CodLinha = pLinha
            .DenomGrupamento = nCol.Value
            .Valor1 = vlr1
            .Valor2 = vlr2
            .Valor3 = vlr3
            .Valor4 = vlr4
            .Valor5 = vlr5
            ' Taxa gets vlrFaixa, which is either the band value or, without custo real, the
            ' credit sum vlr1 assigned just before the call.
            .Taxa = vlrFaixa
            .Salva(1)
            If .Retorno = 2 Then
                fGravaOccor = True
                Exit Function
            End If
        End With

        fGravaOccor = False

Sair:
        Exit Function

TrataErro:
        ' Displays the last statement in the shared Sql field, which may come from an earlier
        ' helper call.
        VBLibrary.VB6Methods.MsgBox6(Sql, MsgBoxStyle.OkOnly, Nothing)
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Geração Resumo")
            Case 5
                Resume Next
        End Select
        fGravaOccor = True
        Resume Sair
    End Function

    ''' <summary>
    ''' Saves one detail row per person and line from the vlr*d sums, with pCodPessoa as the person.
    ''' It uses the same True-on-failure rule as fGravaOccor.
    ''' </summary>
    Private Function fGravaOccorDetalhe(ByVal pNroFilial As Short, ByVal pCodLotacao As String, ByVal pLinha As Short, ByVal pCodPessoa As Integer) As Short
        On Error GoTo TrataErro

        With o76BenefResumoDetalhe
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = pNroFilial
            .CodLotacao = If(pCodLotacao = "", VBLibrary.VB6Methods.String6(17, "X"), pCodLotacao)
            .CodCargo = VBLibrary.VB6Methods.String6(8, "X")
            .CodPessoa = pCodPessoa
            .CodLinha = pLinha
            .DenomGrupamento = nCol.Value
            .Valor1 = vlr1d
            .Valor2 = vlr2d
            .Valor3 = vlr3d
            .Valor4 = vlr4d
            .Valor5 = vlr5d
            ' Taxa gets vlr1d, the person's credit sum; the detail pass does no band lookup.
            .Taxa = vlr1d
            .Salva(1)
            If .Retorno = 2 Then
                fGravaOccorDetalhe = True
                Exit Function
            End If
        End With
        fGravaOccorDetalhe = False

Sair:
        Exit Function

TrataErro:
        VBLibrary.VB6Methods.MsgBox6(Sql, MsgBoxStyle.OkOnly, Nothing)
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Geração Detalhe")
            Case 5
                Resume Next
        End Select
        fGravaOccorDetalhe = True
        Resume Sair
    End Function

    ''' <summary>
    ''' Validates the inputs, collects the marked sheets from grCot and clears both output tables
    ''' for the company. It then runs the phase-1 summary loop and, unless opSnAn(0) is chosen, the
    ''' phase-2 per-person loop, and finally sets the report formulas and runs the report. A failed
    ''' lookup or write jumps to Sair, so rows written up to then stay in the tables and the report
    ''' is not run.
    ''' </summary>
    Private Sub sImprime()
        Dim l As Short
        Dim iLin As Integer
        Dim DTCompet As Object
        Dim pMsg As Object
        Dim TotalRecs As Object = Nothing
        Dim Perc As Object = Nothing

        Dim Linha As String = ""
        Dim bAchou As Short
        Dim CodSubGrupo As String = ""
        Dim iOldPgCount As Integer

        On Error GoTo TrataErro
        ' The mask must not be empty; year and month are then checked on lsDtCompet, the copy
        ' saved when the sheets were loaded.
        If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)) = "" Then
            CR77Lib.oErr.CR_Msg(130, 16, "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If
        If Val(Strings.Left(lsDtCompet, 4)) < 1900 Or Val(Strings.Left(lsDtCompet, 4)) > 9999 Then
            CR77Lib.oErr.CR_Msg(130, 16, "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If
        ' A string comparison works here because the month has two digits: "00" and "13" fail,
        ' "01" through "12" pass.
        If Strings.Right(lsDtCompet, 2) < "01" Or Strings.Right(lsDtCompet, 2) > "12" Then
            CR77Lib.oErr.CR_Msg(21, 16, "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If

        ' Subdivision needs a lotação structure, because nroPoslot comes from nroPrm.
        If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            If txSubDvLot.Text = "" Then
                CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                cmdPLst(1).SetFocus()
                Exit Sub
            End If
        End If

        ' Faz uma varredura no Grid para ver quantas marcas existem.
        ' Verifica a quantidade de colunas selecionadas.
        k = grCot.Rows - 1
        n = 0

        ' The first pass only counts marks, so the arrays can be sized. A cell counts as marked
        ' when its picture is the same object as picOk.Picture, which grCot_Click assigns.
        For l = 1 To k Step 1
            grCot.Row = l
            grCot.Col = 2
            If grCot.CellPicture Is picOk.Picture Then
                n = n + 1
            End If
        Next l

        ' ReDim to n gives indices 0..n; entries 1..n are filled, which matches the 1-based loops
        ' that read them.
        ReDim vtCodFolha(n)
        ReDim vtDtInicVigencia(n)
        ReDim vtDtFimVigencia(n)
        ReDim vtTpFol(n)
        ReDim vtCaracFolha(n)

        n = 0
        For iLin = 1 To k
            grCot.Row = iLin
            grCot.Col = 2
            If grCot.CellPicture Is picOk.Picture Then
                n = n + 1
                grCot.Col = 0
                ' Column 0 holds the sheet code with a dot, such as "01.02": the text before the
                ' dot plus the last two characters gives "0102".
                l = InStr(grCot.Text, ".")
                vtCodFolha(n) = Strings.Left(grCot.Text, l - 1) & Strings.Right(grCot.Text, 2)
                grCot.Col = 3
                vtDtInicVigencia(n) = grCot.Text
                grCot.Col = 4
                vtDtFimVigencia(n) = grCot.Text
                grCot.Col = 5
                ' The sheet type, looked up by code, is stored in vtTpFol and also turns the
                ' characteristic text in column 5 into its number.
                DTCompet = CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, Trim(vtCodFolha(n)))
                vtTpFol(n) = DTCompet
                vtCaracFolha(n) = CR77Lib.CR_fCaracFolhaNum(grCot.Text, DTCompet)
            End If
        Next iLin

        ' When no sheet is marked, stop before the output tables are touched.
        If n = 0 Then
            CR77Lib.oErr.CR_Msg(267, 16, "Crítica")
            Exit Sub
        End If

        If Trim(txDenomGrupo.Text) = "" Then
            CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            cmdPLst(0).SetFocus()
            Exit Sub
        End If

        ' With custo real, fBuscaFaixa needs the band table code in txTbFx.
        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            If Trim(txTbFx.Text) = "" Then
                CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                cmdPLst(2).SetFocus()
                Exit Sub
            End If
        End If

        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Limpar tabelas de impressão
        o76BenefResumo.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        ' Deletes the company's earlier summary rows, so the report, which selects by company,
        ' shows only this run.
        o76BenefResumo.Exclui()

        o76BenefResumoDetalhe.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        ' Form_Load hides frSnAn when the detail table is missing; then there is none to clear.
        If frSnAn.Visible Then o76BenefResumoDetalhe.Exclui()
        ' Only the lotação structure with subdivision shortens the lotação key; CR_fNroPosLot
        ' gives the prefix length for the chosen structure.
        If opEstrLot(2).Value = True Then
            If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                nroPoslot = CR77Lib.oModObj.CR_fNroPosLot(nroPrm)
            Else
                nroPoslot = 17
            End If
        Else
            nroPoslot = 17
        End If

        With CR77Lib.oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Resumo Financeiro dos Benefícios"
            .CR_iTituloProcesso = "Processando..."
            ' Progress window with no interrupt; both loops report Perc * TotalRecs as a
            ' percentage.
            pMsg = .CR_SetProgresso("", 0)
        End With

        ' Joins header to detail on all their key columns, then detail to the rubric grouping and
        ' the grouping to GRUPAMENTO, and limits the rows to the company, the competence and the
        ' chosen group.
        Sqln = " FROM"
        Sqln = Sqln & " FICHAFINANC_HEADER, FICHAFINANC_DETALHE, GRUPAMENTO_RUBRICA,"
        Sqln = Sqln & " GRUPAMENTO"
        Sqln = Sqln & " Where"
        Sqln = Sqln & " fihCodPessoa = finCodPessoa"
        Sqln = Sqln & " AND fihTipoFolha = finTipoFolha"
        Sqln = Sqln & " AND fihTipoFolhaSecund = finTipoFolhaSecund"
        Sqln = Sqln & " AND fihDataCompet = finDataCompet"
        Sqln = Sqln & " AND fihDtInicVigencia = finDtInicVigencia"
        Sqln = Sqln & " AND fihCaracFolha = finCaracFolha"
        Sqln = Sqln & " AND finCodigoRubrica = grrCodigoRubrica"
        Sqln = Sqln & " AND grrCodGrupo = gsgCodGrupo"
        Sqln = Sqln & " AND grrCodSubGrupo = gsgCodSubGrupo"
        Sqln = Sqln & " AND fihCodEmpresa = '" & fSqlTexto(CR77LibLogin.HSIS.CodEmpresa) & "'"
        Sqln = Sqln & " AND fihDataCompet = " & CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)
        Sqln = Sqln & " AND grrCodGrupo = " & vrCodGrupo
        ' Only subgroups ending in 1 (credits, summed in vlr1) or 2 (deductions, summed in vlr2)
        ' are read. The >= 11 test drops subgroups 1 and 2, whose line number would be empty once
        ' the last digit is removed.
        Sqln = Sqln & " AND (grrCodSubGrupo LIKE '%1'"
        Sqln = Sqln & " or grrCodSubGrupo LIKE '%2')"
        Sqln = Sqln & " AND grrCodSubGrupo >= 11"

        ' This is the same sheet filter as in fBuscaTotal, so sums and headcounts cover the same
        ' sheets.
        For l = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtCodFolha, 1)
            If l = 1 Then
                If vtTpFol(l) <> 2 Then
                    Sqln = Sqln & " AND ((fihTipoFolhaSecund = '" & fSqlTexto(vtCodFolha(l)) & "'"
                    Sqln = Sqln & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtInicVigencia(l), CR77LibLogin.HSIS.BDClasse)
                    Sqln = Sqln & " AND fihDtFimVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtFimVigencia(l), CR77LibLogin.HSIS.BDClasse)
                    Sqln = Sqln & " AND fihCaracFolha = " & vtCaracFolha(l) & ")"
                Else
                    Sqln = Sqln & " AND ((fihTipoFolhaSecund = '" & fSqlTexto(vtCodFolha(l)) & "'"
                    Sqln = Sqln & " AND fihCaracFolha = " & vtCaracFolha(l) & ")"
                End If
            Else
                If vtTpFol(l) <> 2 Then
                    Sqln = Sqln & " OR (fihTipoFolhaSecund  = '" & fSqlTexto(vtCodFolha(l)) & "'"
                    Sqln = Sqln & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtInicVigencia(l), CR77LibLogin.HSIS.BDClasse)
                    Sqln = Sqln & " AND fihDtFimVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtFimVigencia(l), CR77LibLogin.HSIS.BDClasse)
                    Sqln = Sqln & " AND fihCaracFolha = " & vtCaracFolha(l) & ")"
                Else
                    Sqln = Sqln & " OR (fihTipoFolhaSecund = '" & fSqlTexto(vtCodFolha(l)) & "'"
                    Sqln = Sqln & " AND fihCaracFolha = " & vtCaracFolha(l) & ")"
                End If
            End If
        Next l

        If VBLibrary.VB6ArrayMethods.UBound6(vtCodFolha, 1) > 0 Then Sqln = Sqln & ")"

        ' Counts the qualifying detail rows; a count of 0 ends with a message, and nothing is
        ' written or printed.
        Sql = "SELECT Count(finCodPessoa) as Total"
        Sql = Sql & Sqln
        dset = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
        If dset.Fields("Total").Value = 0 Then
            CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
            CR77Lib.oProgresso.CR_Termina()

        Else
            ' Percentage step per row: 400 rows give 0.25, so Perc * TotalRecs reaches 100 at the
            ' last row. Phase 2 reads the same rows and reuses this step.
            TotalRecs = 100 / dset.Fields("Total").Value
            Sql = "Select fihNroFilial, fihCodLotacao, grrCodSubGrupo, finValorMonetario, fihCodPessoa, gsgDenomGrupamento"
            Sql = Sql & Sqln
            ' Prefix expression in the right dialect, used in ORDER BY when subdivision shortens
            ' the lotação key.
            If CR77LibLogin.HSIS.BDClasse = 0 Then
                CodSubGrupo = "mid(fihCodLotacao,1," & nroPoslot & ")"
            ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                CodSubGrupo = "Substr(fihCodLotacao,1," & nroPoslot & ")"
            ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
                CodSubGrupo = "Substring(fihCodLotacao,1," & nroPoslot & ")"
            End If
            ' The order must keep rows with equal break keys together, then each line's subgroups,
            ' then persons; otherwise a group would be written more than once. With opEstrLot(1),
            ' for example, rows run by filial, then subgroups 121, 122, 131 and so on, each sorted
            ' by person.
            If opEstrLot(0).Value Then
                Sql = Sql & " ORDER BY grrCodSubGrupo,fihCodPessoa ASC"
            ElseIf opEstrLot(1).Value Then
                Sql = Sql & " ORDER BY fihNroFilial, grrCodSubGrupo, fihCodPessoa ASC"
            ElseIf opEstrLot(2).Value Then
                If chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        Sql = Sql & " ORDER BY " & CodSubGrupo & " , grrCodSubGrupo, fihCodPessoa ASC"
                    Else
                        Sql = Sql & " ORDER BY fihCodLotacao, grrCodSubGrupo, fihCodPessoa ASC"

                    End If
                Else
                    If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        Sql = Sql & " ORDER BY fihNroFilial, " & CodSubGrupo & ", grrCodSubGrupo, fihCodPessoa ASC"
                    Else
                        Sql = Sql & " ORDER BY fihNroFilial, fihCodLotacao, grrCodSubGrupo, fihCodPessoa ASC"
                    End If
                End If
            End If
            dset = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
            ' The previous keys are seeded from the first row, computed as the loop computes the
            ' current keys, so the first row does not cause a break. The nonzero count above means
            ' a first row exists.
            iNroFilialAnt = 0
            sCodLotacaoAnt = ""
            If opEstrLot(1).Value Then
                iNroFilialAnt = dset.Fields("fihNroFilial").Value
                sCodLotacaoAnt = ""
            ElseIf opEstrLot(2).Value Then
                If chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    iNroFilialAnt = 0
                    If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        sCodLotacaoAnt = Strings.Left(dset.Fields("fihCodLotacao").Value, nroPoslot)
                    Else
                        sCodLotacaoAnt = dset.Fields("fihCodLotacao").Value
                    End If
                Else
                    iNroFilialAnt = dset.Fields("fihNroFilial").Value
                    If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        sCodLotacaoAnt = Strings.Left(dset.Fields("fihCodLotacao").Value, nroPoslot)
                    Else
                        sCodLotacaoAnt = dset.Fields("fihCodLotacao").Value
                    End If
                End If
            End If
            Linha = Mid(dset.Fields("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields("grrcodsubgrupo").Value) - 1)


            'Montar colunas do relatório
            bAchou = fBuscaColunas(Val(Linha & 1))
            ' fBuscaColunas loaded the title of subgroup Linha & 1, such as 121; a True result
            ' means its query failed, and printing stops.
            If bAchou = True Then GoTo Sair
            ' The band value is fetched for each line only with custo real; otherwise vlrFaixa is
            ' replaced by vlr1 before each write.
            If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                bAchou = fBuscaFaixa(Linha)
                If bAchou = True Then GoTo Sair
            Else
                vlrFaixa = 0
            End If

            ' Reset before the first group; lCodPessoaAnt set to 0 lets the first credit row count
            ' its person.
            Perc = 0
            vlr1 = 0
            vlr2 = 0
            vlr3 = 0
            vlr4 = 0
            vlr5 = 0
            lCodPessoaAnt = 0

            ' Control-break loop. Rows with the same filial, lotação and line are summed. A line
            ' change inside the same filial and lotação writes the group with headcount 0, and a
            ' lotação or filial change writes it with the fBuscaTotal count. After each break the
            ' new line's title and band are loaded and the sums restart.
            Do While Not dset.EOF
                iNroFilialAtu = 0
                sCodLotacaoAtu = ""
                If opEstrLot(1).Value Then
                    iNroFilialAtu = dset.Fields("fihNroFilial").Value
                    sCodLotacaoAtu = ""
                ElseIf opEstrLot(2).Value Then
                    If chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        iNroFilialAtu = 0
                        If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            sCodLotacaoAtu = Strings.Left(dset.Fields("fihCodLotacao").Value, nroPoslot)
                        Else
                            sCodLotacaoAtu = dset.Fields("fihCodLotacao").Value
                        End If
                    Else
                        iNroFilialAtu = dset.Fields("fihNroFilial").Value
                        If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            sCodLotacaoAtu = Strings.Left(dset.Fields("fihCodLotacao").Value, nroPoslot)
                        Else
                            sCodLotacaoAtu = dset.Fields("fihCodLotacao").Value
                        End If
                    End If
                End If

                If iNroFilialAnt = iNroFilialAtu Then
                    If sCodLotacaoAnt = sCodLotacaoAtu Then
                        ' Same line: each person is counted once, and only on credit rows. Within
                        ' a subgroup the rows are sorted by person, so a comparison with the last
                        ' counted person is enough to skip repeats.
                        If Mid(dset.Fields("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1) = Linha Then
                            If lCodPessoaAnt <> dset.Fields("fihCodPessoa").Value And Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                                vlr4 = vlr4 + 1
                                lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                            End If

                        Else
                            ' Without custo real the credit sum takes the place of the band, so
                            ' vlr3 becomes vlr1 - vlr2.
                            If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                                vlrFaixa = vlr1
                            End If
                            ' Example: vlr1 1500, vlr2 300 and four persons counted give vlr3 1200
                            ' and vlr5 300. When vlr4 is 0, all of vlr3 goes to vlr5 and no
                            ' division takes place.
                            vlr3 = VBLibrary.VB6Methods.Format6(vlrFaixa - vlr2, "#,##0.00", 0, 0)
                            If vlr4 = 0 Then
                                vlr5 = vlr3
                            Else
                                vlr5 = VBLibrary.VB6Methods.Format6(vlr3 / vlr4, "#,##0.00", 0, 0)
                            End If
                            ' Headcount 0 here, because filial and lotação continue; the count is
                            ' passed only at lotação or filial breaks and after the loop.
                            bAchou = fGravaOccor(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), 0)
                            If bAchou = True Then GoTo Sair

                            ' The current row starts the next group: its line, title and band are
                            ' loaded before the sums are cleared, and it is counted at once if it
                            ' is a credit row.
                            Linha = Mid(dset.Fields("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1)
                            bAchou = fBuscaColunas(Val(Linha & 1))
                            If bAchou = True Then GoTo Sair
                            If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                                bAchou = fBuscaFaixa(Linha)
                                If bAchou = True Then GoTo Sair
                            Else
                                vlrFaixa = 0
                            End If

                            vlr1 = 0
                            vlr2 = 0
                            vlr3 = 0
                            vlr4 = 0
                            vlr5 = 0

                            If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                                vlr4 = vlr4 + 1
                            End If

                            sCodLotacaoAnt = sCodLotacaoAtu
                            iNroFilialAnt = iNroFilialAtu
                            lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                        End If
                    Else
                        ' The lotação changed within the same filial: the computation is the same,
                        ' but the finished lotação's headcount comes from fBuscaTotal with the
                        ' previous keys.
                        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                            vlrFaixa = vlr1
                        End If
                        vlr3 = VBLibrary.VB6Methods.Format6(vlrFaixa - vlr2, "#,##0.00", 0, 0)
                        If vlr4 = 0 Then
                            vlr5 = vlr3
                        Else
                            vlr5 = VBLibrary.VB6Methods.Format6(vlr3 / vlr4, "#,##0.00", 0, 0)
                        End If
                        iOldPgCount = fBuscaTotal(iNroFilialAnt, sCodLotacaoAnt)
                        bAchou = fGravaOccor(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), iOldPgCount)
                        If bAchou = True Then GoTo Sair

                        Linha = Mid(dset.Fields("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1)
                        bAchou = fBuscaColunas(Val(Linha & 1))
                        If bAchou = True Then GoTo Sair
                        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            bAchou = fBuscaFaixa(Linha)
                            If bAchou = True Then GoTo Sair
                        Else
                            vlrFaixa = 0
                        End If

                        sCodLotacaoAnt = sCodLotacaoAtu
                        vlr1 = 0
                        vlr2 = 0
                        vlr3 = 0
                        vlr4 = 0
                        vlr5 = 0

                        If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                            vlr4 = vlr4 + 1
                        End If

                        sCodLotacaoAnt = sCodLotacaoAtu
                        iNroFilialAnt = iNroFilialAtu
                        lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                    End If
                Else
                    ' The filial changed: the finished group is written with its headcount, and
                    ' both keys move to the current row.
                    If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                        vlrFaixa = vlr1
                    End If

                    vlr3 = VBLibrary.VB6Methods.Format6(vlrFaixa - vlr2, "#,##0.00", 0, 0)
                    If vlr4 = 0 Then
                        vlr5 = vlr3
                    Else
                        vlr5 = VBLibrary.VB6Methods.Format6(vlr3 / vlr4, "#,##0.00", 0, 0)
                    End If
                    iOldPgCount = fBuscaTotal(iNroFilialAnt, sCodLotacaoAnt)
                    bAchou = fGravaOccor(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), iOldPgCount)
                    If bAchou = True Then GoTo Sair

                    Linha = Mid(dset.Fields("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1)
                    bAchou = fBuscaColunas(Val(Linha & 1))
                    If bAchou = True Then GoTo Sair
                    If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        bAchou = fBuscaFaixa(Linha)
                        If bAchou = True Then GoTo Sair
                    Else
                        vlrFaixa = 0
                    End If

                    sCodLotacaoAnt = sCodLotacaoAtu
                    iNroFilialAnt = iNroFilialAtu
                    vlr1 = 0
                    vlr2 = 0
                    vlr3 = 0
                    vlr4 = 0
                    vlr5 = 0

                    If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                        vlr4 = vlr4 + 1
                    End If

                    lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                End If

                ' The last digit picks the sum: 1 adds to credits vlr1, 2 to deductions vlr2. A
                ' row that caused a break is added after the reset, so it belongs to the new
                ' group.
                If Strings.Right(dset.Fields("grrcodsubgrupo").Value, 1) = "1" Then
                    vlr1 = vlr1 + CDbl(CR77Lib.oLib.CR_fFormataValor(dset.Fields("finValorMonetario").Value))
                Else
                    If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = "2" Then
                        'deducao
                        vlr2 = vlr2 + CDbl(CR77Lib.oLib.CR_fFormataValor(dset.Fields("finValorMonetario").Value))
                    End If
                End If

                Perc = Perc + 1
                IPrBar = CR77Lib.oProgresso.CR_SetProgresso("Geração do Resumo Fase 1", Perc * TotalRecs)
                dset.MoveNext()
            Loop


            ' After the loop the last group is still pending and is written here. With
            ' opEstrLot(0) both previous keys are 0 and empty, so fBuscaTotal counts every header
            ' of the company for the marked sheets.
            If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                vlrFaixa = vlr1
            End If
            vlr3 = VBLibrary.VB6Methods.Format6(vlrFaixa - vlr2, "#,##0.00", 0, 0)
            If vlr4 = 0 Then
                vlr5 = vlr3
            Else
                vlr5 = VBLibrary.VB6Methods.Format6(vlr3 / vlr4, "#,##0.00", 0, 0)
            End If
            iOldPgCount = fBuscaTotal(iNroFilialAnt, sCodLotacaoAnt)
            bAchou = fGravaOccor(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), iOldPgCount)
            If bAchou = True Then GoTo Sair

            ' opSnAn(0) skips the detail pass; otherwise a second ordered read writes one detail
            ' row per person and line through fGravaOccorDetalhe.
            If opSnAn(0).Value Then
            Else
                Sql = "Select fihNroFilial, fihCodLotacao, grrCodSubGrupo, finValorMonetario, fihCodPessoa, gsgDenomGrupamento"
                Sql = Sql & Sqln
                If CR77LibLogin.HSIS.BDClasse = 0 Then
                    CodSubGrupo = "mid(fihCodLotacao,1," & nroPoslot & ")"
                ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                    CodSubGrupo = "Substr(fihCodLotacao,1," & nroPoslot & ")"
                ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
                    CodSubGrupo = "Substring(fihCodLotacao,1," & nroPoslot & ")"
                End If
                If opEstrLot(0).Value Then
                    Sql = Sql & " ORDER BY fihCodPessoa, grrCodSubGrupo ASC"
                ElseIf opEstrLot(1).Value Then
                    Sql = Sql & " ORDER BY fihNroFilial, fihCodPessoa, grrCodSubGrupo ASC"
                ElseIf opEstrLot(2).Value Then
                    If chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            Sql = Sql & " ORDER BY " & CodSubGrupo & " , fihCodPessoa, grrCodSubGrupo ASC"
                        Else
                            Sql = Sql & " ORDER BY fihCodLotacao, fihCodPessoa ,grrCodSubGrupo ASC"

                        End If
                    Else
                        If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            Sql = Sql & " ORDER BY fihNroFilial, " & CodSubGrupo & ", fihCodPessoa, grrCodSubGrupo ASC"
                        Else
                            Sql = Sql & " ORDER BY fihNroFilial, fihCodLotacao, fihCodPessoa, grrCodSubGrupo ASC"
                        End If
                    End If
                End If
                dset = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
                ' Seeds the previous keys from the first row, as in phase 1.
                iNroFilialAnt = 0
                sCodLotacaoAnt = ""
                If opEstrLot(1).Value Then
                    iNroFilialAnt = dset.Fields("fihNroFilial").Value
                    sCodLotacaoAnt = ""
                ElseIf opEstrLot(2).Value Then
                    If chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        iNroFilialAnt = 0
                        If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            sCodLotacaoAnt = Strings.Left(dset.Fields("fihCodLotacao").Value, nroPoslot)
                        Else
                            sCodLotacaoAnt = dset.Fields("fihCodLotacao").Value
                        End If
                    Else
                        iNroFilialAnt = dset.Fields("fihNroFilial").Value
                        If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            sCodLotacaoAnt = Strings.Left(dset.Fields("fihCodLotacao").Value, nroPoslot)
                        Else
                            sCodLotacaoAnt = dset.Fields("fihCodLotacao").Value
                        End If
                    End If
                End If
                Linha = Mid(dset.Fields("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields("grrcodsubgrupo").Value) - 1)

                bAchou = fBuscaColunas(Val(Linha & 1))
                If bAchou = True Then GoTo Sair

                ' The detail pass has no band: vlr3d is credits minus deductions.
                vlrFaixa = 0

                Perc = 0
                vlr1d = 0 'zerando valores para iniciar agrupamento p totalizador resumo detalhado
                vlr2d = 0
                vlr3d = 0
                vlr4d = 0
                vlr5d = 0
                lCodPessoaAnt = 0
                ' Per-person loop: a group is one person's rows for one line under the same break
                ' keys. A change of person, line, lotação or filial writes the pending person
                ' through fGravaOccorDetalhe.
                Do While Not dset.EOF

                    iNroFilialAtu = 0
                    sCodLotacaoAtu = ""
                    If opEstrLot(1).Value Then
                        iNroFilialAtu = dset.Fields("fihNroFilial").Value
                        sCodLotacaoAtu = ""
                    ElseIf opEstrLot(2).Value Then
                        If chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            iNroFilialAtu = 0
                            If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                                sCodLotacaoAtu = Strings.Left(dset.Fields("fihCodLotacao").Value, nroPoslot)
                            Else
                                sCodLotacaoAtu = dset.Fields("fihCodLotacao").Value
                            End If
                        Else
                            iNroFilialAtu = dset.Fields("fihNroFilial").Value
                            If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                                sCodLotacaoAtu = Strings.Left(dset.Fields("fihCodLotacao").Value, nroPoslot)
                            Else
                                sCodLotacaoAtu = dset.Fields("fihCodLotacao").Value
                            End If
                        End If
                    End If

                    If iNroFilialAnt = iNroFilialAtu Then
                        If sCodLotacaoAnt = sCodLotacaoAtu Then
                            If Mid(dset.Fields("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1) = Linha Then
                                ' The first person (lCodPessoaAnt 0) is only counted; for each
                                ' later person, the previous person's totals are written first and
                                ' the sums restart from this row.
                                If lCodPessoaAnt <> dset.Fields("fihCodPessoa").Value Then
                                    If lCodPessoaAnt = 0 Then
                                        If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                                            vlr4d = vlr4d + 1
                                        End If
                                    Else
                                        ' Example: vlr1d 800 and vlr2d 200 give vlr3d 600. vlr4d
                                        ' rises only on a group's first row, so it is 0 or 1, and
                                        ' vlr5d equals vlr3d.
                                        vlr3d = VBLibrary.VB6Methods.Format6(vlr1d - vlr2d, "#,##0.00", 0, 0)
                                        If vlr4d = 0 Then
                                            vlr5d = vlr3d
                                        Else
                                            vlr5d = VBLibrary.VB6Methods.Format6(vlr3d / vlr4d, "#,##0.00", 0, 0)
                                        End If
                                        bAchou = fGravaOccorDetalhe(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), lCodPessoaAnt)
                                        If bAchou = True Then GoTo Sair

                                        ' Only the person changed, so the title is reloaded for
                                        ' the same line.
                                        Linha = Mid(dset.Fields.Item("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1)
                                        bAchou = fBuscaColunas(Val(Linha & 1))
                                        If bAchou = True Then GoTo Sair
                                        vlr1d = 0
                                        vlr2d = 0
                                        vlr3d = 0
                                        vlr4d = 0
                                        vlr5d = 0

                                        If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                                            vlr4d = vlr4d + 1
                                        End If

                                    End If

                                    sCodLotacaoAnt = sCodLotacaoAtu
                                    iNroFilialAnt = iNroFilialAtu
                                    lCodPessoaAnt = dset.Fields("fihCodPessoa").Value

                                End If

                            Else
                                ' Same person, new line: the person's previous line is written,
                                ' and the new line starts from this row.
                                vlr3d = VBLibrary.VB6Methods.Format6(vlr1d - vlr2d, "#,##0.00", 0, 0)
                                If vlr4d = 0 Then
                                    vlr5d = vlr3d
                                Else
                                    vlr5d = VBLibrary.VB6Methods.Format6(vlr3d / vlr4d, "#,##0.00", 0, 0)
                                End If
                                bAchou = fGravaOccorDetalhe(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), lCodPessoaAnt)
                                If bAchou = True Then GoTo Sair

                                Linha = Mid(dset.Fields.Item("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1)
                                bAchou = fBuscaColunas(Val(Linha & 1))
                                If bAchou = True Then GoTo Sair
                                vlr1d = 0
                                vlr2d = 0
                                vlr3d = 0
                                vlr4d = 0
                                vlr5d = 0

                                If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                                    vlr4d = vlr4d + 1
                                End If

                                sCodLotacaoAnt = sCodLotacaoAtu
                                iNroFilialAnt = iNroFilialAtu
                                lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                            End If

                        Else
                            ' The lotação changed: the pending person is written under the
                            ' previous keys before the keys move.
                            vlr3d = VBLibrary.VB6Methods.Format6(vlr1d - vlr2d, "#,##0.00", 0, 0)
                            If vlr4d = 0 Then
                                vlr5d = vlr3d
                            Else
                                vlr5d = VBLibrary.VB6Methods.Format6(vlr3d / vlr4d, "#,##0.00", 0, 0)
                            End If
                            bAchou = fGravaOccorDetalhe(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), lCodPessoaAnt)
                            If bAchou = True Then GoTo Sair

                            Linha = Mid(dset.Fields.Item("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1)
                            bAchou = fBuscaColunas(Val(Linha & 1))
                            If bAchou = True Then GoTo Sair
                            vlr1d = 0
                            vlr2d = 0
                            vlr3d = 0
                            vlr4d = 0
                            vlr5d = 0
                            If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                                vlr4d = vlr4d + 1
                            End If
                            sCodLotacaoAnt = sCodLotacaoAtu
                            iNroFilialAnt = iNroFilialAtu

                            lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                        End If
                    Else
                        ' The filial changed: the pending person is written under the previous
                        ' filial and lotação.
                        vlr3d = VBLibrary.VB6Methods.Format6(vlr1d - vlr2d, "#,##0.00", 0, 0)
                        If vlr4d = 0 Then
                            vlr5d = vlr3d
                        Else
                            vlr5d = VBLibrary.VB6Methods.Format6(vlr3d / vlr4d, "#,##0.00", 0, 0)
                        End If
                        bAchou = fGravaOccorDetalhe(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), lCodPessoaAnt)
                        If bAchou = True Then GoTo Sair

                        Linha = Mid(dset.Fields.Item("grrcodsubgrupo").Value, 1, VBLibrary.VB6Methods.Len6(dset.Fields.Item("grrcodsubgrupo").Value) - 1)
                        bAchou = fBuscaColunas(Val(Linha & 1))
                        If bAchou = True Then GoTo Sair
                        vlr1d = 0
                        vlr2d = 0
                        vlr3d = 0
                        vlr4d = 0
                        vlr5d = 0

                        If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = 1 Then
                            vlr4d = vlr4d + 1
                        End If
                        sCodLotacaoAnt = sCodLotacaoAtu
                        iNroFilialAnt = iNroFilialAtu
                        lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                    End If

                    ' Credits and deductions are split by the last digit, as in phase 1.
                    If Strings.Right(dset.Fields("grrcodsubgrupo").Value, 1) = "1" Then
                        vlr1d = vlr1d + CDbl(CR77Lib.oLib.CR_fFormataValor(dset.Fields("finValorMonetario").Value))
                    Else
                        If Strings.Right(dset.Fields.Item("grrcodsubgrupo").Value, 1) = "2" Then
                            'deducao
                            vlr2d = vlr2d + CDbl(CR77Lib.oLib.CR_fFormataValor(dset.Fields("finValorMonetario").Value))
                        End If
                    End If

                    Perc = Perc + 1
                    IPrBar = CR77Lib.oProgresso.CR_SetProgresso("Geração do Resumo Financeiro Fase 2", Perc * TotalRecs)
                    dset.MoveNext()
                Loop

                ' The last pending person is written after the loop.
                vlr3d = VBLibrary.VB6Methods.Format6(vlr1d - vlr2d, "#,##0.00", 0, 0)
                If vlr4d = 0 Then
                    vlr5d = vlr3d
                Else
                    vlr5d = VBLibrary.VB6Methods.Format6(vlr3d / vlr4d, "#,##0.00", 0, 0)
                End If
                bAchou = fGravaOccorDetalhe(iNroFilialAnt, sCodLotacaoAnt, Val(Linha), lCodPessoaAnt)
                If bAchou = True Then GoTo Sair
            End If
            'LOOP DO RESUMO DETALHADO FINALIZADO
            CR77Lib.oProgresso.CR_Termina()

            'Carrega parâmetros do relatório 
            CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Resumo Financeiro")

            ' Logs on with the stored connection data, so the report can read the rows just
            ' written.
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

            'Seleção do relatório
            Report1.SelectionFormula = "{BNF_BENEFICIO_RESUMO.crrCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"

            '(sempre passar nessa ordem)
            Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
            ' Formula slots are positional, 0 to 5; adding a formula means renumbering the ones
            ' after it.
            Report1.SetFormula("Competencia='" & mskCompet.Text & "'", 1)

            ' Quebra follows opEstrLot; AgrupLotac and PaginaNova are 0 except under opEstrLot(2)
            ' with their boxes checked.
            If opEstrLot(0).Value = True Then
                Report1.SetFormula("Quebra = 0", 2)
                Report1.SetFormula("AgrupLotac = 0", 3)
                Report1.SetFormula("PaginaNova = 0", 4)
            ElseIf opEstrLot(1).Value = True Then
                Report1.SetFormula("Quebra = 1", 2)
                Report1.SetFormula("AgrupLotac = 0", 3)
                Report1.SetFormula("PaginaNova = 0", 4)
            ElseIf opEstrLot(2).Value = True Then
                Report1.SetFormula("Quebra = 2", 2)
                If chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    Report1.SetFormula("AgrupLotac = 1", 3)
                Else
                    Report1.SetFormula("AgrupLotac = 0", 3)
                End If
                If chkPaginaNova.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    Report1.SetFormula("PaginaNova = 1", 4)
                Else
                    Report1.SetFormula("PaginaNova = 0", 4)
                End If
            End If


            'custo real com valor de faixa ou não
            If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                Report1.SetFormula("CustoReal = 1", 5)
            Else
                Report1.SetFormula("CustoReal = 0", 5)
            End If

            'seleção de relatório sintético ou analítico
            If opSnAn(0).Value Then
                ' rbrsfn is used for the summary only, rbrsfo when detail rows were written.
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rbrsfn", False, 0)
            Else
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rbrsfo", False, 0)
            End If

            ' When Action(1) returns False, the manager's error code and message are shown.
            If Not Report1.Action(1) Then
                CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
            End If
        End If

Sair:
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' Unexpected errors close the progress window and restore the pointer through Sair.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        CR77Lib.oProgresso.CR_Termina()
        Resume Sair
        Resume

    End Sub

    ''' <summary>
    ''' Custo real needs a band table: checking enables its frame, and unchecking clears the chosen
    ''' table code and disables the frame.
    ''' </summary>
    Private Sub chkCustoReal_Click() Handles chkCustoReal.Click
        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            frTabBenef.Enabled = True
        Else
            txTbFx.Text = ""
            frTabBenef.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads into grCot each sheet that oParamCalculo returns for the company and competence: code,
    ''' name, an empty mark column, vigência dates and characteristic text. It also stores
    ''' lsDtCompet, which sImprime checks later.
    ''' </summary>
    Private Sub cmdBuscaFolhas_Click() Handles cmdBuscaFolhas.Click
        Dim lsDesc As Short
        Dim vTipoFolha As Short 'tipo da folha
        Dim cCaracFolha As Short 'caracteristica da folha
        Dim k As Short

        Dim oParamCalc As New AdmBen.oParamCalculo

        On Error GoTo TrataErro
        ' Verifica se preencheu competência 

        If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)) = "" Then
            VBLibrary.VB6Methods.MsgBox6("Conteúdo Inválido !", MsgBoxStyle.Critical, "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If

        ' Saved for the year and month checks in sImprime.
        lsDtCompet = CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)
        llCompetencia = CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)

        ' Verifica competência
        If Val(Strings.Left(lsDtCompet, 4)) < 1900 Or Val(Strings.Left(lsDtCompet, 4)) > 9999 Then
            CR77Lib.oErr.CR_Msg(130, 16, "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If

        If Strings.Right(lsDtCompet, 2) < "01" Or Strings.Right(lsDtCompet, 2) > "12" Then
            CR77Lib.oErr.CR_Msg(21, 16, "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        grCot.Rows = 1
        ' Setting Rows to 1 drops the old rows and their marks; the grid is then sized to its
        ' height, and the loop adds rows when more sheets arrive.
        grCot.Rows = grCot.Height / 235

        ' Buscar folhas
        With oParamCalc
            .BD = CR77LibLogin.HSIS.BDConexao
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .DataCompetencia = llCompetencia
            .ValidFolha = 0
            .MontaSet()
            k = 1
            ' Retorno 0 means a sheet is loaded; LeProximo moves to the next one until Retorno
            ' changes.
            Do While .Retorno = 0
                grCot.Row = k
                grCot.Col = 0
                grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' Codes are shown with a dot, which sImprime removes when it rebuilds the code.
                grCot.Text = VBLibrary.VB6Methods.Format6(.CodFolha, "0#\.0#", 0, 0)
                grCot.Col = 1
                grCot.Text = CR77Lib.oModObj.CR_fGetNomeFolha(CR77Lib.P_EmpTpFolha, .CodFolha)
                cCaracFolha = CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, .CodFolha)

                grCot.Col = 2
                grCot.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' Column 2 starts unmarked; grCot_Click toggles the mark.
                grCot.Text = ""


                grCot.Col = 3
                grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = VBLibrary.VB6Methods.Format6(.DtInicVigencia, "dd/mm/yyyy", 0, 0)

                grCot.Col = 4
                grCot.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = VBLibrary.VB6Methods.Format6(.DtFimVigencia, "dd/mm/yyyy", 0, 0)


                grCot.Col = 5
                grCot.Text = CR77Lib.CR_fCaracFolhaLit(.CaracFolha, cCaracFolha)

                k = k + 1
                ' Keeps one spare row after the last filled one.
                If k > grCot.Rows - 1 Then
                    grCot.Rows = k + 1
                End If
                .LeProximo()
            Loop
        End With
        ' With no sheets, a placeholder goes into column 1 only; column 0 stays empty, so
        ' grCot_Click will not mark that row.
        If k = 1 Then
            grCot.Row = 1
            grCot.Col = 1
            grCot.Text = "<tabela vazia>"
        End If
        grCot.Enabled = True

Sair:
        oParamCalc = Nothing
        grCot.Row = 1
        grCot.Col = 0
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Folhas")
            Case 5
                Resume Next


        End Select
        Resume Sair
    End Sub


    ''' <summary>
    ''' Sets up the shared pick list PL1 for the button index and opens it; PL1_Change receives the
    ''' choice with the same index.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickListPadrao
        PL1.Indice = Index

        If Index = 0 Then
            PL1.Titulo = "Grupos de Rubricas"
            PL1.Campo1 = "grpCodGrupo"
            PL1.Campo2 = "grpDenominacao"
            PL1.Sql = "GRUPO"
            PL1.SqlOrdCod = "ORDER BY grpCodGrupo ASC"

        ElseIf Index = 1 Then   ' Subdivisão
            PL1.Titulo = "Estrutura Lotação"
            PL1.Campo1 = "eslLotacaoNroSeql"
            PL1.Campo2 = "eslLotacaoDenominacao"
            PL1.Sql = "ESTRUTURA_LOTACAO"
            PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
            PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
        ElseIf Index = 2 Then   ' Cabecalho Custo Real
            PL1.Titulo = "Tabelas"
            PL1.Campo1 = "tabCodTabela"
            PL1.Campo2 = "tabDenominacao"
            ' The table list is limited to sEmpTabela, so optModo decides whose tables appear; the
            ' text passes through the shared Sql field.
            Sql = "TABELA_HEADER WHERE tabCodEmpresa='" & fSqlTexto(sEmpTabela) & "'"
            PL1.Sql = Sql
            PL1.SqlOrdCod = "ORDER BY tabCodTabela ASC"
        End If
        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' SAI closes the form and IMPRIME runs sImprime; errors raised in this handler are skipped by
    ''' On Error Resume Next.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        On Error Resume Next


        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
    End Sub

    ''' <summary>
    ''' Gives both writers the session connection and database class, hides the summary/detail
    ''' choice when the detail table is missing, and lays out the six grid columns and headers. It
    ''' also sets the default options and prepares Report1.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me) 'seta o Help Context ID para o form

        Me.Icon = CR77LibView.FMDI.Icon

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        With o76BenefResumo
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        With o76BenefResumoDetalhe
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        ' When this check on the detail table fails, the summary/detail choice is hidden and
        ' opSnAn(0), the summary, is set, so sImprime writes no detail rows.
        If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("BNF_BENEFICIO_RESUMO_DETALHE", "*") Then
            opSnAn(0).Value = True
            frSnAn.Visible = False
        End If

        ' Posicionando o objeto
        Me.Top = 50
        Me.Left = 50

        ' Proportional grid
        grCot.Rows = grCot.Height / 235
        grCot.Cols = 6

        grCot.ColWidth(0) = 750
        grCot.ColWidth(1) = 3700
        grCot.ColWidth(2) = 375
        grCot.ColWidth(3) = 1245
        grCot.ColWidth(4) = 1245
        grCot.ColWidth(5) = 895

        grCot.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        grCot.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        grCot.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        grCot.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        grCot.FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom

        ' Row 0 is the fixed header row; sheet rows start at 1.
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Folha"
        grCot.Col = 1
        grCot.Text = "Denominação"
        grCot.Col = 2
        grCot.Text = "?"
        grCot.Col = 3
        grCot.Text = "Inic. Vig."
        grCot.Col = 4
        grCot.Text = "Fim Vig."
        grCot.Col = 5
        grCot.Text = "Carac."

        ' Defaults are the first table-company option and the first break structure; the lotação
        ' pick stays disabled until opEstrLot(2).
        optModo(0).Value = True
        opEstrLot(0).Value = True

        cmdPLst(1).Enabled = False

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Resumo Financeiro")

        'contador global de processo
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
    End Sub

    ''' <summary>
    ''' Reverses the increment that Form_Load made on the global process counter.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
    End Sub

    ''' <summary>
    ''' Toggles the mark in column 2 of the clicked row, but only for rows with a sheet code in
    ''' column 0. Pictures are compared by handle here, while sImprime tests the mark by object
    ''' identity with picOk.Picture.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        grCot.Col = 0
        If grCot.Text <> "" Then
            grCot.Col = 2
            'GetPictureHandle6 trata erro em tile
            If VBLibrary.VB6Support.GetPictureHandle6(grCot.CellPicture) = VBLibrary.VB6Support.GetPictureHandle6(picOk.Picture) Then
                ' Loading an empty picture clears the mark.
                grCot.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
            Else
                grCot.CellPicture = picOk.Picture
            End If
        End If
    End Sub

    Private Sub mskCompet_GotFocus() Handles mskCompet.GotFocus
        ' Entry is four year digits, a slash and two month digits; the code reads the year from
        ' the left 4 characters and the month from the right 2.
        mskCompet.Mask = "####\/##"
    End Sub

    ''' <summary>
    ''' Status False means the pick was cancelled, which clears only the lotação structure.
    ''' Otherwise index 0 sets the rubric group, 1 the structure and 2 the band table code. At the
    ''' end it restores the pointer that cmdPlst_Click set.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Dim llCodGrupo As Short
        If Not Status Then
            If Indice = 1 Then
                nroPrm = 0
                txSubDvLot.Text = ""
            End If
        Else
            Select Case Indice
                Case 0
                    'Grupos de Rubricas
                    vrCodGrupo = PL1.Retorno1
                    txDenomGrupo.Text = PL1.Retorno2
                Case 1
                    'Estrutura_lotacao
                    nroPrm = PL1.Retorno1
                    txSubDvLot.Text = PL1.Retorno2
                Case 2
                    'Tabela de Beneficio 
                    txTbFx.Text = CStr(PL1.Retorno1)
            End Select
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Reports the pick-list error and restores the pointer that cmdPlst_Click set to busy.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Keeps the options consistent with the break: custo real is allowed only with index 0, and
    ''' the lotação options only with index 2, where paging by lotação starts checked. Leaving index
    ''' 2 clears the lotação structure text and all lotação boxes.
    ''' </summary>
    Private Sub opEstrLot_Click(ByRef Index As Short)
        If Index = 0 Then
            chkCustoReal.Enabled = True
        Else
            chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkCustoReal.Enabled = False
        End If

        If Index = 2 Then
            cmdPLst(1).Enabled = True
            cmdPLst(1).SetFocus()

            ' Subdivision needs a substring expression, which the queries build only for database
            ' classes 0 to 2.
            If CR77LibLogin.HSIS.BDClasse > 2 Then
                chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                chkSubDivisao.Enabled = False
            Else
                chkSubDivisao.Enabled = True
            End If
            chkAgrupLotac.Enabled = True
            chkPaginaNova.Enabled = True
            chkPaginaNova.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        Else
            cmdPLst(1).Enabled = False
            txSubDvLot.Text = ""
            chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkPaginaNova.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkSubDivisao.Enabled = False
            chkAgrupLotac.Enabled = False
            chkPaginaNova.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets sEmpTabela from the selected mode: option 0 gives "000", option 1 the session company
    ''' code. Each branch tests the option's Value, so either click leaves the code that matches the
    ''' selection.
    ''' </summary>
    Private Sub optModo_Click(ByRef Index As Short)
        If Index = 0 Then
            If optModo(0).Value Then
                sEmpTabela = "000"
            Else
                sEmpTabela = CR77LibLogin.HSIS.CodEmpresa
            End If
        Else
            If optModo(1).Value Then
                sEmpTabela = CR77LibLogin.HSIS.CodEmpresa
            Else
                sEmpTabela = "000"
            End If

        End If
    End Sub
End Class
