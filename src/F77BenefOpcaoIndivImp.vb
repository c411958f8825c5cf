' Builds a benefits report form: the user picks a report type, a scope (all, one filial with an
' optional lotação, or one person) and a set of benefits, then prints through a report manager.
' sCarregaBenef fills the benefit list and sizes vtBenef, and sImprime later copies the selected
' codes into vtBenef. For the first two report types, sImprime rebuilds a work table through
' oBenCol: it clears it, writes one row per holder and per dependent with the computed age and
' price band, and then points the report at that table. The third type skips the table and filters
' history rows by a date range. Option and checkbox handlers keep the date, filial and lotação
' controls consistent with what sImprime validates.
Imports VBLibrary.VBRUN

Partial Class f77BenefOpcaoIndivImp

    ''' <summary>
    ''' Writes the work table that the first two reports read. Form_Load binds it to the connection,
    ''' and sImprime clears, prepares and fills it on each print.
    ''' </summary>
    Private oBenCol As New oBenefColab
    ''' <summary>
    ''' Lotação code chosen in the picklist. It is filled by PL1_Change and blanked when the lotação
    ''' box is unchecked, and sImprime demands it when that box is checked.
    ''' </summary>
    Private sLotac As String = ""
    Private sCodBenef As String = ""
    Private sCodAgrupMatr As String = ""
    Private sTipoPessoa As String = ""
    ''' <summary>
    ''' Filial number taken from the combo's ItemData. It filters both SQL passes and the report
    ''' formula when opEmissao(1) is set, and it limits the lotação picklist.
    ''' </summary>
    Dim iNroFilial As Short
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Benefit codes chosen for printing, stored from index 1 up with slot 0 unused. sCarregaBenef
    ''' gives it one slot per listed benefit, so the selected count always fits.
    ''' </summary>
    Dim vtBenef() As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRel_002, opRel_001, opRel_000})
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_000})
        opEmissao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEmissao_002, opEmissao_001, opEmissao_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Lists only benefits of the benefit company that are enabled or have a null flag, each as
    ''' "code-name". For every row it grows vtBenef by one, so with three benefits vtBenef ends with
    ''' upper bound 3. Errors are reported and the routine exits through L0.
    ''' </summary>
    Private Sub sCarregaBenef(ByRef pLstBenef As VBLibrary.VB6ListBox)

        On Error GoTo L1

        Dim sSql As String = ""

        sSql = "SELECT * FROM BENEFICIO " & _
        "WHERE bnfCodEmpresa='" & fTrataAspas(CR77Lib.P_EmpBenef) & "' AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"

        sSql = sSql & " ORDER BY bnfCodBeneficio ASC"
        Dim oRs As ADODB.Recordset = CR77LibLogin.HSIS.BDConexao.Execute(sSql, , 0)

        Dim i As Short = 0
        ReDim vtBenef(0)

        Do While oRs.EOF = False

            ' The hyphen between code and name is what sImprime splits on to recover the code.
            pLstBenef.AddItem(oRs.Fields("bnfCodBeneficio").Value & "-" & oRs.Fields("bnfDenominacao").Value, -1)

            i = i + 1
            ReDim Preserve vtBenef(i)

            oRs.MoveNext()

        Loop

L0:
        oRs = Nothing
        Exit Sub

L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Impressão Benefícios")
        Resume L0

    End Sub

    ''' <summary>
    ''' When a filial is selected, stores its number and resets the lotação filter, because a
    ''' lotação picked for another filial no longer applies. Calling chkLotacao_Click clears txLotac
    ''' and sLotac and disables the picker. A negative index leaves the filial at 0.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click

        If Me.cbFilial.ListIndex >= 0 Then

            If Me.cbFilial.ListIndex = -1 Then
                iNroFilial = -1
            Else
                iNroFilial = Me.cbFilial.ItemData(Me.cbFilial.ListIndex)
            End If

            Me.chkLotacao.Enabled = True
            Me.chkLotacao.Value = 0
            chkLotacao_Click()
            Exit Sub

        Else

            iNroFilial = 0
            Me.chkLotacao.Value = 0
            Me.chkLotacao.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' The lotação filter in sImprime is applied only while this box is checked. Checking it only
    ''' enables the picker so that a code can be chosen.
    ''' </summary>
    Private Sub chkLotacao_Click() Handles chkLotacao.Click

        ' Unchecking blanks the chosen code and disables the picker button.
        If Me.chkLotacao.Value = CheckBoxConstants.vbUnchecked Then
            Me.txLotac.Text = ""
            Me.sLotac = ""
            Me.cmdPlst(0).Enabled = False
        Else
            Me.cmdPlst(0).Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Clears every selection. With nothing selected, sImprime adds no benefit condition, so every
    ''' benefit of the company is printed.
    ''' </summary>
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click

        Dim i As Short

        For i = 0 To Me.lstBenef.ListCount - 1
            Me.lstBenef.Selected(i) = False
        Next i

    End Sub

    ''' <summary>
    ''' Validates input, optionally rebuilds the work table, then sets the selection formula and
    ''' formula fields and runs the report. The numbered labels feed Erl, so the error message at L2
    ''' names the label where the failure happened. Every exit after the hourglass is set passes
    ''' through L1, which closes the recordsets and restores the pointer.
    ''' </summary>
    Private Sub sImprime()

10000:
        Dim i, J As Short
        Dim sSql As String = ""
        Dim sSql2 As String = ""
        Dim nIdade, nMeses, nNroPes, nFaixa As Short
        Dim nCont As Integer
10005:
        Dim sTxtFrm, sSituac, sTxtFrm2 As String
10010:
        Dim rsPes, rsPesAux As ADODB.Recordset
10015:
10020:
10025:
10030:
10035:
10040:
10045:
        Dim nQtdTit, nVlr As Short
        Dim sDtIni As String = ""
        Dim sComp As String = ""
10050:
10055:

        On Error GoTo L2
10060:
        ' Report types 0 and 1 need only the verification date, and type 2 needs a valid start and
        ' end date. This matches what opRel_Click enables.
        If Me.opRel(0).Value = True Or Me.opRel(1).Value = True Then
10065:
            If Not VBLibrary.VB6Methods.IsDate6(Me.txeDtVerif.FormattedText) Then
10070:
                CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
10075:
                Me.txeDtVerif.SetFocus()
10080:
                Exit Sub
            End If
10090:
        Else
10095:
            If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataInicio.FormattedText) Then
10100:
                CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
10105:
                Me.txeDataInicio.SetFocus()
10110:
                Exit Sub
            End If
10120:
            If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataFinal.FormattedText) Then
10125:
                CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
10130:
                Me.txeDataFinal.SetFocus()
10135:
                Exit Sub
            End If
10145:
            ' A negative day difference means the start date comes after the end date, so the
            ' range is rejected.
            If VBLibrary.VB6VariantMethods.DateDiff6("d", Me.txeDataInicio.FormattedText, Me.txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
10150:
                CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
10155:
                Me.txeDataInicio.SetFocus()
10160:
                Exit Sub
            End If
10170:
            sDtIni = Me.txeDataInicio.FormattedText
10175:
            sComp = Me.txeDataFinal.FormattedText
10180:
        End If
10185:
        ' A checked lotação box with no chosen code would filter on an empty code, so printing is
        ' refused.
        If Me.chkLotacao.Value = CheckBoxConstants.vbChecked And Trim(sLotac) = "" Then
10190:
            CR77Lib.oErr.CR_Msg(450, 16, "Crítica")
10195:
            Me.txeDtVerif.SetFocus()
10200:
            Exit Sub
        End If
10210:
        nQtdTit = 0
10215:
        ' Keeps only the code part of each selected item. For example, "01-Saúde" has its hyphen
        ' at position 3, and Left(…, 2) gives "01". The codes are stored in vtBenef(1) to
        ' vtBenef(nQtdTit).
        For i = 0 To Me.lstBenef.ListCount - 1
10220:
            If Me.lstBenef.Selected(i) Then
10225:
                sSituac = Me.lstBenef.List(i)
10230:
                nVlr = InStr(sSituac, "-")
10235:
                sSituac = Strings.Left(sSituac, nVlr - 1)
10240:
                nQtdTit = nQtdTit + 1
10245:
                vtBenef(nQtdTit) = sSituac
10250:
            End If
10255:
        Next i
10260:
        Me.MousePointer = MousePointerConstants.vbHourglass
10265:
        ' Type 2 reads history directly, so the work table is built only for types 0 and 1.
        If Me.opRel(2).Value Then
10270:
        Else
10280:
            oBenCol.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
10285:
            ' Clears the work table before it is refilled. A true Retorno from either call aborts
            ' to cleanup without printing.
            oBenCol.Exclui()
10290:
            If oBenCol.Retorno Then
10295:
                GoTo L1
            End If
10305:
            oBenCol.MontaSet()
10310:
            If oBenCol.Retorno Then
10315:
                GoTo L1
            End If
10325:
            ' Shared FROM/WHERE part for the first pass, over holders only (bopNroDependente = 0).
            ' It excludes situation 3 and candidates, and it is reused for both the COUNT and the
            ' row query.
            sSql = "  FROM MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_FISICA, PESSOA_FIS_FUNC,"
10330:
            sSql = sSql & "  BENEFICIO, BNF_OPCAO_PESSOA"
10335:
            sSql = sSql & "  WHERE mteCodPessoa = pfuCodPessoa"
10340:
            sSql = sSql & "  AND pfuCodPessoa = pffCodPessoa"
10345:
            sSql = sSql & "  AND pfuCodPessoa = pfiCodPessoa"
10350:
            sSql = sSql & "  AND pfiCodPessoa = bopCodPessoa"
10355:
            sSql = sSql & "  AND bopNroDependente = 0"
10360:
            sSql = sSql & "  AND bopCodBeneficio = bnfCodBeneficio"
10365:
            sSql = sSql & "  AND bnfCodEmpresa = '" & fTrataAspas(CR77Lib.P_EmpBenef) & "'"
10370:
            sSql = sSql & "  AND mteCodEmpresa = '" & fTrataAspas(CR77LibLogin.HSIS.CodEmpresa) & "'"
10375:
            sSql = sSql & "  AND mteUltSituacao <> '3'"
10380:
            sSql = sSql & "  AND mteCandidato=0"
10385:
            ' Filial and lotação conditions apply only for the filial scope, and the person
            ' condition only for opEmissao(2). The person code is appended unquoted as a number.
            If Me.opEmissao(1).Value Then
10390:
                sSql = sSql & " AND mteNroFilial = " & CStr(iNroFilial)
10395:
                If Me.chkLotacao.Value = CheckBoxConstants.vbChecked Then
10400:
                    sSql = sSql & " AND pfuCodLotacao = '" & fTrataAspas(sLotac) & "'"
10405:
                End If
10410:
            End If
10415:
            If Me.opEmissao(2).Value Then
10420:
                sSql = sSql & " AND mteCodPessoa = " & B_BEN.P_opcCodPessoa
10425:
            End If
10430:
            ' Turns the selected codes into one OR group. For example, codes 01 and 03 give " AND
            ' (bnfCodBeneficio = '01' OR bnfCodBeneficio = '03')". With nQtdTit = 0 the loop adds
            ' nothing, and no parenthesis is closed.
            For i = 1 To nQtdTit
10435:
                If i = 1 Then
10440:
                    sSql = sSql & " AND (bnfCodBeneficio = '" & fTrataAspas(vtBenef(i)) & "'"
10445:
                Else
10450:
                    sSql = sSql & " OR bnfCodBeneficio = '" & fTrataAspas(vtBenef(i)) & "'"
10455:
                End If
10460:
            Next i
10465:
            If nQtdTit > 0 Then
10470:
                sSql = sSql & ")"
10475:
            End If
10480:
            Dim nQtdRegs As Integer = 0
            Dim ws As Single
10485:
            ' Counts the matching rows before the main query, using the same filter text.
            sSql2 = "SELECT COUNT(*) AS C " & sSql
10490:
            Dim iRsPessoa As ADODB.Recordset = CR77LibLogin.HSIS.BDConexao.Execute(sSql2, , 0)
10495:
            nQtdRegs = iRsPessoa.Fields("c").Value
10500:
            If nQtdRegs > 0 Then
10505:
                ws = 100 / nQtdRegs
10510:
                nCont = 0
10515:
            End If
10520:
            ' The ordering groups rows by person, then dependent, benefit and plan.
            sSql2 = "SELECT   MATRICULA_EXTERNA.*, PESSOA_FUNC.pfuCodLotacao, PESSOA_FIS_FUNC.pffTipoBeneficiario,"
10525:
            sSql2 = sSql2 & "  PESSOA_FISICA.pfiDataNascim,"
10530:
            sSql2 = sSql2 & "  BENEFICIO.*, BNF_OPCAO_PESSOA.*"
10535:
            sSql2 = sSql2 & sSql
10540:
            sSql2 = sSql2 & "  ORDER BY bopCodPessoa, bopNroDependente, bopCodBeneficio,"
10545:
            sSql2 = sSql2 & "  bopCodPlano ASC"
10550:
            rsPes = CR77LibLogin.HSIS.BDConexao.Execute(sSql2, , 0)
10555:
            Do While rsPes.EOF = False
10560:
                ' DateDiff in years counts calendar-year boundaries, so the age is lowered by one
                ' when this year's birthday falls after the verification date. For example,
                ' someone born in October and checked in March of a year 24 years later gets 24
                ' from DateDiff. The anniversary then formats after the verification date, and the
                ' age becomes 23. Formatting as yyyy/mm/dd lets the string comparison follow date
                ' order.
                nIdade = VBLibrary.VB6VariantMethods.DateDiff6("yyyy", rsPes.Fields("pfiDataNascim").Value, Me.txeDtVerif.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
10565:
                If VBLibrary.VB6Methods.Format6(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", nIdade, rsPes.Fields("pfiDataNascim").Value), "yyyy/mm/dd", 0, 0) > VBLibrary.VB6Methods.Format6(Me.txeDtVerif.FormattedText, "yyyy/mm/dd", 0, 0) Then
10570:
                    nIdade = nIdade - 1
10575:
                End If
10580:
                If nIdade < 0 Then
10585:
                    nIdade = 0
10590:
                End If
10595:
                ' Counts month boundaries crossed, not complete months, clamped at zero. It is
                ' used for plans whose bands are in months.
                nMeses = VBLibrary.VB6VariantMethods.DateDiff6("m", rsPes.Fields("pfiDataNascim").Value, Me.txeDtVerif.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
10600:
                If nMeses < 0 Then
10605:
                    nMeses = 0
10610:
                End If
10615:
                nFaixa = 0
10620:
                nNroPes = 0
10625:
                J = nIdade
10630:
                ' A band already stored on the option is used as is, with the age in years.
                ' Otherwise the band is looked up from the plan's value table.
                If rsPes.Fields("bopNroFaixa").Value <> 0 Then
10635:
                    nNroPes = rsPes.Fields("bopNroFaixa").Value
10640:
                    nFaixa = 1
10645:
                Else
10650:
                    J = 0
10655:
                    ' Band rows for this benefit, plan and beneficiary type, in band order, so the
                    ' first matching row wins.
                    sSql2 = "SELECT   BNF_PLANO_VALOR.*, BNF_BENEFICIO_PLANO.*"
10660:
                    sSql2 = sSql2 & "  FROM BNF_PLANO_VALOR, BNF_BENEFICIO_PLANO"
10665:
                    sSql2 = sSql2 & "  WHERE bpvCodBeneficio = '" & fTrataAspas(rsPes.Fields("bopCodBeneficio").Value) & "'"
10670:
                    sSql2 = sSql2 & "  AND bpvCodPlano = '" & fTrataAspas(rsPes.Fields("bopCodPlano").Value) & "'"
10675:
                    sSql2 = sSql2 & "  AND bpvTipoBeneficiario = '" & fTrataAspas(rsPes.Fields("pffTipoBeneficiario").Value) & "'"
10680:
                    sSql2 = sSql2 & "  AND bpvCodEmpresa = '" & fTrataAspas(CR77Lib.P_EmpBenef) & "'"
10685:
                    sSql2 = sSql2 & "  AND bpvCodEmpresa = bnpCodEmpresa"
10690:
                    sSql2 = sSql2 & "  AND bpvCodBeneficio = bnpCodBeneficio"
10695:
                    sSql2 = sSql2 & "  AND bpvCodPlano = bnpCodPlano"
10700:
                    sSql2 = sSql2 & "  ORDER BY bpvNroFaixa ASC"
10705:
                    rsPesAux = CR77LibLogin.HSIS.BDConexao.Execute(sSql2, , 0)
10710:
                    ' Finding plan rows at all marks the row as situation 2. It becomes situation
                    ' 1 only when a band matches. With no plan rows, nFaixa stays 0 and the person
                    ' is not saved.
                    If rsPesAux.EOF = False Then
10715:
                        nFaixa = 2
10720:
                        Do While rsPesAux.EOF = False
10725:
                            ' bnpAnoMes null or 0 measures bands in years of age, and any other
                            ' value in months. J carries the measure that was compared.
                            If IsDBNull(rsPesAux.Fields("bnpAnoMes").Value) Then
10730:
                                J = nIdade
10735:
                            Else
                                If rsPesAux.Fields("bnpAnoMes").Value = 0 Then
10740:
                                    J = nIdade
10745:
                                Else
10750:
                                    J = nMeses
10755:
                                End If
                            End If
10760:
                            ' A nonzero limit makes a closed range from bpvIdadeInicial to
                            ' bpvIdadeLimite, and a zero limit leaves the band open above its
                            ' start. For example, with bands 1 (0 to 18) and 2 (19, limit 0), age
                            ' 25 fails band 1 and matches band 2.
                            If rsPesAux.Fields("bpvIdadeLimite").Value <> 0 Then
10765:
                                If J <= rsPesAux.Fields("bpvIdadeLimite").Value And J >= rsPesAux.Fields("bpvIdadeInicial").Value Then
10770:
                                    nNroPes = rsPesAux.Fields("bpvNroFaixa").Value
10775:
                                    nFaixa = 1
10780:
                                    Exit Do
                                End If
10790:
                            Else
10795:
                                If J >= rsPesAux.Fields("bpvIdadeInicial").Value Then
10800:
                                    nNroPes = rsPesAux.Fields("bpvNroFaixa").Value
10805:
                                    nFaixa = 1
10810:
                                    Exit Do
                                End If
10820:
                            End If
10825:
                            rsPesAux.MoveNext()
10830:
                        Loop
10835:
                    End If
10840:
                End If
10845:
                ' Saves rows with situation 1 (band found) or 2 (plan found, no band matched).
                ' ColDep 1 marks a holder, and NroDepend is 0.
                If nFaixa Then
10850:
                    With oBenCol
10855:
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
10860:
                        .NroFilial = rsPes.Fields("mteNroFilial").Value
10865:
                        .CodLotacao = rsPes.Fields("pfuCodLotacao").Value
10870:
                        .EmpBenef = CR77Lib.P_EmpBenef
10875:
                        .CodBeneficio = rsPes.Fields("bnfCodBeneficio").Value
10880:
                        .ColDep = 1
10885:
                        .CodPessoa = rsPes.Fields("mteCodPessoa").Value
10890:
                        .NroDepend = 0
10895:
                        .NroMatrExterno = rsPes.Fields("mteNroMatrExterno").Value
10900:
                        .NomeBeneficiario = rsPes.Fields("mteNomeExtenso").Value
10905:
                        .TipoBeneficiario = rsPes.Fields("pffTipoBeneficiario").Value
10910:
                        .Idade = J
10915:
                        .CodPlano = rsPes.Fields("bopCodPlano").Value
10920:
                        .Faixa = nNroPes
10925:
                        .Sit = nFaixa
10930:
                        .DataNasc = rsPes.Fields("pfiDataNascim").Value
10935:
                        .Salva()
10940:
                        If .Retorno Then
10945:
                            GoTo L1
                        End If
10955:
                    End With
10960:
                End If
10965:
                nCont = nCont + 1
10970:
                rsPes.MoveNext()
10975:
            Loop
10980:
            ' Second pass, for dependents. It joins DEPENDENTE on both person and dependent
            ' number, repeats the same scope and benefit filters, and uses the dependent's birth
            ' date and beneficiary type.
            sSql = "  FROM MATRICULA_EXTERNA, PESSOA_FUNC, DEPENDENTE,"
10985:
            sSql = sSql & "  BENEFICIO, BNF_OPCAO_PESSOA"
10990:
            sSql = sSql & "  WHERE mteCodPessoa = pfuCodPessoa"
10995:
            sSql = sSql & "  AND pfuCodPessoa = depCodPessoa"
11000:
            sSql = sSql & "  AND depCodPessoa = bopCodPessoa"
11005:
            sSql = sSql & "  AND depNroDepend = bopNroDependente"
11010:
            sSql = sSql & "  AND bopCodBeneficio = bnfCodBeneficio"
11015:
            sSql = sSql & "  AND bnfCodEmpresa = '" & fTrataAspas(CR77Lib.P_EmpBenef) & "'"
11020:
            sSql = sSql & "  AND mteCodEmpresa = '" & fTrataAspas(CR77LibLogin.HSIS.CodEmpresa) & "'"
11025:
            sSql = sSql & "  AND mteUltSituacao <> '3'"
11030:
            sSql = sSql & "  AND mteCandidato=0"
11035:
            If Me.opEmissao(1).Value Then
11040:
                sSql = sSql & " AND mteNroFilial = " & CStr(iNroFilial)
11045:
                If Me.chkLotacao.Value = CheckBoxConstants.vbChecked Then
11050:
                    sSql = sSql & " AND pfuCodLotacao = '" & fTrataAspas(sLotac) & "'"
11055:
                End If
11060:
            End If
11065:
            If Me.opEmissao(2).Value Then
11070:
                sSql = sSql & " AND mteCodPessoa = " & B_BEN.P_opcCodPessoa
11075:
            End If
11080:
            For i = 1 To nQtdTit
11085:
                If i = 1 Then
11090:
                    sSql = sSql & " AND (bnfCodBeneficio = '" & fTrataAspas(vtBenef(i)) & "'"
11095:
                Else
11100:
                    sSql = sSql & " OR bnfCodBeneficio = '" & fTrataAspas(vtBenef(i)) & "'"
11105:
                End If
11110:
            Next i
11115:
            If nQtdTit > 0 Then
11120:
                sSql = sSql & ")"
11125:
            End If
11130:
            nQtdRegs = 0
11135:
            sSql2 = "SELECT COUNT(*)  AS C " & sSql
11140:
            iRsPessoa = CR77LibLogin.HSIS.BDConexao.Execute(sSql2, , 0)
11145:
            nQtdRegs = iRsPessoa.Fields("c").Value
11150:
            If nQtdRegs > 0 Then
11155:
                ws = 100 / nQtdRegs
11160:
                nCont = 0
11165:
            End If
11170:
            sSql2 = "SELECT   MATRICULA_EXTERNA.*, PESSOA_FUNC.pfuCodLotacao,"
11175:
            sSql2 = sSql2 & "  DEPENDENTE.*,"
11180:
            sSql2 = sSql2 & "  BENEFICIO.*, BNF_OPCAO_PESSOA.*"
11185:
            sSql2 = sSql2 & sSql
11190:
            sSql2 = sSql2 & "  ORDER BY bopCodPessoa, bopNroDependente, bopCodBeneficio,"
11195:
            sSql2 = sSql2 & "  bopCodPlano ASC"
11200:
            rsPes = CR77LibLogin.HSIS.BDConexao.Execute(sSql2, , 0)
11205:
            Do While rsPes.EOF = False
11210:
                ' Same age and month calculation as the holder pass, here from the dependent's
                ' birth date.
                nIdade = VBLibrary.VB6VariantMethods.DateDiff6("yyyy", rsPes.Fields("depDataNascDep").Value, Me.txeDtVerif.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
11215:
                If VBLibrary.VB6Methods.Format6(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", nIdade, rsPes.Fields("depDataNascDep").Value), "yyyy/mm/dd", 0, 0) > VBLibrary.VB6Methods.Format6(Me.txeDtVerif.FormattedText, "yyyy/mm/dd", 0, 0) Then
11220:
                    nIdade = nIdade - 1
11225:
                End If
11230:
                If nIdade < 0 Then
11235:
                    nIdade = 0
11240:
                End If
11245:
                nMeses = VBLibrary.VB6VariantMethods.DateDiff6("m", rsPes.Fields("depDataNascDep").Value, Me.txeDtVerif.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
11250:
                If nMeses < 0 Then
11255:
                    nMeses = 0
11260:
                End If
11265:
                nFaixa = 0
11270:
                nNroPes = 0
11275:
                J = nIdade
11280:
                If rsPes.Fields("bopNroFaixa").Value <> 0 Then
11285:
                    nNroPes = rsPes.Fields("bopNroFaixa").Value
11290:
                    nFaixa = 1
11295:
                Else
11300:
                    J = 0
11305:
                    sSql2 = "SELECT   BNF_PLANO_VALOR.*,BNF_BENEFICIO_PLANO.*"
11310:
                    sSql2 = sSql2 & "  FROM BNF_PLANO_VALOR,BNF_BENEFICIO_PLANO"
11315:
                    sSql2 = sSql2 & "  WHERE bpvCodBeneficio = '" & fTrataAspas(rsPes.Fields("bopCodBeneficio").Value) & "'"
11320:
                    sSql2 = sSql2 & "  AND bpvCodPlano = '" & fTrataAspas(rsPes.Fields("bopCodPlano").Value) & "'"
11325:
                    sSql2 = sSql2 & "  AND bpvTipoBeneficiario = '" & fTrataAspas(rsPes.Fields("depTipoBeneficiario").Value) & "'"
11330:
                    sSql2 = sSql2 & "  AND bpvCodEmpresa = '" & fTrataAspas(CR77Lib.P_EmpBenef) & "'"
11335:
                    sSql2 = sSql2 & "  AND bpvCodEmpresa = bnpCodEmpresa"
11340:
                    sSql2 = sSql2 & "  AND bpvCodBeneficio = bnpCodBeneficio"
11345:
                    sSql2 = sSql2 & "  AND bpvCodPlano = bnpCodPlano"
11350:
                    sSql2 = sSql2 & "  ORDER BY bpvNroFaixa ASC"
11355:
                    rsPesAux = CR77LibLogin.HSIS.BDConexao.Execute(sSql2, , 0)
11360:
                    If rsPesAux.EOF = False Then
11365:
                        nFaixa = 2
11370:
                        Do While rsPesAux.EOF = False
11375:
                            If IsDBNull(rsPesAux.Fields("bnpAnoMes").Value) Then
11380:
                                J = nIdade
11385:
                            Else
                                If rsPesAux.Fields("bnpAnoMes").Value = 0 Then
11390:
                                    J = nIdade
11395:
                                Else
11400:
                                    J = nMeses
11405:
                                End If
                            End If
11410:
                            If rsPesAux.Fields("bpvIdadeLimite").Value <> 0 Then
11415:
                                If J <= rsPesAux.Fields("bpvIdadeLimite").Value And J >= rsPesAux.Fields("bpvIdadeInicial").Value Then
11420:
                                    nNroPes = rsPesAux.Fields("bpvNroFaixa").Value
11425:
                                    nFaixa = 1
11430:
                                    Exit Do
                                End If
11440:
                            Else
11445:
                                If J >= rsPesAux.Fields("bpvIdadeInicial").Value Then
11450:
                                    nNroPes = rsPesAux.Fields("bpvNroFaixa").Value
11455:
                                    nFaixa = 1
11460:
                                    Exit Do
                                End If
11470:
                            End If
11475:
                            rsPesAux.MoveNext()
11480:
                        Loop
11485:
                    End If
11490:
                End If
11495:
                ' Saved with ColDep 2 and the dependent's number and name, so the report can tell
                ' holders and dependents apart.
                If nFaixa Then
11500:
                    With oBenCol
11505:
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
11510:
                        .NroFilial = rsPes.Fields("mteNroFilial").Value
11515:
                        .CodLotacao = rsPes.Fields("pfuCodLotacao").Value
11520:
                        .EmpBenef = CR77Lib.P_EmpBenef
11525:
                        .CodBeneficio = rsPes.Fields("bnfCodBeneficio").Value
11530:
                        .ColDep = 2
11535:
                        .CodPessoa = rsPes.Fields("mteCodPessoa").Value
11540:
                        .NroDepend = rsPes.Fields("depNroDepend").Value
11545:
                        .NroMatrExterno = rsPes.Fields("mteNroMatrExterno").Value
11550:
                        .NomeBeneficiario = rsPes.Fields("depNomeDepend").Value
11555:
                        .TipoBeneficiario = rsPes.Fields("depTipoBeneficiario").Value
11560:
                        .Idade = J
11565:
                        .CodPlano = rsPes.Fields("bopCodPlano").Value
11570:
                        .Faixa = nNroPes
11575:
                        .Sit = nFaixa
11580:
                        .DataNasc = rsPes.Fields("depDataNascDep").Value
11585:
                        .Salva()
11590:
                        If .Retorno Then
11595:
                            GoTo L1
                        End If
11605:
                    End With
11610:
                End If
11615:
                nCont = nCont + 1
11620:
                rsPes.MoveNext()
11625:
            Loop
11630:
        End If
11635:
        ' Reapplies the preview settings on each print, then logs on with the stored connection
        ' data.
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Benefícios")
11640:
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
11645:
        If Me.opRel(0).Value Or Me.opRel(1).Value Then
11650:
            ' Types 0 and 1 read the work table for this company. The lotação company may be blank
            ' or the configured one, so rows with and without a lotação both qualify.
            sTxtFrm = "{BENEF_COLAB.bncCodEmpresa} = '" & fTrataAspas(CR77LibLogin.HSIS.CodEmpresa) & "' AND {LOTACAO.lotCodEmpresa} in ['', '" & fTrataAspas(CR77Lib.P_EmpLotac) & "']"
11655:
        Else
11660:
            sTxtFrm = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & fTrataAspas(CR77LibLogin.HSIS.CodEmpresa) & "'"
11665:
            sTxtFrm = sTxtFrm & " and {MATRICULA_EXTERNA.mteCandidato} = 0"
11670:
            ' Turns the text dates into Crystal Date(y,m,d) literals through Year, Month and Day,
            ' forming an inclusive range on the occurrence date.
            sTxtFrm = sTxtFrm & " AND {BNF_HIST_INDIV.bhiDataOcorrencia} in Date(" & Year(sDtIni) & "," & Month(sDtIni) & "," & DateAndTime.Day(sDtIni) & ") "
11675:
            sTxtFrm = sTxtFrm & " to  Date(" & Year(sComp) & "," & Month(sComp) & "," & DateAndTime.Day(sComp) & ")"
11680:
            If Me.opEmissao(1).Value Then
11685:
                sTxtFrm = sTxtFrm & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(iNroFilial)
11690:
                If Me.chkLotacao.Value = CheckBoxConstants.vbChecked Then
11695:
                    sTxtFrm = sTxtFrm & " AND {PESSOA_FUNC.pfuCodLotacao} = '" & fTrataAspas(sLotac) & "'"
11700:
                End If
11705:
            End If
11710:
            If Me.opEmissao(2).Value Then
11715:
                sTxtFrm = sTxtFrm & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & B_BEN.P_opcCodPessoa
11720:
            End If
11725:
            For i = 1 To nQtdTit
11730:
                If i = 1 Then
11735:
                    ' Same OR grouping as in the SQL, but on the history table's benefit code.
                    sTxtFrm = sTxtFrm & " AND ({BNF_HIST_INDIV.bhiCodBeneficio} = '" & fTrataAspas(vtBenef(i)) & "'"
11740:
                Else
11745:
                    sTxtFrm = sTxtFrm & " OR {BNF_HIST_INDIV.bhiCodBeneficio} = '" & fTrataAspas(vtBenef(i)) & "'"
11750:
                End If
11755:
            Next i
11760:
            If nQtdTit > 0 Then
11765:
                sTxtFrm = sTxtFrm & ")"
11770:
            End If
11775:
        End If
11780:
        ' Appends the filial and lotação access restriction for the current user's restriction
        ' type to either formula.
        sTxtFrm2 = CR77Lib.CR_GetSqlRelRestricao(CR77LibLogin.HSIS.CodEmpresa, _
         "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", CR77Lib.oModObj.CR_TipoRestricao)
11785:
        sTxtFrm = sTxtFrm & sTxtFrm2
11790:
        Report1.SelectionFormula = sTxtFrm
11795:
        ' The history report takes company name, start and end in formula slots 0 to 2. The other
        ' two reports take the verification date in slot 1 and a lotação-break flag in slot 2,
        ' each from its own checkbox.
        If Me.opRel(0).Value = False And Me.opRel(1).Value = False Then
11800:
            Report1.SetFormula("NomEmpr= '" & fTrataAspas(CR77LibLogin.HSIS.NomeEmpresa) & "'", 0)
11805:
            Report1.SetFormula("DataInicio= '" & sDtIni & "'", 1)
11810:
            Report1.SetFormula("DataFinal= '" & sComp & "'", 2)
11815:
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rbhsbn", False, 0)
11820:
            ' Action(1) returns false on failure, and the manager's error code and message are
            ' then shown.
            If Not Report1.Action(1) Then
11825:
                CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
11830:
            End If
11835:
        Else
11840:
            Report1.SetFormula("NomEmpr= '" & fTrataAspas(CR77LibLogin.HSIS.NomeEmpresa) & "'", 0)
11845:
            Report1.SetFormula("DtCompet= '" & Me.txeDtVerif.FormattedText & "'", 1)
11850:
            If Me.opRel(0).Value Then
11855:
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rbclbe", False, 0)
11860:
                Report1.SetFormula("QbrLot= " & CStr(Me.chkQbrLotClBen.Value), 2)
11865:
            Else
11870:
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rbbecl", False, 0)
11875:
                Report1.SetFormula("QbrLot= " & CStr(Me.chkQbrLotBenCl.Value), 2)
11880:
            End If
11885:
            If Not Report1.Action(1) Then
11890:
                CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
11895:
            End If
11900:
        End If
11905:
' Single cleanup point for normal completion, aborted saves and errors. It closes any opened
' recordset and restores the pointer.
L1:
11910:
        If Not rsPes Is Nothing Then rsPes.Close()
11915:
        rsPes = Nothing
11920:
        If Not rsPesAux Is Nothing Then rsPesAux.Close()
11925:
        rsPesAux = Nothing
11930:
        Me.MousePointer = MousePointerConstants.vbDefault
11935:
        Exit Sub

L2:
11945:
        ' Erl holds the last numbered label passed, which shows where the error happened.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão Lin.: " & Erl, 0)
11950:
        Resume L1

    End Sub

    ''' <summary>
    ''' Configures the shared picklist PL1 for the requested index and activates it. The choice
    ''' returns through PL1_Change with the same index. Index 0 lists lotações limited by company,
    ''' the current filial, the restriction type and the user. Index 1 lists the company's benefits.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)

        Me.MousePointer = MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .Indice = Index
            Select Case Index
                Case 0 'Lotação
                    .Tipo = CType(3, CRPLst80.crEnumTipoPickList)
                    .Titulo = "Lotação"
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .Restricao = CR77Lib.oModObj.CR_TipoRestricao
                    .UserGrupo = CR77LibLogin.HSIS.UsrNivel
                    .UserID = UCase(CR77LibLogin.HSIS.UsrNome)
                    .SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                    .SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
                Case 1
                    .Tipo = CType(0, CRPLst80.crEnumTipoPickList)
                    .Titulo = "Benefícios"
                    .Campo1 = "bnfCodBeneficio"
                    .Campo2 = "bnfDenominacao"
                    .Sql = "BENEFICIO WHERE bnfCodEmpresa='" & fTrataAspas(CR77Lib.P_EmpBenef) & "'"
                    .SqlOrdCod = "ORDER BY bnfCodBeneficio ASC"
                    .SqlOrdAlfa = "ORDER BY bnfDenominacao ASC"
            End Select
            .Ativa()

        End With

    End Sub


    ''' <summary>
    ''' Selects every listed benefit, which gives the same codes as selecting each one by hand.
    ''' </summary>
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click

        Dim i As Short

        For i = 0 To Me.lstBenef.ListCount - 1
            Me.lstBenef.Selected(i) = True
        Next i

    End Sub

    ''' <summary>
    ''' "SAI" unloads the form and leaves at once. "IMPRIME" runs sImprime, and any error it raises
    ''' is shown here before the pointer is reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L3

        Me.MousePointer = MousePointerConstants.vbHourglass


        Select Case button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "IMPRIME"
                sImprime()

        End Select

L2:

        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

L3:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L2

    End Sub

    ''' <summary>
    ''' Binds oBenCol to the connection before any print can run, and starts with the filial combo
    ''' disabled and cleared, because only the filial scope uses it. The person scope is disabled
    ''' when no person code is set (-1). The benefit list is loaded last.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Benefícios")

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        oBenCol.BD = CR77LibLogin.HSIS.BDConexao
        oBenCol.TipoBanco = CR77LibLogin.HSIS.BDClasse

        CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 2)

        Me.cbFilial.ListIndex = -1
        Me.cbFilial.Enabled = False

        Me.opRel(0).Value = True
        Me.opEmissao(0).Value = True

        If B_BEN.P_opcCodPessoa = -1 Then
            Me.opEmissao(2).Enabled = False
        End If
        Me.lblLotacao.Caption = ""

        sCarregaBenef(Me.lstBenef)

    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

    End Sub

    ''' <summary>
    ''' Each scope change resets the filial, lotação checkbox, picker and label. Only the filial
    ''' scope re-enables the combo and selects its first entry.
    ''' </summary>
    Private Sub opEmissao_Click(ByRef Index As Short)

        Me.cbFilial.Enabled = False
        Me.cbFilial.ListIndex = -1
        Me.cmdPlst(0).Enabled = False
        Me.chkLotacao.Value = CheckBoxConstants.vbUnchecked
        Me.chkLotacao.Enabled = False
        Me.lblLotacao.Caption = ""

        If Me.opEmissao(1).Value = True Then
            Me.cbFilial.Enabled = True
            Me.cbFilial.ListIndex = 0
        End If


    End Sub

    ''' <summary>
    ''' Types 0 and 1 use the verification date and clear the range, and type 2 uses the start and
    ''' end range. Each leaves the other date inputs blank so that sImprime validates only the
    ''' relevant ones.
    ''' </summary>
    Private Sub opRel_Click(ByRef Index As Short)

        If Index = 0 Or Index = 1 Then
            Me.txeDtVerif.Enabled = True
            Me.txeDataInicio.Text = ""
            Me.txeDataFinal.Text = ""
            Me.txeDataInicio.Enabled = False
            Me.txeDataFinal.Enabled = False
        Else
            Me.txeDtVerif.Text = ""
            Me.txeDtVerif.Enabled = False
            Me.txeDataInicio.Enabled = True
            Me.txeDataFinal.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' A false Status only resets the pointer. For index 0, the returned code goes into both the
    ''' text box and sLotac, which sImprime filters on, and the description goes into the label.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then
            Me.MousePointer = 0
            Exit Sub
        End If

        Select Case Indice
            Case 0
                Me.txLotac.Text = PL1.Retorno1
                Me.sLotac = PL1.Retorno1
                Me.lblLotacao.Caption = PL1.Retorno2
            Case Else
        End Select

        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = 0

    End Sub

    ''' <summary>
    ''' Doubles single quotes so that values can sit inside quoted SQL and formula literals. Nothing
    ''' and DBNull become an empty string. For example, a'b becomes a''b.
    ''' </summary>
    Private Function fTrataAspas(ByVal vValor As Object) As String

        If vValor Is Nothing OrElse IsDBNull(vValor) Then Return ""
        Return Replace(CStr(vValor), "'", "''")

    End Function

End Class
