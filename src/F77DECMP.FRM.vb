' Decomposes health-assistance benefit discount amounts found in payroll records for a chosen
' company, branches and date range. The button handler first checks the filters and can delete
' earlier rows from FICHAFINANC_DETALHE_BENEF. It then walks payroll header rows ordered by
' competence. Whenever the competence changes, it reloads the benefit rubrics and suppliers from
' the newest configuration at or before that competence, along with the extended benefits. For
' each header it totals the matching positive detail values and hands that total to
' fCalcBeneficio. It relies on form-level state shared with those helpers (Sql, dtInicio, DtFinal,
' dsethea, dsetdet, vtBRRubBenef, vtBFCodForne), and when BDClasse is not 1 it saves through
' oFFDet.SalvaDireto(9) before unloading the form.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class f77DecompBenefESocial
    Inherits VB6Form
    Private Sub cmdGera_Click() Handles cmdGera.Click
        ' Branch numbers from the selected list items, stored 1-based so that index 0 stays unused
        ' and UBound equals the number of selected branches.
        Dim vtFil() As Short
        Dim dset As Recordset
        ' --- variaveis de controle ----
        Dim sMsg As String
        Dim i As Short, k As Integer
        Dim lQtdReg As Integer
        Dim vPerDecomp As Single
        Dim nB As Short
        Dim nTot As Integer
        Dim nPRM As Double
        Dim sCodStatus As String
        Dim sMsgStatus As String
        Dim iDataCompet As Integer, iDataCompetFim As Integer
        Dim anosit As Short
        Dim CodBenef As Short
        Dim iQtdRegBenef As Short
        Dim vVetFornecedor() As Object
        Dim vtBFFornPrev() As Object

        On Error GoTo TrataErro

        ReDim vtFil(0)
        If lstDados(0).SelCount > 0 Then
            CodBenef = 0
            For i = 0 To lstDados(0).ListCount - 1
                If lstDados(0).Selected(i) Then
                    CodBenef = CodBenef + 1
                    ReDim Preserve vtFil(CodBenef)
                    ' Keeps only the number before the first '-' of the item text, so an item such
                    ' as "12 - Centro" gives 12; an item with no '-' makes InStr return 0 and Left
                    ' receive -1, which raises an error handled by TrataErro.
                    vtFil(CodBenef) = Val(Trim(VB.Left(lstDados(0).List(i), InStr(lstDados(0).List(i), "-") - 1)))
                End If
            Next i
        End If

        '-- consistências de dados ---
        If chkRemoveDecomposicao.Value = 1 Then
            ' Each removal checkbox needs one of its scope options chosen; the second check
            ' rejects a "current" scope combined with the other checkbox's "all" scope.
            If optProcCorrente.Value = False And optProcTodos.Value = False Then
                MsgBox6("Marque uma das opções de abrangência de remoção de decomposição!", MsgBoxStyle.Information)
                Exit Sub
            ElseIf optProcCorrente.Value = True And optFolhaTodos.Value = True Then
                MsgBox6("Não é permitido marcar abrangências cruzadas!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        If chkRemoveDecompCalcFolha.Value = 1 Then
            If optFolhaCorrente.Value = False And optFolhaTodos.Value = False Then
                MsgBox6("Marque uma das opções de abrangência de remoção de decomposição!", MsgBoxStyle.Information)
                Exit Sub
            ElseIf optFolhaCorrente.Value = True And optProcTodos.Value = True Then
                MsgBox6("Não é permitido marcar abrangências cruzadas!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' Year mode only checks the year range; dtInicio and DtFinal are assigned only in the
        ' competence-range branch below, so year mode keeps whatever values they already hold.
        If opSelPeriodo(0).Value = True Then
            If (Val(txeAnoRef.Text) < 1900) Or (Val(txeAnoRef.Text) > 9999) Then
                nB = oErr.CR_Msg(24, 64, "Crítica")
                txeAnoRef.SetFocus()
                Exit Sub
            End If
        Else
            If (oLib.CR_fValidaCompetencia(txeCompet(0).Text) <> 0) Then
                nB = oErr.CR_Msg(535, 16, "Crítica")
                txeCompet(0).SetFocus()
                Exit Sub
            End If

            If (oLib.CR_fValidaCompetencia(txeCompet(1).Text) <> 0) Then
                nB = oErr.CR_Msg(535, 16, "Crítica")
                txeCompet(1).SetFocus()
                Exit Sub
            End If

            ' Takes characters 1-4 as the year and 6-7 as the month, so a competence typed as
            ' AAAA/MM becomes the integer AAAAMM; this is why the later competence compares
            ' greater at the next step.
            iDataCompet = Val(Mid(txeCompet(0).Text, 1, 4) & Mid(txeCompet(0).Text, 6, 2))
            iDataCompetFim = Val(Mid(txeCompet(1).Text, 1, 4) & Mid(txeCompet(1).Text, 6, 2))

            If iDataCompet > iDataCompetFim Then
                nB = oErr.CR_Msg(283, 16, "Crítica")
                txeCompet(1).SetFocus()
                Exit Sub
            End If

            ' Left and Right on the AAAAMM integer split it back into year and month, and the
            ' start date is built as the first day of that month in dd/mm/yyyy.
            anosit = VB.Left(iDataCompet, 4)
            i = VB.Right(iDataCompet, 2)
            dtInicio = VB6Methods.Format6("01/" & VB6Methods.Format6(i, "0#", 0, 0) & "/" & anosit, "dd/mm/yyyy", 0, 0)
            anosit = VB.Left(iDataCompetFim, 4)
            i = VB.Right(iDataCompetFim, 2)

            ' The end date uses the last day of the final month, so the range covers whole months
            ' from start to end.
            nPRM = oLib.CR_fUltimoDiaMes(CShort(i), CShort(anosit))
            DtFinal = VB6Methods.Format6(nPRM & "/" & VB6Methods.Format6(i, "0#", 0, 0) & "/" & anosit, "dd/mm/yyyy", 0, 0)

        End If

        ' One of the three decomposition forms must be chosen; this method only tests that one is
        ' set and reads none of them afterwards.
        If opFormaDecomposicao(0).Value = False And opFormaDecomposicao(1).Value = False And _
           opFormaDecomposicao(2).Value = False Then
            MsgBox6("Seleciona a forma de decomposição dos valores de desconto dos benefícios!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        If chkRemoveDecomposicao.Value = 1 Or chkRemoveDecompCalcFolha.Value = 1 Then
            sMsg = "Você confirma a remoção dos processo de decomposição anteriores ?"
            sMsg = sMsg & " Todas as execuções anteriores para os filtros correntes serão excluídas."
            ' DefaultButton2 makes Cancel the default, so pressing Enter does not delete anything.
            nB = MsgBox6(sMsg, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Inicialização")
            If nB = MsgBoxResult.Ok Then
                Sql = " DELETE FROM FICHAFINANC_DETALHE_BENEF "
                Sql = Sql & " WHERE "
                ' Deletes prior decomposition rows by payment date inside the selected period.
                Sql = Sql & " fiNDataPagto BETWEEN " & oLib.CR_FormatData(CStr(dtInicio), HSIS.BDClasse)
                Sql = Sql & " AND " & oLib.CR_FormatData(CStr(DtFinal), HSIS.BDClasse)

                ' Either "current" scope option limits the deletion to the benefit currently
                ' loaded in B_BEN.
                If (optFolhaCorrente.Value = True) Or (optProcCorrente.Value = True) Then
                    Sql = Sql & " AND finCodBeneficio = '" & B_BEN.P_besCodigo & "'"
                End If

                ' A nonzero vCodBenefPessoa narrows the deletion to that one person.
                If vCodBenefPessoa Then
                    Sql = Sql & " AND finCodPessoa = " & vCodBenefPessoa
                End If

                ' The subquery keeps only people whose headers belong to the company and selected
                ' branches in the period and whose header keys match the benefit detail row.
                Sql = Sql & " AND finCodPessoa IN"
                Sql = Sql & " (SELECT Distinct fihCodPessoa FROM FICHAFINANC_HEADER, FICHAFINANC_DETALHE_BENEF"
                Sql = Sql & " WHERE fihCodEmpresa = '" & sCodEmp & "'"

                If lstDados(0).SelCount > 0 Then
                    For CodBenef = 1 To UBound(vtFil)
                        If CodBenef = 1 Then
                            Sql = Sql & " AND fihNroFilial In (" & vtFil(CodBenef)
                        Else
                            Sql = Sql & "," & vtFil(CodBenef)
                        End If
                    Next CodBenef
                    Sql = Sql & ")"
                End If

                Sql = Sql & " AND fihDataPagto BETWEEN " & oLib.CR_FormatData(CStr(dtInicio), HSIS.BDClasse)
                Sql = Sql & " AND " & oLib.CR_FormatData(CStr(DtFinal), HSIS.BDClasse)
                Sql = Sql & " AND fihCodPessoa=finCodPessoa"
                Sql = Sql & " AND fihDataCompet=finDataCompet"
                Sql = Sql & " AND fihTipoFolha=finTipoFolha "
                Sql = Sql & " AND fihTipoFolhaSecund=finTipoFolhaSecund"
                Sql = Sql & " AND fihDtInicVigencia = finDtInicVigencia"
                Sql = Sql & " AND fihCaracFolha=finCaracFolha)"

                ' Only the decomposition box ticked removes type 0 rows, only the
                ' payroll-calculation box ticked removes type 2 rows, and both ticked remove both
                ' types.
                If chkRemoveDecompCalcFolha.Value = 0 Then
                    Sql = Sql & " AND finCodigoIdentificacaoTipo = 0"
                ElseIf chkRemoveDecomposicao.Value = 0 Then
                    Sql = Sql & " AND finCodigoIdentificacaoTipo = 2"
                Else
                    Sql = Sql & " AND (finCodigoIdentificacaoTipo = 0 OR finCodigoIdentificacaoTipo = 2)"
                End If

                HSIS.BDConexao.Execute(Sql)
            End If
        End If
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ReDim vtBRRubBenef(0)
        ReDim vtBRCodBenef(0)
        ReDim vtBFRubBenef(0)
        ReDim vVetFornecedor(0)

        ' The company code is refreshed here, after the deletion block has already used sCodEmp.
        sCodEmp = HSIS.CodEmpresa

        nB = CR_fSetProgresso("Decomposição Benefícios...", 2, "Inicializando...Empresa " & sCodEmp, "", 0)
        ' This FROM/WHERE tail is shared by the count query and the data query, so both see
        ' exactly the same set of headers.
        Sql = " FROM FICHAFINANC_HEADER, MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC "
        Sql = Sql & " WHERE fihCodEmpresa = '" & sCodEmp & "'"

        If vCodBenefPessoa Then
            Sql = Sql & " AND mteCodPessoa = " & vCodBenefPessoa
        End If

        If lstDados(0).SelCount > 0 Then
            For CodBenef = 1 To UBound(vtFil)
                If CodBenef = 1 Then
                    Sql = Sql & " AND fihNroFilial In (" & vtFil(CodBenef)
                Else
                    Sql = Sql & "," & vtFil(CodBenef)
                End If
            Next CodBenef
            Sql = Sql & ")"
        End If
        Sql = Sql & " AND fihCodPessoa = mteCodPessoa"
        Sql = Sql & " AND fihCodPessoa = pesCodPessoa"
        Sql = Sql & " AND fihCodPessoa = pfuCodPessoa"

        ' Only contracts that started on or before the end of the period are included.
        Sql = Sql & " AND pfuDtInicioContrato <= " & oLib.CR_FormatData(CStr(DtFinal), HSIS.BDClasse)
        Sql = Sql & " AND fihDataPagto BETWEEN " & oLib.CR_FormatData(CStr(dtInicio), HSIS.BDClasse)
        Sql = Sql & " AND " & oLib.CR_FormatData(CStr(DtFinal), HSIS.BDClasse)
        lQtdReg = 0
        sCodStatus = "SELECT Count(*) AS C" & Sql
        dsethea = HSIS.BDConexao.Execute(sCodStatus, , 0)
        If Not dsethea.EOF Then
            ' Prefixing with 0 turns a Null count into "0"; a count of 5 becomes "05", which
            ' converts back to 5.
            lQtdReg = 0 & dsethea.Fields("c").Value
        End If
        If lQtdReg = 0 Then
            nB = oErr.CR_Msg(289, 16, "Crítica")
            GoTo FIM
        End If

        ' This is the percentage of progress added per header; for example, 400 headers give 0.25
        ' per header.
        vPerDecomp = 100 / lQtdReg
        nTot = 0

        sCodStatus = "SELECT FICHAFINANC_HEADER.*, PESSOA_PESS.*, PESSOA_FUNC.pfuDtInicioContrato, "
        sCodStatus = sCodStatus & "  MATRICULA_EXTERNA.*"
        sCodStatus = sCodStatus & Sql

        ' Ordering by competence keeps all headers of one competence together, so the reload below
        ' runs once per competence instead of once per row.
        sCodStatus = sCodStatus & " ORDER BY fihCodEmpresa, fihDataCompet,"
        sCodStatus = sCodStatus & " fihCodPessoa, fihDataPagto ASC"
        dsethea = HSIS.BDConexao.Execute(sCodStatus, , 0)

        ' Reused from here on as the last competence loaded; starting at 0 forces a load on the
        ' first row.
        iDataCompetFim = 0

        While dsethea.EOF = False
            If dsethea.Fields("fihDataCompet").Value <> iDataCompetFim Then
                nB = CR_fSetProgresso("Decomposição Benefício...", 1, "Processando...Empresa " & sCodEmp, "Competência: " & dsethea.Fields("fihDataCompet").Value, nTot * vPerDecomp)

                ' Per-competence tables are cleared before they are refilled. Note that
                ' vtBFCodForne is not among the arrays cleared here.
                ReDim vtBRRubBenef(0)
                ReDim vtBRCodBenef(0)
                ReDim vtBFFornPrev(0)
                ReDim vVetFornecedor(0)

                ' Rubrics of the current benefit flagged as medical assistance, newest
                ' configuration first, limited to configurations at or before the header's
                ' competence.
                Sql = "SELECT BNF_BENEFICIO_RUBRICA.*"
                Sql = Sql & " FROM BENEFICIO, BNF_BENEFICIO_RUBRICA, EMPRESA_DESCRITOR"
                Sql = Sql & " WHERE bnfCodEmpresa = dcrCodEmpBenef"
                Sql = Sql & " AND bnfCodBeneficio = '" & B_BEN.P_besCodigo & "'"
                Sql = Sql & " AND bnfCodEmpresa = BNF_BENEFICIO_RUBRICA.CodEmpresa"
                Sql = Sql & " AND bnfCodBeneficio = BNF_BENEFICIO_RUBRICA.CodBeneficio"
                Sql = Sql & " AND dcrCodEmpresa='" & sCodEmp & "'"
                Sql = Sql & " AND bnfAssistMedica = 1"
                Sql = Sql & " AND BNF_BENEFICIO_RUBRICA.DataCompet <= " & dsethea.Fields("fihDataCompet").Value
                Sql = Sql & " ORDER BY BNF_BENEFICIO_RUBRICA.DataCompet DESC"

                dset = HSIS.BDConexao.Execute(Sql, , 0)
                If dset.EOF Then
                    sMsg = "Não existe rubrica associada ao benefício de assistência médica para a competência: " & dsethea.Fields("fihDataCompet").Value
                    MsgBox6(sMsg, MsgBoxStyle.Critical, "Crítica")
                    GoTo FIM
                Else
                    i = 0
                    ' Because of the DESC ordering, the first row holds the newest DataCompet, and
                    ' only rows with that same value are kept.
                    k = dset.Fields("DataCompet").Value
                    While dset.EOF = False
                        If dset.Fields("DataCompet").Value = k Then
                            i = i + 1
                            ReDim Preserve vtBRRubBenef(i)
                            ReDim Preserve vtBRCodBenef(i)
                            vtBRCodBenef(i) = dset.Fields("CodBeneficio").Value
                            vtBRRubBenef(i) = dset.Fields("CodigoRubrica").Value
                        End If
                        dset.MoveNext()
                    End While
                End If

                ' Suppliers are loaded the same way; vVetFornecedor[n] holds the benefit code that
                ' supplier vtBFCodForne[n] belongs to.
                Sql = "SELECT BNF_BENEFICIO_FORNECEDOR.*"
                Sql = Sql & " FROM BENEFICIO, BNF_BENEFICIO_FORNECEDOR, EMPRESA_DESCRITOR"
                Sql = Sql & " WHERE bnfCodEmpresa = dcrCodEmpBenef"
                Sql = Sql & " AND bnfCodBeneficio = '" & B_BEN.P_besCodigo & "'"
                Sql = Sql & " AND bnfCodEmpresa = BNF_BENEFICIO_FORNECEDOR.CodEmpresa"
                Sql = Sql & " AND bnfCodBeneficio = BNF_BENEFICIO_FORNECEDOR.CodBeneficio"
                Sql = Sql & " AND dcrCodEmpresa='" & sCodEmp & "'"
                Sql = Sql & " AND bnfAssistMedica = 1"
                Sql = Sql & " AND BNF_BENEFICIO_FORNECEDOR.DataCompet <= " & dsethea.Fields("fihDataCompet").Value
                Sql = Sql & " ORDER BY BNF_BENEFICIO_FORNECEDOR.DataCompet DESC"

                dset = HSIS.BDConexao.Execute(Sql, , 0)
                ' A competence with no supplier, like one with no rubric, stops the whole run
                ' through FIM.
                If dset.EOF Then
                    sMsg = "Não existe fornecedor associado ao benefício de assistência médica para a competência: " & dsethea.Fields("fihDataCompet").Value
                    MsgBox6(sMsg, MsgBoxStyle.Critical, "Crítica")
                    GoTo FIM
                Else
                    i = 0
                    k = dset.Fields("DataCompet").Value
                    While dset.EOF = False
                        If dset.Fields("DataCompet").Value = k Then
                            i = i + 1
                            ReDim Preserve vtBFCodForne(i)
                            ReDim Preserve vVetFornecedor(i)
                            vVetFornecedor(i) = dset.Fields("CodBeneficio").Value
                            vtBFCodForne(i) = dset.Fields("CodFornecedor").Value
                        End If
                        dset.MoveNext()
                    End While
                End If
                'Carrega benefícios estendidos
                fCarregaBenefEstend(sCodEmp, dsethea.Fields("fihDataCompet").Value)
                iDataCompetFim = dsethea.Fields("fihDataCompet").Value
            End If

            ' Reads the header's detail lines by the full header key, keeping only positive
            ' amounts on the loaded rubrics.
            Sql = "SELECT FICHAFINANC_DETALHE.*"
            Sql = Sql & " FROM  FICHAFINANC_DETALHE"
            Sql = Sql & " WHERE finCodPessoa = " & dsethea.Fields("fihCodPessoa").Value
            Sql = Sql & " AND finDataCompet = " & dsethea.Fields("fihDataCompet").Value
            Sql = Sql & " AND finTipoFolha = '" & dsethea.Fields("fihTipoFolha").Value & "'"
            Sql = Sql & " AND finTipoFolhaSecund = '" & dsethea.Fields("fihTipoFolhaSecund").Value & "'"
            Sql = Sql & " AND finDtInicVigencia = " & oLib.CR_FormatData(CStr(dsethea.Fields("fihDtInicVigencia").Value), HSIS.BDClasse)
            Sql = Sql & " AND finCaracFolha = " & dsethea.Fields("fihCaracFolha").Value
            Sql = Sql & " AND finValorMonetario > 0"

            ' The rubric filter becomes one parenthesised OR group; the rubric query above
            ' guarantees at least one rubric, so the group is never empty.
            For i = 1 To UBound(vtBRRubBenef)
                If i = 1 Then
                    Sql = Sql & " AND (finCodigoRubrica = " & vtBRRubBenef(i)
                Else
                    Sql = Sql & " OR finCodigoRubrica = " & vtBRRubBenef(i)
                End If
            Next i
            Sql = Sql & ")"

            dsetdet = HSIS.BDConexao.Execute(Sql, , 0)
            ' A first pass counts the matching rows so that the second pass can tell when it
            ' reaches the last one.
            iQtdRegBenef = 0
            While dsetdet.EOF = False
                iQtdRegBenef = iQtdRegBenef + 1
                dsetdet.MoveNext()
            End While

            dsetdet = HSIS.BDConexao.Execute(Sql, , 0)
            nPRM = 0
            lQtdReg = 0
            While dsetdet.EOF = False
                ' nPRM accumulates every matching amount of this header, not just the current row.
                nPRM = nPRM + oLib.CR_fFormataValor(0 & dsetdet.Fields("finValorMonetario").Value)
                anosit = 0
                sCodStatus = ""
                sMsgStatus = ""
                ' Maps the row's rubric to its benefit code, and the next loop maps that benefit
                ' code to its supplier; if no match is found, they stay 0 or empty.
                For i = 1 To UBound(vtBRRubBenef)
                    If vtBRRubBenef(i) = dsetdet.Fields("finCodigoRubrica").Value Then
                        anosit = dsetdet.Fields("finCodigoRubrica").Value
                        sCodStatus = vtBRCodBenef(i)
                        Exit For
                    End If
                Next i

                For i = 1 To UBound(vtBFCodForne)
                    If vVetFornecedor(i) = sCodStatus Then
                        sMsgStatus = vtBFCodForne(i)
                        Exit For
                    End If
                Next i

                lQtdReg = lQtdReg + 1
                ' fCalcBeneficio runs once per header, on its last detail row, with the cumulative
                ' total; rows of 10, 20 and 30 give a single call with 60 and the last row's
                ' rubric, benefit and supplier. A header with no detail rows produces no call.
                If lQtdReg = iQtdRegBenef Then
                    fCalcBeneficio(sCodStatus, anosit, nPRM, sMsgStatus)
                End If

                dsetdet.MoveNext()
            End While

            ' Progress advances once per header regardless of how many detail rows it had.
            nTot = nTot + 1
            nB = CR_fSetProgresso("Decomposição Benefício...", 1, "Processando...Empresa " & sCodEmp, "Competência: " & CStr(iDataCompetFim), nTot * vPerDecomp)
            dsethea.MoveNext()
        End While

        ' When BDClasse is not 1, the accumulated detail rows are saved in one step at the end.
        If HSIS.BDClasse <> 1 Then
            oFFDet.SalvaDireto(9)
        End If
        If Not dsethea Is Nothing Then
            dsethea = Nothing
        End If

        If Not dsetdet Is Nothing Then
            dsetdet = Nothing
        End If
' Both a normal finish and every early GoTo FIM reset the progress display, restore the cursor and
' unload the form.
FIM:
        Call CR_sResetProgresso()
        Me.Refresh()
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        VB6Methods.Unload6(Me)
        Exit Sub
TrataErro:
        MessageBox.Show(Err.Description, "Aviso teste erro - cmdGera")
        ' Error 32755 leaves without unloading the form or resetting progress.
        If Err.Number = 32755 Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        Else
            ' CR_TrataErros returns the user's choice: Retry re-executes the failing statement,
            ' Ignore continues after it, and anything else goes to FIM.
            nB = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Decomposição Benefício")

            Select Case nB
                Case MsgBoxResult.Retry
                    Resume
                Case MsgBoxResult.Ignore
                    Resume Next
            End Select

            Resume FIM
        End If

    End Sub

End Class
