''' <summary>
''' "Decomposição do Benefício" of f77BenefCadGuiaNovo opens f77DecompBenefESocial, whose
''' "Geração Decomposição" writes FICHAFINANC_DETALHE_BENEF. Data: tests/data/decomposicao.sql (company 002, year 2012).
''' Worked by hand (pValor = the payroll's deduction under the benefit's rubric; employee share = band value less
''' the company's percent; the last beneficiary - the holder - takes pValor less the others' shares):
''' 1201 Feb 425.00: dependant 2 (6 y, ENF band 1: 80 - 25%) 60.00, dependant 1 (28 y, band 2: 150 - 20%) 120.00,
''' holder 425 - 180 = 245.00; March 430.00: 60.00, 120.00, 250.00 (dependant 3 is born after the period).
''' 1202 Feb 150.00: dependant 1 (APT band 1: 120 - 0%) 120.00, holder 150 - 120 = 30.00. 1203: no option.
''' </summary>
Public Class DecomposicaoTests
    Implements IDisposable

    ''' <summary>
    ''' These lines are already in the table for person 1201, at competences 2011/11 and 2012/01.
    ''' Runs without removal keep them, and they sort first in Linhas12AM because their competences
    ''' are the earliest.
    ''' </summary>
    Private Const Antigas As String = "1201/0/201111/501=66.66 SUP0; 1201/0/201201/501=77.77 SUPA; "

    ''' <summary>
    ''' Every test starts from a fresh decomposicao.sql load.
    ''' </summary>
    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("decomposicao.sql")
        Ui(Sub()
               With Telas.MDIBenef.cbEmpresa
                   ' Picks company 002 by the "002" prefix of the combo text. ListIndex is
                   ' assigned only when it differs from the current index.
                   For i As Integer = 0 To .ListCount - 1
                       If .List(i).StartsWith("002") AndAlso .ListIndex <> i Then .ListIndex = i
                   Next
               End With
           End Sub)
        ' The result is discarded so that messages raised during setup stay out of the tests'
        ' assertions.
        UltimasMensagens()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               ' Unloads only the decomposition screen and the benefit guide. ToList takes a
               ' snapshot before forms are unloaded.
               For Each f As Form In Application.OpenForms.OfType(Of f77DecompBenefESocial).Cast(Of Form).Concat(
                                     Application.OpenForms.OfType(Of f77BenefCadGuiaNovo)).ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
    End Sub

    ''' <summary>Cadastros › Benefícios Flexíveis, the benefit's node, tab "Histórico/Composição Valores",
    ''' "Decomposição do Benefício".</summary>
    Private Function Abre(ByVal codBenef As String) As f77DecompBenefESocial
        ' The whole navigation runs inside one Ui call. The result is Nothing when the
        ' decomposition screen refuses to open, as MensagensDaCritica expects for 12TB.
        Return Ui(Function()
                      Telas.MDIBenef.mnuCadOpc(0).PerformClick()
                      With Aberta(Of f77BenefCadGuiaNovo)()
                          .TVBenef.ClicaNo(.TVBenef.Nodes("B" & codBenef))
                          .SSTab1.Tab = 2
                          .cmdGeraBenef.PerformClick()
                      End With
                      Return Aberta(Of f77DecompBenefESocial)()
                  End Function)
    End Function

    ''' <summary>Types the year into "Ano-Base" as a user does (focus in, type, focus out).</summary>
    Private Sub Ano(ByVal f As f77DecompBenefESocial, ByVal ano As String)
        f.opSelPeriodo(0).Value = True
        f.txeAnoRef.Focus()
        f.txeAnoRef.Text = ano
        ' Moving focus off the year box to cmdGera is the step that ends the typing, as a user's
        ' tab-out would.
        f.cmdGera.Focus()
    End Sub

    Private Sub Competencias(ByVal f As f77DecompBenefESocial, ByVal inicial As String, ByVal final As String)
        ' opSelPeriodo(1) switches to a competence range. Values are typed as "yyyy/mm".
        f.opSelPeriodo(1).Value = True
        f.txeCompet(0).Focus()
        f.txeCompet(0).Text = inicial
        f.txeCompet(1).Focus()
        f.txeCompet(1).Text = final
        f.cmdGera.Focus()
    End Sub

    ''' <summary>Opens the screen for the benefit, sets it up, clicks "Geração Decomposição".</summary>
    Private Sub Gera(ByVal codBenef As String, ByVal prepara As Action(Of f77DecompBenefESocial))
        ' Abre gives Nothing when the screen did not open, so NotNull stops the test before
        ' prepara touches a missing form.
        Dim f As f77DecompBenefESocial = Abre(codBenef)
        Assert.NotNull(f)
        Ui(Sub()
               ' Setup and the click run in the same Ui call, so no other event runs between them.
               prepara(f)
               f.cmdGera.PerformClick()
           End Sub)
    End Sub

    ''' <summary>person/dependant/competence/rubric=value supplier of the decomposition lines that match.</summary>
    Private Function Linhas(ByVal filtro As String) As String
        ' Lines are ordered by competence, person, dependant and rubric, and the filter is
        ' appended to the SQL as given. Appending "" makes the result a String.
        Return Valor("SELECT GROUP_CONCAT(CONCAT(finCodPessoa, '/', finNroDependente, '/', finDataCompet, '/', finCodigoRubrica," &
                     " '=', finValorMonetario, ' ', finCodFornecedor) ORDER BY finDataCompet, finCodPessoa, finNroDependente," &
                     " finCodigoRubrica SEPARATOR '; ') AS V FROM FICHAFINANC_DETALHE_BENEF WHERE " & filtro) & ""
    End Function

    Private Function Linhas12AM() As String
        ' Keeps only 12AM lines whose identification type is 0; lines with any other type are left
        ' out of this view.
        Return Linhas("finCodBeneficio = '12AM' AND finCodigoIdentificacaoTipo = 0")
    End Function

    <Fact>
    Public Sub ReproduzCalcBeneficioPelaOpcaoIndividual()
        ' opAssIndBenef(0) takes the individual options as the source, and opFormaDecomposicao(0)
        ' reproduces the benefit calculation.
        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         f.opAssIndBenef(0).Value = True
                         f.opFormaDecomposicao(0).Value = True
                     End Sub)
        Assert.Equal("", UltimasMensagens())
        ' For 1201: February gives the holder 245.00 = 425 - (120 + 60), and March gives 250.00 =
        ' 430 - 180. The supplier follows the competence (SUPA, then SUPB). The Antigas lines
        ' stay.
        Assert.Equal(Antigas & "1201/0/201202/501=245.00 SUPA; 1201/1/201202/501=120.00 SUPA; 1201/2/201202/501=60.00 SUPA; " &
                     "1202/0/201202/501=30.00 SUPA; 1202/1/201202/501=120.00 SUPA; " &
                     "1201/0/201203/501=250.00 SUPB; 1201/1/201203/501=120.00 SUPB; 1201/2/201203/501=60.00 SUPB", Linhas12AM())
        ' Each beneficiary line carries its own CPF and birth date plus the holder's CPF. The
        ' holder is dependant 0 and so repeats their own CPF as the holder's.
        Assert.Equal("0:12112112100 1980-04-10 12112112100; 1:12112112201 1983-08-20 12112112100; 2:12112112302 2005-06-15 12112112100",
                     Valor("SELECT GROUP_CONCAT(CONCAT(finNroDependente, ':', finBenefCPF, ' ', finBenefDataNascimento, ' ', finBenefCPFTitular)" &
                           " ORDER BY finNroDependente SEPARATOR '; ') AS V FROM FICHAFINANC_DETALHE_BENEF WHERE finCodPessoa = 1201" &
                           " AND finDataCompet = 201202 AND finCodBeneficio = '12AM'"))
        ' other benefits' lines and the payroll calculation's lines stay; the screen closes when done
        Assert.Equal("1201/0/201202/509=11.11 OUTRO; 1202/0/201202/510=33.33 SUPA", Linhas("finCodBeneficio <> '12AM' OR finCodigoIdentificacaoTipo <> 0"))
        ' A successful run closes the decomposition screen.
        Assert.Null(Ui(Function() Aberta(Of f77DecompBenefESocial)()))
    End Sub

    ''' <summary>The default source is the granted-benefit history, the option only where there is none (1202).
    ''' 425 / 3 = 141.66 twice, the holder 141.68; in March dependant 2 is excluded: 430 / 2.</summary>
    <Fact>
    Public Sub RateioSimplesPeloHistorico()
        ' No source option is set here, so the default applies.
        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         f.opFormaDecomposicao(1).Value = True
                     End Sub)
        ' 425 / 3 = 141.666, cut to 141.66 for each dependant, and the holder takes 425 - 283.32 =
        ' 141.68. 1202 splits 150 / 2 = 75.00. In March, 430 / 2 = 215.00.
        Assert.Equal(Antigas & "1201/0/201202/501=141.68 SUPA; 1201/1/201202/501=141.66 SUPA; 1201/2/201202/501=141.66 SUPA; " &
                     "1202/0/201202/501=75.00 SUPA; 1202/1/201202/501=75.00 SUPA; " &
                     "1201/0/201203/501=215.00 SUPB; 1201/1/201203/501=215.00 SUPB", Linhas12AM())
    End Sub

    <Fact>
    Public Sub AtribuicaoDiretaAoTitular()
        ' opFormaDecomposicao(2) gives the whole deduction to the holder, so 1203 gets a line too
        ' even though he has no option.
        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         f.opFormaDecomposicao(2).Value = True
                     End Sub)
        Assert.Equal(Antigas & "1201/0/201202/501=425.00 SUPA; 1202/0/201202/501=150.00 SUPA; 1203/0/201202/501=100.00 SUPA; " &
                     "1201/0/201203/501=430.00 SUPB", Linhas12AM())
    End Sub

    ''' <summary>Removal of earlier decompositions paid in the period: the current benefit's own lines first,
    ''' then every benefit's, the payroll calculation's included. The line paid in 2011 stays.</summary>
    <Fact>
    Public Sub RemoveDecomposicoesAnteriores()
        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         ' The first run removes only the current benefit's earlier decompositions
                         ' (optProcCorrente).
                         f.chkRemoveDecomposicao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                         f.optProcCorrente.Value = True
                         f.opFormaDecomposicao(2).Value = True
                     End Sub)
        ' The removal is confirmed by a question before anything is deleted.
        Assert.Contains("Você confirma a remoção dos processo de decomposição anteriores ?", UltimasMensagens())
        ' The filter "1 = 1" lists every line. The 2012/01 Antigas line, paid within the period,
        ' is gone and the 2011/11 line stays. The 509 line of another benefit and the 510 line
        ' survive a current-benefit-only removal.
        Assert.Equal("1201/0/201111/501=66.66 SUP0; 1201/0/201202/501=425.00 SUPA; 1201/0/201202/509=11.11 OUTRO; " &
                     "1202/0/201202/501=150.00 SUPA; 1202/0/201202/510=33.33 SUPA; 1203/0/201202/501=100.00 SUPA; " &
                     "1201/0/201203/501=430.00 SUPB", Linhas("1 = 1"))

        ' Runs again on the same data, now removing every benefit's decompositions and all of the
        ' payroll calculation's lines.
        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         f.chkRemoveDecomposicao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                         f.optProcTodos.Value = True
                         f.chkRemoveDecompCalcFolha.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                         f.optFolhaTodos.Value = True
                         f.opFormaDecomposicao(2).Value = True
                     End Sub)
        ' Both the 509 and the 510 lines are now gone; only the 2011 line and the regenerated ones
        ' remain.
        Assert.Equal("1201/0/201111/501=66.66 SUP0; 1201/0/201202/501=425.00 SUPA; 1202/0/201202/501=150.00 SUPA; " &
                     "1203/0/201202/501=100.00 SUPA; 1201/0/201203/501=430.00 SUPB", Linhas("1 = 1"))
    End Sub

    ''' <summary>Competences select payrolls by payment date (2012/04: the March payroll only); one person (of
    ''' branch 2), one branch, and "only if the holder has the option" (1203 has none) narrow the run.</summary>
    <Fact>
    Public Sub FiltrosDaAbrangencia()
        ' Limits the view to 12AM type-0 lines paid from March 2012, which covers what the three
        ' runs can write.
        Const Pagas As String = "finCodBeneficio = '12AM' AND finCodigoIdentificacaoTipo = 0 AND finDataPagto >= '2012-03-01'"
        Gera("12AM", Sub(f)
                         Competencias(f, "2012/04", "2012/04")
                         f.opFormaDecomposicao(2).Value = True
                     End Sub)
        ' Only the March payroll was processed, so the February 999.99 line loaded with the data
        ' stays as it was.
        Assert.Equal("1201/0/201202/501=999.99 SUPA; 1201/0/201203/501=430.00 SUPB", Linhas(Pagas))

        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         ' Results pile up across the three runs. This one adds 1202's February
                         ' line, while the March line comes from the first run.
                         f.CRMATR1.CR_Busca("122")
                         f.opFormaDecomposicao(2).Value = True
                     End Sub)
        Assert.Equal("1201/0/201202/501=999.99 SUPA; 1202/0/201202/501=150.00 SUPA; 1201/0/201203/501=430.00 SUPB", Linhas(Pagas))

        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         ' Selects the first branch in lstDados(0). chkExistBenef then leaves out
                         ' 1203, and 1201's February 999.99 is replaced by 425.00.
                         f.lstDados(0).Selected(0) = True
                         f.opFormaDecomposicao(2).Value = True
                         f.chkExistBenef.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                     End Sub)
        Assert.Equal("1201/0/201202/501=425.00 SUPA; 1202/0/201202/501=150.00 SUPA; 1201/0/201203/501=430.00 SUPB", Linhas(Pagas))
    End Sub

    ''' <summary>Only the history: 1202, who has none, gets nothing. Only the options: in March dependant 2 is
    ''' still there (430 / 3 = 143.33 twice, the holder 143.34) and dependant 3, born in May, is not.</summary>
    <Fact>
    Public Sub OrigemDoAssinalamentoIndividual()
        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         ' opAssIndBenef(1) takes the granted-benefit history only.
                         f.opAssIndBenef(1).Value = True
                         f.opFormaDecomposicao(1).Value = True
                     End Sub)
        Assert.Equal(Antigas & "1201/0/201202/501=141.68 SUPA; 1201/1/201202/501=141.66 SUPA; 1201/2/201202/501=141.66 SUPA; " &
                     "1201/0/201203/501=215.00 SUPB; 1201/1/201203/501=215.00 SUPB", Linhas12AM())

        ' The second run rewrites the same competences from the other source option.
        Gera("12AM", Sub(f)
                         Ano(f, "2012")
                         f.opAssIndBenef(0).Value = True
                         f.opFormaDecomposicao(1).Value = True
                     End Sub)
        Assert.Equal(Antigas & "1201/0/201202/501=141.68 SUPA; 1201/1/201202/501=141.66 SUPA; 1201/2/201202/501=141.66 SUPA; " &
                     "1202/0/201202/501=75.00 SUPA; 1202/1/201202/501=75.00 SUPA; " &
                     "1201/0/201203/501=143.34 SUPB; 1201/1/201203/501=143.33 SUPB; 1201/2/201203/501=143.33 SUPB", Linhas12AM())
    End Sub

    ''' <summary>Table code %I12TEMPO: the company pays 1/2 of the band after 12 months of service (1201, 83 months),
    ''' 1/4 before (1202, 8 months). 1201 190.00: dependant 100 - 50 = 50.00, holder 140.00; 1202 260.00:
    ''' dependant 100 - 25 = 75.00, holder 185.00.</summary>
    <Fact>
    Public Sub ParteDaEmpresaPeloTempoDeServico()
        ' 12TS is split by benefit calculation from the options, with the company's share set by
        ' the %I12TEMPO table.
        Gera("12TS", Sub(f)
                         Ano(f, "2012")
                         f.opAssIndBenef(0).Value = True
                         f.opFormaDecomposicao(0).Value = True
                     End Sub)
        Assert.Equal("1201/0/201202/502=140.00 SUPT; 1201/1/201202/502=50.00 SUPT; 1202/0/201202/502=185.00 SUPT; 1202/1/201202/502=75.00 SUPT",
                     Linhas("finCodBeneficio = '12TS'"))
    End Sub

    <Fact>
    Public Sub MensagensDaCritica()
        ' 12TB's table code fails the check, so the screen is not opened and Abre returns Nothing.
        Assert.Null(Abre("12TB"))
        Assert.Equal("Código da Tabela de Faixas de Valores para apoio no cálculo do benefício não está preenchido de forma correta. Verifique!", UltimasMensagens())

        Dim f As f77DecompBenefESocial = Abre("12AM")
        ' Every Clica call works on the same open screen f. Settings from earlier calls stay, so
        ' each call moves on to the next check.
        Dim Clica = Function(prepara As Action) As String
                        Ui(Sub()
                               prepara()
                               f.cmdGera.PerformClick()
                           End Sub)
                        Return UltimasMensagens()
                    End Function
        ' An empty year is refused first.
        Assert.Equal("Valor não informado ou inválido.", Clica(Sub() Ano(f, "")))
        ' With a valid year, the missing form of decomposition is the next refusal.
        Assert.Equal("Seleciona a forma de decomposição dos valores de desconto dos benefícios!", Clica(Sub() Ano(f, "2012")))
        ' Month 13 is an invalid competence.
        Assert.Equal("Competência inválida.", Clica(Sub() Competencias(f, "2012/13", "2012/12")))
        ' A start competence later than the end competence is refused.
        Assert.Equal("A competência inicial é maior que a competência final.", Clica(Sub() Competencias(f, "2012/05", "2012/03")))
        ' Checking removal without choosing a scope is refused.
        Assert.Equal("Marque uma das opções de abrangência de remoção de decomposição!",
                     Clica(Sub() f.chkRemoveDecomposicao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked))
        ' Removing only the current benefit while removing all payroll lines counts as crossed
        ' scopes and is refused.
        Assert.Equal("Não é permitido marcar abrangências cruzadas!", Clica(Sub()
                                                                                f.optProcCorrente.Value = True
                                                                                f.chkRemoveDecompCalcFolha.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                                                                                f.optFolhaTodos.Value = True
                                                                            End Sub))
        ' Clears both removals and picks 2013, a year with no payroll, so the selection finds
        ' nothing.
        Assert.Equal("Nenhum registro encontrado para a seleção.", Clica(Sub()
                                                                              f.chkRemoveDecomposicao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                                                                              f.chkRemoveDecompCalcFolha.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                                                                              Ano(f, "2013")
                                                                              f.opFormaDecomposicao(2).Value = True
                                                                          End Sub))
        ' None of the refused runs wrote anything: the February 999.99 line is still there.
        Assert.Equal(Antigas & "1201/0/201202/501=999.99 SUPA", Linhas12AM())
    End Sub
End Class
