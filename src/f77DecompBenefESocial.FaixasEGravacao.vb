' Computes the benefit amounts for one payroll header held in dsethea and writes one detail record
' per qualifying beneficiary through the shared oFFDet object. Tratafaixas picks the salary basis.
' Tratadatas checks a beneficiary's age against a benefit band and splits the value into employer
' and employee shares, calling BuscaPercentualTempAdm for tenure-based factors, then hands off to
' GravaValor, which fills oFFDet's keys and saves it. Callers must position dsethea, dsetdet and
' B_BEN first. The counter iNroReg and the totals PColTot and PEmpTot are passed by reference
' across calls so the last record can absorb the rounding remainder.
Option Strict Off
Option Explicit On

Imports VBLibrary

Partial Friend Class f77DecompBenefESocial
	Inherits VBLibrary.VB6Form

    '-----------------------------------------------------------------
    Private Function BuscaPercentualTempAdm(ByRef EmpTabFx As String, ByRef FMult As Double, ByRef FDiv As Double, ByVal sCodTabela As String, ByVal dsetfx As ADODB.Recordset, ByVal VLim As Double, ByRef iTempoAdm As Short, ByVal TpBnfc As String) As Short
        ' Finds the multiplier and divisor for tenure iTempoAdm in band table sCodTabela, first
        ' for the session company and then for company "000". It returns 1 after showing an error
        ' only when neither company has rows. It returns 0 otherwise, even when no band covers the
        ' tenure, in which case FMult and FDiv stay 0. dsetfx and VLim are ByVal, so their
        ' reassignment here is never seen by the caller.
        Dim res As Short

        EmpTabFx = CR77LibLogin.HSIS.CodEmpresa

        ' Runs at most twice: once for the current company and once more for "000".
        Do
            ' Reset so that a fallback pass or a scan with no matching band leaves both factors at
            ' zero.
            FMult = 0
            FDiv = 0
            Sql = "SELECT * FROM TABELA_FAIXA  "
            Sql = Sql & " WHERE tbfCodEmpresa='" & Replace(EmpTabFx, "'", "''") & "' "
            Sql = Sql & " AND tbfCodTabela='" & Replace(sCodTabela, "'", "''") & "'"
            'soh pega a tabela de faixa com data de vigencia <= data do fim de vigencia do ficha fin
            Sql = Sql & " AND tbfDtInicVigencia<=" & CR77Lib.oLib.CR_FormatData((dsethea.Fields("fihDtFimVigencia").Value), CR77LibLogin.HSIS.BDClasse)
            ' Newest start date first and bands ascending, so the scan can stop at the first band
            ' whose upper limit covers the tenure.
            Sql = Sql & " ORDER BY tbfDtInicVigencia DESC, tbfNroFaixa ASC"
            dsetfx = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)
            If Not dsetfx.EOF Then
                ' Only rows sharing the newest start date apply, and reaching an older date ends
                ' the scan.
                Dim dtVig As Object = dsetfx.Fields("tbfDtInicVigencia").Value
                Do While Not dsetfx.EOF
                    If dsetfx.Fields("tbfDtInicVigencia").Value <> dtVig Then Exit Do
                    VLim = CR77Lib.oLib.CR_fFormataValor((dsetfx.Fields("tbfValorLimiteSup").Value))
                    ' Example: with limits 12, 36 and 999 and a tenure of 20 months, 12 fails and
                    ' 36 matches, so that band's factors are taken.
                    If iTempoAdm <= VLim Then
                        FMult = CR77Lib.oLib.CR_fFormataValor(dsetfx.Fields("tbfFatorMultiplic").Value)
                        FDiv = CR77Lib.oLib.CR_fFormataValor(dsetfx.Fields("tbfFatorDivisao").Value)
                        Exit Do
                    End If
                    dsetfx.MoveNext()
                Loop
                dsetfx.Close()
                Exit Do
            Else
                dsetfx.Close()
                ' The "000" table was already tried, so there is nothing left to fall back to.
                If EmpTabFx = "000" Then
                    res = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Calcula Benefícios IdadeTabela: " & sCodTabela & TpBnfc, 0)
                    BuscaPercentualTempAdm = 1
                    Exit Function
                End If
                EmpTabFx = "000"
            End If

        Loop

        BuscaPercentualTempAdm = 0
    End Function

    ''' <summary>
    ''' Returns 1 on an invalid birth date or a failed factor lookup, otherwise 0. It writes a
    ''' record, updates the totals and sets achou only when the age fits band i.
    ''' </summary>
    Private Function Tratadatas(ByRef DtNasc As String, ByRef Idade As Short, ByRef i As Integer, ByRef ValorBenf As Double, ByRef iNrOcr As Short, ByRef iDiaProp As Short, ByRef idTpCalcBnf As Short, ByRef iTempoAdm As Short, ByRef pEmp As Double, ByRef FMult As Double, ByRef FDiv As Double, ByRef pCol As Double, ByRef pValor As Double, ByRef iNroReg As Short, ByRef iTotReg As Short, ByRef PColTot As Double, ByRef PEmpTot As Double, ByRef achou As Boolean, ByRef EmpTabFx As String, ByRef sCodTabela As String, ByVal dsetfx As ADODB.Recordset, ByRef VLim As Double, ByRef TpBnfc As String, ByRef sCodFornReal As String, ByRef pCodRubrica As Short, ByRef pCodBenef As String, ByRef pCodFornecedor As String) As Short
        If Not VB6Methods.IsDate6((DtNasc)) Then
            Dim res As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Calcula Benefícios Idade", 0)
            Tratadatas = 1
            Exit Function
        End If

        If B_BEN.BFX_E(i).IdAnoMes <> 1 Then
            ' DateDiff "yyyy" counts year boundaries only, so someone born in December with a
            ' vigencia ending in June twenty years later gets 20, reduced to 19 below because the
            ' birthday has not yet come.
            Idade = VB6VariantMethods.DateDiff6("yyyy", DtNasc, dsethea.Fields("fihDtFimVigencia").Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            ' The yyyy/mm/dd strings sort the same way as the dates they format.
            If VB6Methods.Format6(VB6VariantMethods.DateAdd6("yyyy", Idade, DtNasc), "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(dsethea.Fields("fihDtFimVigencia").Value, "yyyy/mm/dd", 0, 0) Then
                Idade = Idade - 1
            End If
            If Idade < 0 Then
                Idade = 0
            End If

        Else
            ' IdAnoMes 1 means the band limits are in months, counted by month boundaries.
            Idade = VB6VariantMethods.DateDiff6("m", DtNasc, dsethea.Fields("fihDtFimVigencia").Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        End If

        ' IdLimite 0 means there is no upper age limit, and only IdInicio is checked in the Else
        ' branch.
        If B_BEN.BFX_E(i).IdLimite <> 0 Then
            If Idade <= B_BEN.BFX_E(i).IdLimite And Idade >= B_BEN.BFX_E(i).IdInicio Then

                ' Option 0 takes the band value. Otherwise pValor is split evenly over iTotReg
                ' records.
                If opFormaDecomposicao(0).Value Then
                    ValorBenf = B_BEN.BFX_E(i).VALOR

                    ' Proration applies only for CST0004, when the inclusion falls in the same
                    ' month and year as finDtInicVigencia and not on day 1.
                    If (CR77LibLogin.HSIS.CustomID = "CST0004") _
                        AndAlso (VB6Methods.IsDate6(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) _
                        AndAlso ((Year(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) = Year(CDate(dsetdet.Fields("finDtInicVigencia").Value))) _
                        And (Month(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) = Month(CDate(dsetdet.Fields("finDtInicVigencia").Value)))) _
                        AndAlso (DateAndTime.Day(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) <> 1) _
                    Then
                        'Data Inclusao Benefício <> 01/MM/YYYY e Mesma data da Compet/Vigencia Ficha Financ
                        iDiaProp = CR77Lib.oLib.CR_fUltimoDiaMes(Month(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)), Year(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)))
                        ' Counts days from inclusion to month end inclusive. Inclusion on day 20
                        ' of a 31-day month gives 12, so a band value of 300 becomes 300/30*12 =
                        ' 120.00.
                        iDiaProp = iDiaProp - DateAndTime.Day(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) + 1
                        ValorBenf = VB6Methods.Format6(((B_BEN.BFX_E(i).VALOR / 30) * iDiaProp), "#,##0.00", 0, 0)
                    End If

                    If idTpCalcBnf = 2 Then
                        ' Tenure in months from contract start to the end of vigencia feeds the
                        ' band lookup.
                        iTempoAdm = VB6VariantMethods.DateDiff6("m", dsethea.Fields("pfuDtInicioContrato").Value, dsethea.Fields("fihDtFimVigencia").Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                        If BuscaPercentualTempAdm(EmpTabFx, FMult, FDiv, sCodTabela, dsetfx, VLim, iTempoAdm, TpBnfc) = 1 Then
                            Tratadatas = 1
                            Exit Function
                        End If
                        If FDiv <> 0 Then
                            ' Example: a value of 200 with FMult 1 and FDiv 4 gives an employer
                            ' share of 50.00 and an employee share of 150.00.
                            pEmp = VB6Methods.Format6(((ValorBenf * FMult) / FDiv), "#,##0.00", 0, 0)
                        Else
                            pEmp = 0
                        End If
                        pCol = VB6Methods.Format6((ValorBenf - pEmp), "#,##0.00", 0, 0)
                    Else
                        ' PercEmp is a percentage, so 25 on a value of 200 gives an employer share
                        ' of 50.00.
                        pEmp = VB6Methods.Format6((ValorBenf * (B_BEN.BFX_E(i).PercEmp / 100)), "#,##0.00", 0, 0)
                        pCol = VB6Methods.Format6((ValorBenf - pEmp), "#,##0.00", 0, 0)
                    End If
                Else
                    ' Each share is truncated to cents, so a pValor of 100 over 3 records gives
                    ' 33.33 each.
                    pCol = CR77Lib.oLib.CR_fTrunca(pValor / iTotReg, 2)
                    pEmp = 0
                End If

                ' Counts only records that passed the age check.
                iNroReg = iNroReg + 1

                If iNroReg = iTotReg Then
                    If CR77LibLogin.HSIS.CustomID <> "CSTXXXX" Then
                        ' The last record takes pValor minus the employee shares already written.
                        ' After 33.33 and 33.33 it gets 33.34, so the total matches, and it is
                        ' floored at 0. CustomID "CSTXXXX" skips this.
                        oFFDet.ValorMonetario = CR77Lib.oLib.CR_fTrunca(pValor - PColTot, 2)
                        If oFFDet.ValorMonetario < 0 Then
                            oFFDet.ValorMonetario = 0
                        End If
                    Else
                        oFFDet.ValorMonetario = CR77Lib.oLib.CR_fTrunca(pCol, 2)
                    End If
                Else
                    oFFDet.ValorMonetario = CR77Lib.oLib.CR_fTrunca(pCol, 2)
                End If
                ' GravaValor picks the CPF and birth date from NroDependente, so it must be set
                ' before the call.
                oFFDet.NroDependente = B_BEN.VtBnfr(iNrOcr).bopNroDependente

                GravaValor(pCodRubrica, pCodBenef, sCodFornReal, pCodFornecedor, iNrOcr)

                ' The totals grow by pCol, not by the remainder written for the last record.
                PEmpTot = PEmpTot + pEmp
                PColTot = PColTot + pCol
                achou = True

            End If
        Else
            ' Same steps as the bounded branch, but without an upper age limit.
            If Idade >= B_BEN.BFX_E(i).IdInicio Then
                If opFormaDecomposicao(0).Value Then
                    ValorBenf = B_BEN.BFX_E(i).VALOR

                    If (CR77LibLogin.HSIS.CustomID = "CST0004") _
                        AndAlso (VB6Methods.IsDate6(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) _
                        AndAlso ((Year(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) = Year(CDate(dsetdet.Fields("finDtInicVigencia").Value))) _
                        And (Month(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) = Month(CDate(dsetdet.Fields("finDtInicVigencia").Value)))) _
                        AndAlso (DateAndTime.Day(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) <> 1) _
                    Then
                        'Data Inclusao Benefício <> 01/MM/YYYY e Mesma data da Compet/Vigencia Ficha Financ
                        iDiaProp = CR77Lib.oLib.CR_fUltimoDiaMes(Month(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)), Year(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)))
                        iDiaProp = iDiaProp - DateAndTime.Day(CDate(B_BEN.VtBnfr(iNrOcr).bopDataInclusaoBenef)) + 1
                        ValorBenf = VB6Methods.Format6(((B_BEN.BFX_E(i).VALOR / 30) * iDiaProp), "#,##0.00", 0, 0)
                    End If

                    If idTpCalcBnf = 2 Then
                        iTempoAdm = VB6VariantMethods.DateDiff6("m", dsethea.Fields("pfuDtInicioContrato").Value, dsethea.Fields("fihDtFimVigencia").Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                        If BuscaPercentualTempAdm(EmpTabFx, FMult, FDiv, sCodTabela, dsetfx, VLim, iTempoAdm, TpBnfc) = 1 Then
                            Tratadatas = 1
                            Exit Function
                        End If
                        If FDiv <> 0 Then
                            pEmp = VB6Methods.Format6(((ValorBenf * FMult) / FDiv), "#,##0.00", 0, 0)
                        Else
                            pEmp = 0
                        End If
                        pCol = VB6Methods.Format6((ValorBenf - pEmp), "#,##0.00", 0, 0)
                    Else
                        pEmp = VB6Methods.Format6((ValorBenf * (B_BEN.BFX_E(i).PercEmp / 100)), "#,##0.00", 0, 0)
                        pCol = VB6Methods.Format6((ValorBenf - pEmp), "#,##0.00", 0, 0)
                    End If
                Else
                    pCol = CR77Lib.oLib.CR_fTrunca(pValor / iTotReg, 2)
                    pEmp = 0
                End If

                iNroReg = iNroReg + 1

                If iNroReg = iTotReg Then
                    If CR77LibLogin.HSIS.CustomID <> "CSTXXXX" Then
                        oFFDet.ValorMonetario = CR77Lib.oLib.CR_fTrunca(pValor - PColTot, 2)
                        If oFFDet.ValorMonetario < 0 Then
                            oFFDet.ValorMonetario = 0
                        End If
                    Else
                        oFFDet.ValorMonetario = CR77Lib.oLib.CR_fTrunca(pCol, 2)
                    End If
                Else
                    oFFDet.ValorMonetario = CR77Lib.oLib.CR_fTrunca(pCol, 2)
                End If
                oFFDet.NroDependente = B_BEN.VtBnfr(iNrOcr).bopNroDependente

                GravaValor(pCodRubrica, pCodBenef, sCodFornReal, pCodFornecedor, iNrOcr)

                PEmpTot = PEmpTot + pEmp
                PColTot = PColTot + pCol
                achou = True

            End If
        End If

        Tratadatas = 0

    End Function

    ''' <summary>
    ''' Sets SalHist for the header in dsethea. Calculation type 4 uses the positive detail amount
    ''' of rubric iCodRubrica. Other types use the newest salary history entry on or before
    ''' fihDtFimVigencia, falling back to fihSalario.
    ''' </summary>
    Private Sub Tratafaixas(ByRef idTpCalcBnf As Short, ByVal dsetRb As ADODB.Recordset, ByRef iCodRubrica As Short, ByRef SalHist As Double, ByRef dseths As ADODB.Recordset)

        If idTpCalcBnf = 4 Then
            Sql = "SELECT FICHAFINANC_DETALHE.*"
            Sql = Sql & " FROM  FICHAFINANC_DETALHE"
            Sql = Sql & " WHERE finCodPessoa = " & dsethea.Fields("fihCodPessoa").Value
            Sql = Sql & " AND finDataCompet = " & dsethea.Fields("fihDataCompet").Value
            Sql = Sql & " AND finTipoFolha = '" & Replace(dsethea.Fields("fihTipoFolha").Value & "", "'", "''") & "'"
            Sql = Sql & " AND finTipoFolhaSecund = '" & Replace(dsethea.Fields("fihTipoFolhaSecund").Value & "", "'", "''") & "'"
            Sql = Sql & " AND finDtInicVigencia = " & CR77Lib.oLib.CR_FormatData((dsethea.Fields("fihDtInicVigencia").Value), CR77LibLogin.HSIS.BDClasse)
            Sql = Sql & " AND finCaracFolha = " & dsethea.Fields("fihCaracFolha").Value
            Sql = Sql & " AND finValorMonetario > 0"
            ' Only the detail row of this rubric, in the header's exact payroll key, is read.
            Sql = Sql & " AND finCodigoRubrica = " & iCodRubrica
            dsetRb = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)
            'Recupera valor do salario da ficha financeira de Detalhe
            'se nao tiver salario nao calcula beneficio
            If dsetRb.EOF <> True Then
                SalHist = CR77Lib.oLib.CR_fFormataValor((dsetRb.Fields("finValorMonetario").Value))
            Else
                SalHist = 0
            End If
            dsetRb.Close()
        Else
            '||||||||||||||||||||Verificando se o Salário já foi Reajustado?||||||||||||||||||||||||
            Sql = "SELECT ValorSalario "
            Sql = Sql & " FROM RGL_HISTORICO_SALARIAL"
            Sql = Sql & " WHERE CodPessoa=" & dsethea.Fields("fihCodPessoa").Value
            Sql = Sql & " AND DataAlteracao <=" & CR77Lib.oLib.CR_FormatData((dsethea.Fields("fihDtFimVigencia").Value), CR77LibLogin.HSIS.BDClasse)
            ' Newest change first, so the first row holds the salary in force at the end of
            ' vigencia.
            Sql = Sql & " ORDER BY DataAlteracao DESC"

            dseths = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)

            If dseths.EOF Then
                'Recupera o Salário da Ficha Financ
                SalHist = CR77Lib.oLib.CR_fFormataValor((dsethea.Fields("fihSalario").Value))
            Else
                'Recupera o Salário da Hitorico Salarial
                SalHist = CR77Lib.oLib.CR_fFormataValor(((dseths.Fields("ValorSalario").Value)))
            End If

        End If

    End Sub
    ''' <summary>
    ''' Completes oFFDet with the header keys, rubric, benefit, supplier and beneficiary identity,
    ''' then saves it. The caller must already have set ValorMonetario and NroDependente.
    ''' </summary>
    Private Sub GravaValor(ByRef pCodRubrica As Short, ByRef pCodBenef As String, ByRef sCodFornReal As String, ByRef pCodFornecedor As String, ByRef iNrOcr As Short)
        With oFFDet
            .CodPessoa = dsethea.Fields("fihCodPessoa").Value
            .DataCompet = dsethea.Fields("fihDataCompet").Value
            .TipoFolha = dsethea.Fields("fihTipoFolha").Value
            .TipoFolhaSecund = dsethea.Fields("fihTipoFolhaSecund").Value
            .DtInicVigencia = dsethea.Fields("fihDtInicVigencia").Value
            .CaracFolha = dsethea.Fields("fihCaracFolha").Value
            .DtFimVigencia = dsethea.Fields("fihDtFimVigencia").Value
            .CodigoRubrica = pCodRubrica
            .CodBeneficio = pCodBenef
            ' For CST0017 with reference year 2011, the supplier comes from a company and branch
            ' parameter, and pCodFornecedor is used only when that parameter is blank.
            If (CR77LibLogin.HSIS.CustomID = "CST0017") And (Val(txeAnoRef.Text) = 2011) Then
                sCodFornReal = ""
                CR77Lib.oFAD.CR_fGetParamGEF(2, dsethea.Fields("fihCodEmpresa").Value, dsethea.Fields("fihNroFilial").Value, 1500, sCodFornReal)
                If Trim(sCodFornReal) <> "" Then
                    .CodFornecedor = Trim(sCodFornReal)
                Else
                    .CodFornecedor = pCodFornecedor
                End If
            Else
                .CodFornecedor = pCodFornecedor
            End If
            .DataPagto = dsethea.Fields("fihDataPagto").Value

            ' Dependent number 0 means the holder, whose CPF and birth date are looked up by
            ' fihCodPessoa. Otherwise they come from the dependent's VtBnfr entry.
            If .NroDependente = 0 Then
                .BenefCPF = CR77Lib.oModObj.CR_fBuscaCPF(dsethea.Fields("fihCodPessoa").Value)
                .BenefDataNascimento = CR77Lib.oModObj.CR_fGetDtNascim(dsethea.Fields("fihCodPessoa").Value)
            Else
                .BenefCPF = B_BEN.VtBnfr(iNrOcr).depCPF
                .BenefDataNascimento = B_BEN.VtBnfr(iNrOcr).depDataNascDep
            End If
            .BenefCPFTitular = CR77Lib.oModObj.CR_fBuscaCPF(dsethea.Fields("fihCodPessoa").Value)

            ' Cleared on every save because oFFDet is reused across records.
            .CodigoIdentificacao = ""
            .CodigoIdentificacaoTipo = 0

            ' The save method is chosen by the database class.
            If CR77LibLogin.HSIS.BDClasse = 1 Then
                .Salva(1)
            Else
                .SalvaDireto(1)
            End If

        End With
    End Sub

End Class
