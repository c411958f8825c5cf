' Builds a benefits financial summary for one competence month and prints it through a report
' manager. The user loads the month's folhas into the grid, ticks some of them, and picks a rubric
' group. The user may also pick a lotação structure and a range table, and chooses a break mode.
' sImprime checks that input and clears the company's earlier summary through o76BenefResumo. It
' then reads the payroll detail joined to the group's subgroups in break order and writes one
' summary row per subgroup pair at every break, using fBuscaColunas, fBuscaFaixa and fBuscaTotal
' for the name, range value and head count and fGravaOccor to store the shared totals.
' cmdBuscaFolhas_Click must run before sImprime, because it sets lsDtCompet, which sImprime
' validates.
Option Strict Off
Option Explicit On

Partial Friend Class f77BenefResumo
    Inherits VBLibrary.VB6Form
    '=========================================================================
    ' DESCRICAO DE VARIAVEIS UTILIZADAS:
    ' prefixos: s=string; i=integer; l=long; c=currency; d=date; v=variant;
    '           o=objeto; b=byte; u=uinteger; ul=ulong; f=single e r=double
    '=========================================================================

    'Variáveis Globais
    Dim dset As ADODB.Recordset '  Result-set Pesquisas
    ''' <summary>
    ''' Rubric group code chosen in picklist 0 (PL1_Change); it filters both the main join and the
    ''' GRUPAMENTO denomination lookup.
    ''' </summary>
    Private vrCodGrupo As Short '  Used as parameter for searching
    Dim k, n As Short '             Auxiliar para contagem de folhas
    ''' <summary>
    ''' Shared by every query builder here and overwritten by each helper, so sImprime must execute
    ''' its own statement before calling fBuscaColunas, fBuscaFaixa or fBuscaTotal.
    ''' </summary>
    Dim Sql As String = "" '        Usada para SELECT (consulta) ao Banco de Dados
    Dim Linha As String = "" '      Receberá os dados a serem impressos
    ''' <summary>
    ''' Holds the FROM/WHERE part of the main read so the same filter serves both the COUNT query
    ''' and the ordered detail query.
    ''' </summary>
    Dim Sqln As String = "" '       Reserva string sem ORDER BY para rodar 2 selects
    ''' <summary>
    ''' Accumulators for the current subgroup pair. vlr1 sums values of the subgroup ending in 1,
    ''' vlr2 those ending in 2, and vlr4 counts people in the one ending in 1. vlr3 and vlr5 are the
    ''' derived balance and per-person balance written by fGravaOccor.
    ''' </summary>
    Dim vlr1, vlr2, vlr3, vlr4, vlr5 As Double
    ''' <summary>
    ''' Fixed-length 50-character buffer for the subgroup denomination found by fBuscaColunas and
    ''' copied into DenomGrupamento.
    ''' </summary>
    Dim nCol As New VBLibrary.VB6FixedString(50)
    ''' <summary>
    ''' Built by fBuscaFaixa as day 01 of the competence month in dd/mm/yyyy order; range rows are
    ''' matched on this vigência start.
    ''' </summary>
    Dim wIniVg As Object '           receberá início vigencia
    ''' <summary>
    ''' Range value for the current subgroup pair: read from TABELA_FAIXA when chkCustoReal is
    ''' ticked, otherwise replaced by vlr1 at each break.
    ''' </summary>
    Dim vlrFaixa As Double
    ''' <summary>
    ''' Lotação structure code from picklist 1; passed to CR_fNroPosLot to get how many leading
    ''' characters of a lotação code form one group.
    ''' </summary>
    Dim nroPrm As Short '          receberá parâmetro da empresa com nro.de posições
    ''' <summary>
    ''' Prefix length used to cut fihCodLotacao. 17 means the whole code, which matches the
    ''' 17-character filler fGravaOccor writes for an empty lotação.
    ''' </summary>
    Dim nroPoslot As Short '       receberá nro de posições da lotacão
    Dim quebra As String = ""
    ''' <summary>
    ''' Competence text captured by cmdBuscaFolhas_Click; sImprime checks year and month on this
    ''' copy, so the folhas must be loaded before printing.
    ''' </summary>
    Dim lsDtCompet As String = ""
    ''' <summary>
    ''' Same competence as a number, passed to oParamCalculo to list the month's folhas.
    ''' </summary>
    Dim llCompetencia As Integer

    ' Confirmação de Folhas
    Dim vtCodFolha() As String ' ARRAY c/ as folhas
    ''' <summary>
    ''' This array, vtCodFolha and the three arrays below are parallel and 1-based, with slot 0
    ''' unused. They are sized to the number of ticked grid rows and describe each selected folha
    ''' for the SQL filters.
    ''' </summary>
    Dim vtDtInicVigencia() As Object ' Array c/ DtInicVigencia
    Dim vtDtFimVigencia() As Object ' Array c/ DtFimVigencia
    ''' <summary>
    ''' Folha type from CR_fGetTipoFolha. Type 2 folhas are filtered by code and characteristic
    ''' only; every other type is also filtered by both vigência dates.
    ''' </summary>
    Dim vtTpFol() As Short ' Array c/ TpFolha
    Dim vtCaracFolha() As Short ' Array c/ Caract.Folha

    Dim IPrBar As Boolean '         Se mostra ProgressBar

    ' Variáveis auxiliares para leitura
    Dim iNroFilialAtu As Short
    ''' <summary>
    ''' Break keys of the current row (Atu) and of the group being totalled (Ant). Which of them are
    ''' filled depends on the break mode; unused ones stay 0 or empty on both sides, so they always
    ''' compare equal.
    ''' </summary>
    Dim sCodLotacaoAtu As String = ""
    Dim iNroFilialAnt As Short
    Dim sCodLotacaoAnt As String = ""
    ''' <summary>
    ''' Last person counted into vlr4, so repeated rows of the same person inside a sorted subgroup
    ''' are counted once.
    ''' </summary>
    Dim lCodPessoaAnt As Integer
    ''' <summary>
    ''' Company code used for range tables and for the table picklist: either the literal "000" or
    ''' the logged-in company, as set by optModo_Click.
    ''' </summary>
    Dim sEmpTabela As String = ""

    ' Objeto de negócios (BO)
    Dim o76BenefResumo As New o76BenefResumo
    Private SubDivisao As Short
    ''' <summary>
    ''' Report manager used by sImprime; Form_Load replaces it with a fresh instance before first
    ''' use.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ' ----------------------------------------
    '|  Processamento dos dados | Int = 50%  |
    '|  Impressão p/  printer   | Int = 50%  |
    ' ----------------------------------------

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002, cmdPLst_000, cmdPLst_001})
        optModo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optModo_000, optModo_001})
        opEstrLot = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstrLot_001, opEstrLot_002, opEstrLot_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Looks up the range value for one range number (pLinha, the subgroup prefix passed by
    ''' sImprime) in the chosen table. The lookup uses the company in sEmpTabela and the vigência
    ''' starting on the first of the competence month, and the result goes into vlrFaixa. A missing
    ''' row or a null value gives 0. Returns 0 on success and -1 when the error handler is not told
    ''' to ignore the error.
    ''' </summary>
    Private Function fBuscaFaixa(ByRef pLinha As String) As Short
        On Error GoTo TrataErro
        Dim iResp As Short
        Dim dset1 As ADODB.Recordset

        ' Mid(…,5,2) is the month and Mid(…,1,4) the year of the competence value, so the result
        ' is the first day of that month.
        wIniVg = "01" & "/" & Mid(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet), 5, 2) & "/" & Mid(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet), 1, 4)

        Sql = "Select tbfCodEmpresa, tbfValorSoma"

        Sql = Sql & " From"
        Sql = Sql & " TABELA_FAIXA"

        Sql = Sql & " Where"
        Sql = Sql & " tbfCodEmpresa ='" & sEmpTabela & "'"
        ' Quotes in the table code are doubled so the SQL literal stays intact.
        Sql = Sql & " AND tbfCodTabela ='" & Replace(txTbFx.Text, "'", "''") & "'"
        ' CR_FormatData receives the database class so the date literal is written in the form the
        ' connected engine expects.
        Sql = Sql & " AND tbfDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(wIniVg, CR77LibLogin.HSIS.BDClasse)

        ' Val turns the prefix text into a number: the pair 31/32 has prefix "3" and looks up
        ' range 3.
        Sql = Sql & " AND tbfNroFaixa = " & Val(pLinha)

        dset1 = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)

        If dset1.EOF Then
            vlrFaixa = 0
        ElseIf Not IsDBNull(dset1.Fields("tbfValorSoma").Value) Then

            vlrFaixa = dset1.Fields("tbfValorSoma").Value
        Else
            vlrFaixa = 0
        End If
        fBuscaFaixa = 0 : GoTo Final
TrataErro:
        iResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Função Busca Valor Faixa")
        ' On vbIgnore, execution resumes after the failing statement and the function may still
        ' return 0. Any other answer returns -1 and falls through to Final, which closes the
        ' recordset.
        If iResp = vbIgnore Then Resume Next
        fBuscaFaixa = -1 : Resume Final
Final:
        If Not dset1 Is Nothing Then dset1.Close()
        dset1 = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Reads the denomination of subgroup subg within group vrCodGrupo into nCol; no row or a null
    ''' value leaves nCol empty. Returns 0, or -1 on an error that is not ignored. sImprime always
    ''' passes the member ending in 1, for example 31 for the pair 31/32, so each pair is labelled
    ''' with that member's name.
    ''' </summary>
    Private Function fBuscaColunas(ByRef subg As Short) As Short
        On Error GoTo TrataErro
        Dim iResp As Short
        Dim dset1 As ADODB.Recordset

        Sql = "SELECT gsgCodSubGrupo, gsgDenomGrupamento"
        Sql = Sql & " FROM GRUPAMENTO"
        Sql = Sql & " WHERE  gsgCodGrupo = " & vrCodGrupo
        Sql = Sql & " and gsgCodSubGrupo = " & subg
        Sql = Sql & " ORDER BY gsgCodSubGrupo ASC"

        dset1 = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)

        If dset1.EOF Then
            nCol.Value = ""
        ElseIf Not IsDBNull(dset1.Fields("gsgDenomGrupamento").Value) Then
            nCol.Value = dset1.Fields("gsgDenomGrupamento").Value
        Else
            nCol.Value = ""
        End If
        fBuscaColunas = 0 : GoTo Final
TrataErro:
        iResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Nome Benefícios")
        If iResp = vbIgnore Then Resume Next
        fBuscaColunas = -1 : Resume Final
Final:
        If Not dset1 Is Nothing Then dset1.Close()
        dset1 = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Counts FICHAFINANC_HEADER rows of the company and competence that belong to the selected
    ''' folhas, optionally narrowed to one filial and to lotações starting with pCodLotacao. A zero
    ''' filial or an empty lotação drops that filter, which lets the company-wide and filial-only
    ''' modes reuse it. The count goes into the CodPessoa slot of break rows, and an error that is
    ''' not ignored gives 0.
    ''' </summary>
    Private Function fBuscaTotal(ByVal PNroFilial As Short, ByRef pCodLotacao As String) As Short
        Dim Substr1 As Object
        On Error GoTo TrataErro
        Dim iResp As Short
        Dim dset1 As ADODB.Recordset

        Sql = "Select Count(fihCodPessoa) as Total"
        Sql = Sql & " FROM"
        Sql = Sql & " FICHAFINANC_HEADER"
        Sql = Sql & " WHERE"
        Sql = Sql & " fihCodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        ' The competence is appended unquoted, so the column is compared with the masked digits as
        ' a number.
        Sql = Sql & " AND fihDataCompet = " & CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)
        If PNroFilial <> 0 Then
            Sql = Sql & " AND fihNroFilial = " & PNroFilial
        End If
        If pCodLotacao <> "" Then
            ' Each supported database class gets its own substring function name. The prefix
            ' length nroPoslot matches the one sImprime used to cut the lotação keys, so the same
            ' grouping is counted.
            If CR77LibLogin.HSIS.BDClasse = 0 Then
                Substr1 = "Mid(fihCodLotacao,1," & nroPoslot & ")"
            ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                Substr1 = "Substr(fihCodLotacao,1," & nroPoslot & ")"
            ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
                Substr1 = "Substring(fihCodLotacao,1," & nroPoslot & ")"
            End If
            Sql = Sql & " AND " & Substr1 & "= '" & pCodLotacao & "'"
        End If
        ' Folha filter: the first folha opens "AND ((…)", each later one adds "OR (…)", and one
        ' ")" below closes the whole group, so folhas A and B give AND ((A…) OR (B…)). With no
        ' folhas the loop adds nothing.
        For f As Integer = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtCodFolha, 1)
            If f = 1 Then
                ' Only folhas whose type is not 2 are also pinned to their vigência start and end
                ' dates.
                If vtTpFol(f) <> 2 Then         ' Não Salário
                    Sql = Sql & " AND ((fihTipoFolhaSecund = '" & vtCodFolha(f) & "'"
                    Sql = Sql & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtInicVigencia(f), CR77LibLogin.HSIS.BDClasse)
                    Sql = Sql & " AND fihDtFimVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtFimVigencia(f), CR77LibLogin.HSIS.BDClasse)
                    Sql = Sql & " AND fihCaracFolha = " & vtCaracFolha(f) & ")"
                Else
                    Sql = Sql & " AND ((fihTipoFolhaSecund = '" & vtCodFolha(f) & "'"
                    Sql = Sql & " AND fihCaracFolha = " & vtCaracFolha(f) & ")"
                End If
            Else
                If vtTpFol(f) <> 2 Then         ' Não Salário
                    Sql = Sql & " OR (fihTipoFolhaSecund  = '" & vtCodFolha(f) & "'"
                    Sql = Sql & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtInicVigencia(f), CR77LibLogin.HSIS.BDClasse)
                    Sql = Sql & " AND fihDtFimVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtFimVigencia(f), CR77LibLogin.HSIS.BDClasse)
                    Sql = Sql & " AND fihCaracFolha = " & vtCaracFolha(f) & ")"
                Else
                    Sql = Sql & " OR (fihTipoFolhaSecund = '" & vtCodFolha(f) & "'"
                    Sql = Sql & " AND fihCaracFolha = " & vtCaracFolha(f) & ")"
                End If
            End If
        Next
        ' Closes the outer parenthesis opened by the first folha; it is skipped when there is no
        ' folha so the statement stays balanced.
        If VBLibrary.VB6ArrayMethods.UBound6(vtCodFolha, 1) > 0 Then
            Sql = Sql & ")"
        End If
        '
        dset1 = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)
        ' A COUNT query returns one row even when nothing matches, so Total is read without an EOF
        ' check.
        fBuscaTotal = dset1.Fields("Total").Value
        GoTo Final
TrataErro:
        iResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Total Colaboradores")
        If iResp = vbIgnore Then Resume Next
        fBuscaTotal = 0 : Resume Final
Final:
        If Not dset1 Is Nothing Then dset1.Close()
        dset1 = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Copies the break keys and the shared values (nCol, vlr1–vlr5, vlrFaixa) into o76BenefResumo
    ''' and saves one summary row. An empty lotação is stored as 17 "X" characters and the cargo
    ''' always as 8 "X", so those key columns are never blank. Returns -1 when Salva reports 2 or an
    ''' error is not ignored, and sImprime then stops.
    ''' </summary>
    Private Function fGravaOccor(ByVal PNroFilial As Short, ByVal pCodLotacao As String, ByVal pLinha As Short, ByVal pTotColab As Integer) As Short
        On Error GoTo TrataErro
        Dim iResp As Short

        With Me.o76BenefResumo
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = PNroFilial
            If pCodLotacao = "" Then
                .CodLotacao = VBLibrary.VB6Methods.String6(17, "X")
            Else
                .CodLotacao = pCodLotacao
            End If
            .CodCargo = VBLibrary.VB6Methods.String6(8, "X")
            ' The CodPessoa column carries the head count here, not a person code; subgroup breaks
            ' pass 0.
            .CodPessoa = pTotColab
            ' The line number is the subgroup prefix, for example 3 for the pair 31/32.
            .CodLinha = pLinha
            .DenomGrupamento = nCol.Value
            .Valor1 = vlr1
            .Valor2 = vlr2
            .Valor3 = vlr3
            .Valor4 = vlr4
            .Valor5 = vlr5
            .Taxa = vlrFaixa

            .Salva(1)
            ' A Retorno of 2 is treated as a failed save and the function leaves at once with -1.
            If .Retorno = 2 Then
                fGravaOccor = -1
                Exit Function
            End If
        End With
        fGravaOccor = 0 : GoTo Final
TrataErro:
        ' Shows the last statement held in Sql before the standard error dialog.
        VBLibrary.VB6Methods.MsgBox6(Sql, MsgBoxStyle.OkOnly, Nothing)
        iResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Geração Resumo")
        If iResp = vbIgnore Then Resume Next
        fGravaOccor = -1 : Resume Final
Final:
        Exit Function
    End Function

    ''' <summary>
    ''' Runs the whole summary. It validates the input, fills the folha arrays from the grid, clears
    ''' the company's earlier summary and reads the detail rows in break order. It accumulates per
    ''' subgroup pair and writes a row at every subgroup, lotação or filial break and once more
    ''' after the loop, then prints the report. Early exits before the hourglass is set use Exit
    ''' Sub; later ones go through Final, which restores the pointer.
    ''' </summary>
    Private Sub sImprime()
        Dim tf As Object
        Dim p, h As Short
        Dim percGer As Double
        Dim cont As Integer
        Dim sSubCodGrupo, Substr1 As String
        Dim newSubGrupo As Short
        Dim TotalColab As Integer
        sSubCodGrupo = ""
        Substr1 = ""

        On Error GoTo TrataErro
        ' The masked field must not be blank; lsDtCompet, set when folhas were loaded, must then
        ' have a year from 1900 to 9999 and a month from 01 to 12.
        If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)) = "" Then
            CR77Lib.oErr.CR_Msg((130), (16), "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If
        If Val(Strings.Left(lsDtCompet, 4)) < 1900 Or Val(Strings.Left(lsDtCompet, 4)) > 9999 Then
            CR77Lib.oErr.CR_Msg((130), (16), "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If
        ' A plain string comparison works because the month is always two characters, so "00" and
        ' "13" fall outside "01"–"12".
        If Strings.Right(lsDtCompet, 2) < "01" Or Strings.Right(lsDtCompet, 2) > "12" Then
            CR77Lib.oErr.CR_Msg((21), (16), "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If

        ' With subdivision ticked, a lotação structure is required, because it supplies nroPrm for
        ' the prefix length.
        If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            If txSubDvLot.Text = "" Then
                CR77Lib.oErr.CR_Msg((24), (16), "Crítica")
                cmdPLst(1).SetFocus()
                Exit Sub
            End If
        End If

        ' Verificando se foi selecionada alguma folha
        With grCot
            ' Two passes over the grid. The first counts ticked rows (picOk shown in column 2) to
            ' size the arrays, and the second fills them. Row 0 is the header, so rows 1 to k are
            ' scanned and n ends as the arrays' upper bound.
            k = .Rows - 1
            n = 0
            For p = 1 To k
                .Row = p
                .Col = 2
                If .CellPicture Is picOk.Picture Then
                    n += 1
                End If
            Next p

            ReDim vtCodFolha(n)
            ReDim vtDtInicVigencia(n)
            ReDim vtDtFimVigencia(n)
            ReDim vtTpFol(n)
            ReDim vtCaracFolha(n)

            n = 0
            For p = 1 To k
                .Row = p
                .Col = 2
                If .CellPicture Is picOk.Picture Then
                    n = n + 1
                    .Col = 0
                    ' Column 0 holds the folha as "01.02"; the text left of the dot plus the last
                    ' two characters gives "0102", the code form used in the queries.
                    h = InStr(.Text, ".")
                    vtCodFolha(n) = Strings.Left(.Text, h - 1) & Strings.Right(.Text, 2)
                    .Col = 3
                    vtDtInicVigencia(n) = .Text
                    .Col = 4
                    vtDtFimVigencia(n) = .Text
                    .Col = 5
                    ' Column 5 holds the characteristic as text; CR_fCaracFolhaNum turns it back
                    ' into a number, using the folha type looked up just before.
                    tf = CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, Trim(vtCodFolha(n)))
                    vtTpFol(n) = tf
                    vtCaracFolha(n) = CR77Lib.CR_fCaracFolhaNum(.Text, tf)
                End If
            Next p

            ' Nenhuma folha selecionada: avisando
            If n = 0 Then
                CR77Lib.oErr.CR_Msg((267), (16), "Crítica")
                Exit Sub
            End If

            ' Verificando se foi selecionado algum benefício
            If Trim(txDenomGrupo.Text) = "" Then
                CR77Lib.oErr.CR_Msg((24), (16), "Crítica")
                cmdPLst(0).SetFocus()
                Exit Sub
            End If

            ' The range table is needed only when real cost is requested; otherwise vlrFaixa is
            ' taken from vlr1 at each break.
            If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                ' Verificando se foi preenchida a tabela de faixas
                If Trim(txTbFx.Text) = "" Then
                    CR77Lib.oErr.CR_Msg((24), (16), "Crítica")
                    cmdPLst(2).SetFocus()
                    Exit Sub
                End If
            End If
        End With


        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Apagando header e detalhe do mês ref. a sr. empresa
        Me.o76BenefResumo.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        ' CodEmpresa is set just before this call so Exclui acts on this company, before any
        ' detail is read.
        Me.o76BenefResumo.Exclui()
        ' Montando SQL para leitura
        If opEstrLot(2).Value = True Then
            ' Agrupando Tudo OU Agrupado por lotação
            If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                ' Agrupando de forma sub-divididada
                nroPoslot = CR77Lib.oModObj.CR_fNroPosLot(nroPrm)
            Else
                ' Agrupando de forma completa
                nroPoslot = 17
            End If
        Else
            ' Apenas para não jogar ZERO na pesquisa
            nroPoslot = 17
        End If

        ' Sets up the progress dialog without global activation and without allowing interruption;
        ' the read loop advances it row by row.
        With CR77Lib.oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Resumo Financeiro dos Benefícios"
            .CR_iTituloProcesso = "Processando..."
            .CR_SetProgresso("", 0)
        End With


        ' Joins header to detail on person, folha types, competence, vigência start and
        ' characteristic, then links the detail rubric to GRUPAMENTO_RUBRICA and its subgroup in
        ' GRUPAMENTO.
        Sqln = " FROM"
        Sqln = Sqln & " FICHAFINANC_HEADER, FICHAFINANC_DETALHE, GRUPAMENTO_RUBRICA,"
        Sqln = Sqln & " GRUPAMENTO"
        Sqln = Sqln & " Where"
        Sqln = Sqln & " fihCodPessoa = finCodPessoa"
        Sqln = Sqln & " AND fihTipoFolha = finTipoFolha"
        Sqln = Sqln & " AND fihTipoFolhaSecund = finTipoFolhaSecund"
        Sqln = Sqln & " AND fihDataCompet = finDataCompet" '  Join
        Sqln = Sqln & " AND fihDtInicVigencia = finDtInicVigencia" 'Join
        Sqln = Sqln & " AND fihCaracFolha = finCaracFolha"
        Sqln = Sqln & " AND finCodigoRubrica = grrCodigoRubrica" ' Join
        Sqln = Sqln & " AND grrCodGrupo = gsgCodGrupo" 'Join
        Sqln = Sqln & " AND grrCodSubGrupo = gsgCodSubGrupo" '
        Sqln = Sqln & " AND fihCodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        Sqln = Sqln & " AND fihDataCompet = " & CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)
        Sqln = Sqln & " AND grrCodGrupo = " & vrCodGrupo
        ' Only subgroups ending in 1 or 2 and numbered from 11 upward are read, so every subgroup
        ' has a one-digit suffix and a non-empty prefix; 31 and 32 form pair 3.
        Sqln = Sqln & " AND (grrCodSubGrupo LIKE '%1'"
        Sqln = Sqln & " or grrCodSubGrupo LIKE '%2')"
        Sqln = Sqln & " AND grrCodSubGrupo >= 11"       ' Serve para trazer subgrupos maiores ou iguais a 11

        ' Ler com where com microsoft/sybase ainda assim saiu com FihCaracFolhas = null
        For i As Short = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtCodFolha, 1)
            ' Same folha filter as in fBuscaTotal, applied to the header rows of the main read.
            If i = 1 Then
                If vtTpFol(i) <> 2 Then         ' Não Salário
                    Sqln = Sqln & " AND ((fihTipoFolhaSecund = '" & vtCodFolha(i) & "'"
                    Sqln = Sqln & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtInicVigencia(i), CR77LibLogin.HSIS.BDClasse)
                    Sqln = Sqln & " AND fihDtFimVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtFimVigencia(i), CR77LibLogin.HSIS.BDClasse)
                    Sqln = Sqln & " AND fihCaracFolha = " & vtCaracFolha(i) & ")"
                Else
                    Sqln = Sqln & " AND ((fihTipoFolhaSecund = '" & vtCodFolha(i) & "'"
                    Sqln = Sqln & " AND fihCaracFolha = " & vtCaracFolha(i) & ")"
                End If
            Else
                If vtTpFol(i) <> 2 Then         ' Não Salário
                    Sqln = Sqln & " OR (fihTipoFolhaSecund  = '" & vtCodFolha(i) & "'"
                    Sqln = Sqln & " AND fihDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtInicVigencia(i), CR77LibLogin.HSIS.BDClasse)
                    Sqln = Sqln & " AND fihDtFimVigencia = " & CR77Lib.oLib.CR_FormatData(vtDtFimVigencia(i), CR77LibLogin.HSIS.BDClasse)
                    Sqln = Sqln & " AND fihCaracFolha = " & vtCaracFolha(i) & ")"
                Else
                    Sqln = Sqln & " OR (fihTipoFolhaSecund = '" & vtCodFolha(i) & "'"
                    Sqln = Sqln & " AND fihCaracFolha = " & vtCaracFolha(i) & ")"
                End If
            End If
        Next
        If VBLibrary.VB6ArrayMethods.UBound6(vtCodFolha, 1) > 0 Then
            Sqln = Sqln & ")"
        End If
        '---------------------------------------------------------------------------------------------------------------------------------------------------------
        '------------ calculando total de colaboradores: necessário para cálculo percentual de progresso e para qtde de colaboradores por lotação --------
        '---------------------------------------------------------------------------------------------------------------------------------------------------------
        Sql = "SELECT Count(finCodPessoa) as Total"
        ' Counting with the same FROM/WHERE gives the exact number of rows the loop will visit.
        ' That number stops the run on an empty selection and scales the progress bar.
        Sql = Sql & Sqln
        dset = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)
        If dset.Fields("Total").Value = 0 Then
            'nenhum colaborador selecionado
            CR77Lib.oErr.CR_Msg((289), (16), "Crítica")
            CR77Lib.oProgresso.CR_Termina()
            GoTo Final
        End If
        ' Progress share per row: with 200 rows each row adds 0.5, so the last row reaches 100.
        percGer = 100 / dset.Fields("Total").Value

        ' Primeira parte da leitura

        Sql = "Select fihNroFilial, fihCodLotacao, grrCodSubGrupo, finValorMonetario, fihCodPessoa, gsgDenomGrupamento"
        Sql = Sql & Sqln

        ' This to get the substring correct in the next select from this column build in switch command below
        If CR77LibLogin.HSIS.BDClasse = 0 Then
            ' Substring expression used in ORDER BY so rows sort by the same lotação prefix that
            ' Strings.Left cuts below; sorting by the full code instead could split a prefix
            ' group.
            Substr1 = "mid(fihCodLotacao,1," & nroPoslot & ")"
        ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
            Substr1 = "Substr(fihCodLotacao,1," & nroPoslot & ")"
        ElseIf CR77LibLogin.HSIS.BDClasse = 2 Then
            Substr1 = "Substring(fihCodLotacao,1," & nroPoslot & ")"
        End If

        ' ORDER BY follows the break keys from outer to inner, then subgroup and person. The loop
        ' only compares consecutive rows, so this order keeps each group contiguous and lets the
        ' person check for vlr4 work.
        If opEstrLot(0).Value = True Then
            'By company
            Sql = Sql & " ORDER BY grrCodSubGrupo,fihCodPessoa ASC"
        ElseIf opEstrLot(1).Value = True Then
            'Report by filial
            Sql = Sql & " ORDER BY fihNroFilial, grrCodSubGrupo, fihCodPessoa ASC"
        ElseIf opEstrLot(2).Value = True Then
            'Report by lotacao
            If chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                'Aglutinar lotacao independentemente da filial
                If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    Sql = Sql & " ORDER BY " & Substr1 & " , grrCodSubGrupo, fihCodPessoa ASC"
                Else
                    Sql = Sql & " ORDER BY fihCodLotacao, grrCodSubGrupo, fihCodPessoa ASC"
                End If
            Else
                If chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    Sql = Sql & " ORDER BY fihNroFilial, " & Substr1 & ", grrCodSubGrupo, fihCodPessoa ASC"
                Else
                    Sql = Sql & " ORDER BY fihNroFilial, fihCodLotacao, grrCodSubGrupo, fihCodPessoa ASC"
                End If
            End If
        End If

        ' The COUNT above ensured at least one row, so the first row's fields are read without an
        ' EOF check.
        dset = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)

        ' Pegando valores para controlar quebras de leitura
        iNroFilialAnt = 0
        sCodLotacaoAnt = ""

        ' The previous keys start from the first row, so that row does not trigger a break; in
        ' company mode they stay 0 and empty.
        If opEstrLot(1).Value = True Then
            'Report by filial
            iNroFilialAnt = dset.Fields("fihNroFilial").Value
            sCodLotacaoAnt = ""
        ElseIf opEstrLot(2).Value = True Then
            'Report by lotacao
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

        ' Dropping the last digit of the subgroup gives its pair prefix, so 32 becomes "3".
        ' newSubGrupo is then 31, the member whose name labels the pair.
        sSubCodGrupo = Mid(CStr(dset.Fields("grrcodsubgrupo").Value), 1, VBLibrary.VB6Methods.Len6(dset.Fields("grrcodsubgrupo").Value) - 1)
        newSubGrupo = Val(sSubCodGrupo & "1")
        If fBuscaColunas(newSubGrupo) = -1 Then GoTo Final
        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            If fBuscaFaixa(sSubCodGrupo) = -1 Then GoTo Final
        Else
            vlrFaixa = 0
        End If
        ' cont counts rows read, for the progress bar.
        cont = 0
        ' No person counted yet in this run (the last one of a previous run must not be skipped).
        lCodPessoaAnt = 0
        vlr1 = 0.0
        vlr2 = 0.0
        vlr3 = 0.0
        vlr4 = 0.0
        vlr5 = 0.0

        ' Each row either continues the current group or closes it. A close computes vlr3 =
        ' vlrFaixa − vlr2 and vlr5 = vlr3 / vlr4, writes the row, loads the next pair's name and
        ' range, and resets the totals. The current row's amount is added afterwards in either
        ' case.
        Do Until dset.EOF

            ' This row's break keys are recomputed with the same rules used for the previous keys;
            ' keys the mode does not use stay 0 or empty and never differ.
            iNroFilialAtu = 0
            sCodLotacaoAtu = ""
            If opEstrLot(1).Value = True Then
                'Report by filial
                iNroFilialAtu = dset.Fields("fihNroFilial").Value
                sCodLotacaoAtu = ""
            ElseIf opEstrLot(2).Value = True Then
                'Report by lotacao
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

            ' Filial is checked first, then lotação, then subgroup prefix, so the widest change
            ' decides which branch closes the group.
            If iNroFilialAnt = iNroFilialAtu Then
                'mesma filial
                If sCodLotacaoAnt = sCodLotacaoAtu Then
                    'mesma lotacao
                    'mesmo subgrupo
                    If Mid(CStr(dset.Fields("grrcodsubgrupo").Value), 1, VBLibrary.VB6Methods.Len6(dset.Fields("grrcodsubgrupo").Value) - 1) = sSubCodGrupo Then
                        ' A person adds to vlr4 only in the subgroup ending in 1 and only when
                        ' different from the last one counted. Rows are sorted by person within a
                        ' subgroup, so each person counts once.
                        If lCodPessoaAnt <> dset.Fields("fihCodPessoa").Value And Strings.Right(dset.Fields("grrcodsubgrupo").Value, 1) = 1 Then
                            vlr4 = vlr4 + 1
                            lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                        End If
                    Else
                        'novo subgrupo
                        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                            ' Without real cost the range value becomes the pair's suffix-1 total,
                            ' so vlr3 is vlr1 − vlr2. For example, vlr1 300, vlr2 100 and vlr4 4
                            ' give vlr3 200 and vlr5 50.
                            vlrFaixa = vlr1
                        End If
                        ' Format6 rounds to two decimals before the value is stored back as a
                        ' number.
                        vlr3 = VBLibrary.VB6Methods.Format6(vlrFaixa - vlr2, "#,##0.00", 0, 0)
                        ' With nobody counted the balance is not divided, so vlr5 equals vlr3.
                        If vlr4 = 0 Then
                            vlr5 = vlr3
                        Else
                            vlr5 = VBLibrary.VB6Methods.Format6(vlr3 / vlr4, "#,##0.00", 0, 0)
                        End If

                        ' A subgroup break within the same lotação writes the row with 0 as head
                        ' count; only lotação breaks, filial breaks and the final row ask
                        ' fBuscaTotal.
                        If fGravaOccor(iNroFilialAnt, sCodLotacaoAnt, Val(sSubCodGrupo), 0) = -1 Then GoTo Final

                        sSubCodGrupo = Mid(CStr(dset.Fields("grrcodsubgrupo").Value), 1, VBLibrary.VB6Methods.Len6(dset.Fields("grrcodsubgrupo").Value) - 1)
                        newSubGrupo = Val(sSubCodGrupo & "1")
                        If fBuscaColunas(newSubGrupo) = -1 Then GoTo Final
                        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            If fBuscaFaixa(sSubCodGrupo) = -1 Then GoTo Final
                        Else
                            vlrFaixa = 0
                        End If
                        vlr1 = 0.0
                        vlr2 = 0.0
                        vlr3 = 0.0
                        vlr4 = 0.0
                        vlr5 = 0.0
                        ' The row that opens the new pair is counted here when its subgroup ends
                        ' in 1, and it is stored as the last person, because the person check only
                        ' runs for rows that continue a group.
                        If Strings.Right(dset.Fields("grrcodsubgrupo").Value, 1) = 1 Then
                            vlr4 = vlr4 + 1
                        End If
                        lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                    End If
                Else
                    'nova lotacao

                    If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                        ' Lotação break: totals are computed as for a subgroup break, but the row
                        ' gets the head count of the lotação being closed, while the keys still
                        ' hold the previous values.
                        vlrFaixa = vlr1
                    End If
                    vlr3 = VBLibrary.VB6Methods.Format6(vlrFaixa - vlr2, "#,##0.00", 0, 0)
                    If vlr4 = 0 Then
                        vlr5 = vlr3
                    Else
                        vlr5 = VBLibrary.VB6Methods.Format6(vlr3 / vlr4, "#,##0.00", 0, 0)
                    End If
                    TotalColab = fBuscaTotal(iNroFilialAnt, sCodLotacaoAnt)
                    If fGravaOccor(iNroFilialAnt, sCodLotacaoAnt, Val(sSubCodGrupo), TotalColab) = -1 Then GoTo Final

                    sSubCodGrupo = Mid(CStr(dset.Fields("grrcodsubgrupo").Value), 1, VBLibrary.VB6Methods.Len6(dset.Fields("grrcodsubgrupo").Value) - 1)
                    newSubGrupo = Val(sSubCodGrupo & "1")
                    If fBuscaColunas(newSubGrupo) = -1 Then GoTo Final
                    If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        If fBuscaFaixa(sSubCodGrupo) = -1 Then GoTo Final
                    Else
                        vlrFaixa = 0
                    End If
                    ' Previous keys move on only after the write, because fBuscaTotal and
                    ' fGravaOccor must see the group being closed.
                    sCodLotacaoAnt = sCodLotacaoAtu
                    vlr1 = 0.0
                    vlr2 = 0.0
                    vlr3 = 0.0
                    vlr4 = 0.0
                    vlr5 = 0.0
                    If Strings.Right(dset.Fields("grrcodsubgrupo").Value, 1) = 1 Then
                        vlr4 = vlr4 + 1
                    End If
                    lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
                End If
            Else
                'nova filial
                If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                    ' Filial break: closes the group for the previous filial and lotação, then
                    ' moves both previous keys to the current row.
                    vlrFaixa = vlr1
                End If
                vlr3 = VBLibrary.VB6Methods.Format6(vlrFaixa - vlr2, "#,##0.00", 0, 0)
                If vlr4 = 0 Then
                    vlr5 = vlr3
                Else
                    vlr5 = VBLibrary.VB6Methods.Format6(vlr3 / vlr4, "#,##0.00", 0, 0)
                End If
                TotalColab = fBuscaTotal(iNroFilialAnt, sCodLotacaoAnt)
                If fGravaOccor(iNroFilialAnt, sCodLotacaoAnt, Val(sSubCodGrupo), TotalColab) = -1 Then GoTo Final

                sSubCodGrupo = Mid(CStr(dset.Fields("grrcodsubgrupo").Value), 1, VBLibrary.VB6Methods.Len6(dset.Fields("grrcodsubgrupo").Value) - 1)
                newSubGrupo = Val(sSubCodGrupo & "1")
                If fBuscaColunas(newSubGrupo) = -1 Then GoTo Final
                If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                    If fBuscaFaixa(sSubCodGrupo) = -1 Then GoTo Final
                Else
                    vlrFaixa = 0
                End If
                sCodLotacaoAnt = sCodLotacaoAtu
                iNroFilialAnt = iNroFilialAtu
                vlr1 = 0.0
                vlr2 = 0.0
                vlr3 = 0.0
                vlr4 = 0.0
                vlr5 = 0.0
                If Strings.Right(dset.Fields("grrcodsubgrupo").Value, 1) = 1 Then
                    vlr4 = vlr4 + 1
                End If
                lCodPessoaAnt = dset.Fields("fihCodPessoa").Value
            End If

            ' The amount goes to vlr1 or vlr2 by subgroup suffix after any break handling, so a
            ' row that opens a group is included in the new totals.
            If Strings.Right(dset.Fields("grrcodsubgrupo").Value, 1) = "1" Then
                vlr1 = vlr1 + dset.Fields("finValorMonetario").Value
            ElseIf Strings.Right(dset.Fields("grrcodsubgrupo").Value, 1) = "2" Then
                vlr2 = vlr2 + dset.Fields("finValorMonetario").Value
            End If
            cont = cont + 1
            '--------------------------------------
            '| Processando Cálculo           | 50% |
            '--------------------------------------
            IPrBar = CR77Lib.oProgresso.CR_SetProgresso("Geração do Cálculo", cont * percGer)
            dset.MoveNext()
        Loop

        ' The last group never meets a break inside the loop, so it is closed here the same way,
        ' with its head count.
        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            vlrFaixa = vlr1
        End If
        vlr3 = VBLibrary.VB6Methods.Format6(vlrFaixa - vlr2, "#,##0.00", 0, 0)
        If vlr4 = 0 Then
            vlr5 = vlr3
        Else
            vlr5 = VBLibrary.VB6Methods.Format6(vlr3 / vlr4, "#,##0.00", 0, 0)
        End If

        TotalColab = fBuscaTotal(iNroFilialAnt, sCodLotacaoAnt)
        If fGravaOccor(iNroFilialAnt, sCodLotacaoAnt, Val(sSubCodGrupo), TotalColab) = -1 Then GoTo Final

        '--------------------------------------
        '| Preparando Impressão          | 50% |
        '----------------------------------------------------------------------------------------------------------------------------------
        CR77Lib.oProgresso.CR_Termina()

        ' The selection formula limits the summary table to this company. Formulas 2 to 5 pass the
        ' break mode (0 company, 1 filial, 2 lotação), the lotação-merge and new-page flags
        ' (ticked values are used only in mode 2), and the real-cost flag.
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Resumo Financeiro")
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Report1.SelectionFormula = "{BNF_BENEFICIO_RESUMO.crrCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("Competencia='" & mskCompet.Text & "'", 1)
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
        If chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            Report1.SetFormula("CustoReal = 1", 5)
        Else
            Report1.SetFormula("CustoReal = 0", 5)
        End If

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rbrsfn", False, 0)

        'Chamando Impressão
        If Report1.Action(1) = False Then
            ' When Action(1) returns False, the manager's own error code and message are shown.
            CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' Shared exit for the normal end and for early stops after the hourglass was set; it only restores
' the mouse pointer.
Final:
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' An error not handled by a helper is shown, the progress dialog is closed and control resumes at
' Final.
TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        CR77Lib.oProgresso.CR_Termina()
        Resume Final
    End Sub

    ''' <summary>
    ''' Ticking real cost enables the range-table frame; unticking also clears the chosen table, so
    ''' sImprime will not look up ranges.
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
    ''' Validates the competence, keeps it in lsDtCompet and llCompetencia, and lists the month's
    ''' folhas from oParamCalculo into grCot. Each folha gets one row with its formatted code, name,
    ''' an empty tick column, vigência dates and characteristic text. Reloading clears all ticks.
    ''' </summary>
    Private Sub cmdBuscaFolhas_Click() Handles cmdBuscaFolhas.Click
        On Error GoTo TrataErro
        Dim t As New oParamCalculo
        Dim iResp, p, k As Short
        'Verificando a Competência
        If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)) = "" Then
            VBLibrary.VB6Methods.MsgBox6("Conteúdo Inválido !", MsgBoxStyle.Critical, "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If
        lsDtCompet = CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)
        llCompetencia = CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)
        If Val(Strings.Left(lsDtCompet, 4)) < 1900 Or Val(Strings.Left(lsDtCompet, 4)) > 9999 Then
            iResp = CR77Lib.oErr.CR_Msg((130), (16), "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If
        If Strings.Right(lsDtCompet, 2) < "01" Or Strings.Right(lsDtCompet, 2) > "12" Then
            iResp = CR77Lib.oErr.CR_Msg((21), (16), "Crítica")
            mskCompet.SetFocus()
            Exit Sub
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With grCot
            ' Setting Rows to 1 first drops the old data rows; the grid then gets as many rows as
            ' its height divided by 235.
            .Rows = 1
            .Rows = CInt(.Height / 235)
        End With
        '
        'Pegando Pessoas
        With t
            .BD = CR77LibLogin.HSIS.BDConexao
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .DataCompetencia = llCompetencia
            .ValidFolha = 0
            .MontaSet()
            k = 1
            ' MontaSet opens the list and LeProximo advances it; while Retorno is 0 there is a
            ' current entry to write.
            Do While .Retorno = 0
                grCot.Row = k
                grCot.Col = 0
                grCot.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grCot.Text = VBLibrary.VB6Methods.Format6(.CodFolha, "0#\.0#", 0, 0)
                grCot.Col = 1
                grCot.Text = CR77Lib.oModObj.CR_fGetNomeFolha(CR77Lib.P_EmpTpFolha, .CodFolha)
                p = CR77Lib.oModObj.CR_fGetTipoFolha(CR77Lib.P_EmpTpFolha, .CodFolha)
                grCot.Col = 2
                grCot.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grCot.Text = ""
                grCot.Col = 3
                grCot.set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grCot.Text = VBLibrary.VB6Methods.Format6(.DtInicVigencia, "dd/mm/yyyy", 0, 0)
                grCot.Col = 4
                grCot.set_ColAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grCot.Text = VBLibrary.VB6Methods.Format6(.DtFimVigencia, "dd/mm/yyyy", 0, 0)
                grCot.Col = 5
                grCot.Text = CR77Lib.CR_fCaracFolhaLit(.CaracFolha, p)
                k = k + 1
                ' Once the list outgrows the rows present, rows are added one at a time, keeping
                ' one spare row after the last filled one.
                If k > grCot.Rows - 1 Then
                    grCot.Rows = k + 1
                End If
                .LeProximo()
            Loop
        End With
        ' With no folhas, row 1 shows a placeholder in column 1. Column 0 stays empty, so
        ' grCot_Click will not tick that row.
        If k = 1 Then
            grCot.Row = 1
            grCot.Col = 1
            grCot.Text = "<tabela vazia>"
        End If
        grCot.Enabled = True
Final:
        t = Nothing
        grCot.Row = 1
        grCot.Col = 0
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        iResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Folhas")
        If iResp = vbIgnore Then Resume Next
        Resume Final
    End Sub

    ''' <summary>
    ''' Configures the shared picklist PL1 for the chosen button and opens it. Index is stored in
    ''' PL1.Indice and comes back in PL1_Change, which routes the result. The hourglass set here is
    ''' reset there or in PL1_TrapError.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)


        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = 0
        PL1.Indice = Index
        Select Case Index

            Case 0
                ' Grupos de Rubricas
                ' ------------------
                PL1.Titulo = "Grupos de Rubricas"
                PL1.Campo1 = "grpCodGrupo"
                PL1.Campo2 = "grpDenominacao"
                PL1.Sql = "GRUPO"
                PL1.SqlOrdCod = "ORDER BY grpCodGrupo ASC"

            Case 1
                ' Estrutura de Lotacao
                ' --------------------
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"

            Case 2
                'Tabelas de Valores
                '------------------
                PL1.Titulo = "Tabelas"
                PL1.Campo1 = "tabCodTabela"
                PL1.Campo2 = "tabDenominacao"
                ' The table list is restricted to sEmpTabela, the same company code fBuscaFaixa
                ' filters on.
                Sql = "TABELA_HEADER WHERE tabCodEmpresa='" & sEmpTabela & "'"
                PL1.Sql = Sql
                PL1.SqlOrdCod = "ORDER BY tabCodTabela ASC"

        End Select

        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Toolbar dispatch: SAI unloads the form and IMPRIME runs sImprime; other keys do nothing.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error Resume Next

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"
                Call sImprime()

        End Select
    End Sub


    ''' <summary>
    ''' Wires the BO to the session connection, lays out the six grid columns with their headers,
    ''' and starts in company-wide mode with the lotação picklist disabled. The I_ProcGeracaoAtivo
    ''' counter raised at the end is lowered in Form_Unload, so the two must stay paired.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        'Setting help Context Id
        CR77Lib.setaHelpContextID(Me)

        'My icone
        Me.Icon = CR77LibView.FMDI.Icon

        'Setando o título
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        'Setando Toolbar
        CRTBAR1.CR_SetBarra("0000001")

        'Trazendo conexão para objeto BO
        With Me.o76BenefResumo
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        ' Posicionando form
        Me.Top = 50
        Me.Left = 50

        ' Setando grid
        With grCot
            .Rows = CInt(.Height / 235)
            .Cols = 6
            .set_ColWidth(0, (750))
            .set_ColWidth(1, (3700))
            .set_ColWidth(2, (375))
            .set_ColWidth(3, (1245))
            .set_ColWidth(4, (1245))
            .set_ColWidth(5, (895))

            .set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
            .set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
            .set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
            .set_FixedAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
            .set_FixedAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
            .set_FixedAlignment(5, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)

            .Row = 0
            .Col = 0
            .Text = "Folha"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "?"
            .Col = 3
            .Text = "Inic. Vig."
            .Col = 4
            .Text = "Fim Vig."
            .Col = 5
            .Text = "Carac."
        End With

        ' Setando "Adm. Benefícios Global"
        optModo(0).Value = True
        opEstrLot(0).Value = True
        cmdPLst(1).Enabled = False

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Resumo Financeiro")

        ' Tentando nao ter NUNCA mais erro nesta tela ....
        ' -------------------------------------------------
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
    End Sub

    ''' <summary>
    ''' Toggles the tick picture in column 2 of the clicked row, but only on rows with a folha code
    ''' in column 0. Comparing picture handles tells whether the tick is present; sImprime reads
    ''' these ticks to pick the folhas.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0
            If .Text <> "" Then
                .Col = 2
                If VBLibrary.VB6Support.GetPictureHandle6(.CellPicture) = VBLibrary.VB6Support.GetPictureHandle6(picOk.Picture) Then
                    .CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                Else
                    .CellPicture = picOk.Picture
                End If
            End If
        End With
    End Sub

    Private Sub mskCompet_GotFocus() Handles mskCompet.GotFocus
        ' The mask is applied on focus: four digits, a slash, then two digits.
        mskCompet.Mask = "####\/##"
    End Sub

    ''' <summary>
    ''' Receives the picklist result. Status False with index 1 clears the lotação structure.
    ''' Otherwise index 0 sets the rubric group code and name, index 1 the structure code nroPrm and
    ''' its name, and index 2 the range table code.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then
            If Indice = 1 Then
                nroPrm = 0
                txSubDvLot.Text = ""
            End If
        Else
            Select Case Indice
                Case 0
                    '-------------
                    ' Benefícios
                    '-------------

                    vrCodGrupo = PL1.Retorno1
                    txDenomGrupo.Text = PL1.Retorno2

                Case 1
                    '-----------------
                    ' Estrutura Lotação
                    '-----------------
                    nroPrm = PL1.Retorno1
                    txSubDvLot.Text = PL1.Retorno2

                Case 2
                    '------------
                    'Tabela Faixas
                    '------------
                    txTbFx.Text = PL1.Retorno1
            End Select
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist errors go to the standard handler, and the hourglass from cmdPlst_Click is cleared.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Real cost is allowed only in company mode (0) and is cleared in the other modes. The lotação
    ''' picklist and its three checkboxes can be used only in lotação mode (2), where new page
    ''' starts ticked.
    ''' </summary>
    Private Sub opEstrLot_Click(ByRef Index As Short)
        '
        If Index = 0 Then
            chkCustoReal.Enabled = True
        Else
            chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkCustoReal.Enabled = False
        End If
        If Index <> 2 Then
            cmdPLst(1).Enabled = False
            txSubDvLot.Text = ""
            chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkAgrupLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkPaginaNova.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkSubDivisao.Enabled = False
            chkAgrupLotac.Enabled = False
            chkPaginaNova.Enabled = False
        Else
            cmdPLst(1).Enabled = True
            cmdPLst(1).SetFocus()
            ' Subdivision needs a substring expression, which sImprime and fBuscaTotal build only
            ' for database classes 0 to 2, so higher classes keep it off.
            If CR77LibLogin.HSIS.BDClasse > 2 Then
                chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                chkSubDivisao.Enabled = False
            Else
                chkSubDivisao.Enabled = True
            End If
            chkAgrupLotac.Enabled = True
            chkPaginaNova.Enabled = True
            chkPaginaNova.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        End If
    End Sub

    ''' <summary>
    ''' Sets sEmpTabela from the mode options: option 0 selected gives the literal "000", option 1
    ''' the logged-in company. Both indices give the same result for a given selection.
    ''' </summary>
    Private Sub optModo_Click(ByRef Index As Short)
        '
        ' obtendo valor do escopo da competência para poder observar os benefícios já registrados
        '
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
