''' <summary>Benefícios Individuais › Programação Global, opened as a user does: company 001, the menu,
''' the benefit and plan from the pick-lists, the people from the selection tabs or the person selector.</summary>
Public Class ProgrGlobalTests
    Implements IDisposable

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("programacaoglobal.sql")
        UltimasMensagens()
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               EscolheEmpresa("001")
               Telas.MDIBenef.mnuIndOpc(2).PerformClick()
           End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
    End Sub

    Private Shared ReadOnly Property Tela As f77BenefProgrGlobal
        Get
            Return Telas.f77BenefProgrGlobal
        End Get
    End Property

    ''' <summary>The pick-list button indice chooses the row whose first column is codigo.</summary>
    Private Shared Sub Escolhe(ByVal indice As Integer, ByVal codigo As String)
        Ui(Sub() NaTelaEscolhe(indice, codigo))
    End Sub

    ''' <summary>The same, from code already running on the UI thread.</summary>
    Private Shared Sub NaTelaEscolhe(ByVal indice As Integer, ByVal codigo As String)
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = codigo)
        Tela.cmdPList(indice).PerformClick()
    End Sub

    ''' <summary>The item of the combo (or list) that starts with texto.</summary>
    Private Shared Function Item(ByVal lista As Object, ByVal texto As String) As Integer
        Return Enumerable.Range(0, lista.ListCount).First(Function(i) CStr(lista.List(i)).StartsWith(texto))
    End Function

    ''' <summary>Beneficiary type, benefit, plan (its first band chosen) and the competence.</summary>
    Private Shared Sub Propoe(ByVal tipo As String, ByVal beneficio As String, ByVal plano As String, ByVal competencia As String)
        Ui(Sub() Tela.cbTpBeneficiario.ListIndex = Item(Tela.cbTpBeneficiario, tipo & "-"))
        Escolhe(1, beneficio)
        Escolhe(2, plano)
        Ui(Sub() Tela.txeDtIniVigencia.Text = competencia)
    End Sub

    Private Shared Function Lista() As String
        Return Ui(Function() String.Join(" | ", Enumerable.Range(0, Tela.List1.ListCount).Select(Function(i) Tela.List1.List(i) & "=" & Tela.List1.ItemData(i))))
    End Function

    Private Shared Function Programadas() As String
        Return "" & Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', apbCodPessoa, apbNroDependente, apbTipoRegistro, apbCodBeneficio, apbCodPlano, apbNroFaixa," &
                          " apbNroPtsUsados, apbCompetVigencia, apbOperacao, apbExecutado, apbEnquadramento) ORDER BY apbCodPessoa, apbNroDependente SEPARATOR ', ') AS V" &
                          " FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa BETWEEN 1801 AND 1806")
    End Function

    ''' <summary>Processa Programação; when occurrences were logged, the summary f76Resumo opens (modal): its text is
    ''' returned after "Imprime" (no printer here) and "Sai".</summary>
    Private Shared Function Programa() As String
        Dim fim As Boolean, resumo As String = ""
        UiInicia(Sub()
                     Tela.cmdPrograma.PerformClick()
                     fim = True
                 End Sub)
        Espera(Function() fim OrElse If(Aberta(Of f76Resumo)()?.Visible, False))
        If Not fim Then
            Ui(Sub()
                   With Aberta(Of f76Resumo)()
                       resumo = .Caption & vbLf & .txMsg.Text
                       .cmdImprime.PerformClick()
                       .cmdOK.PerformClick()
                   End With
               End Sub)
            Espera(Function() fim)
        End If
        Return resumo
    End Function

    ''' <summary>The people of two unions, one of them left out by hand, get the inclusion of 18AM/ENF band 1 with
    ''' the band's 12 points from 2025/03; the one who has the benefit is logged (BGLnnnnn.LOG, shown in f76Resumo); a
    ''' second run schedules nothing twice.</summary>
    <Fact>
    Public Sub ProgramacaoColetiva_IncluiOBeneficioDosSelecionados()
        Propoe("1", "18AM", "ENF", "202503")
        Ui(Sub()
               Tela.lstSind.Selected(Item(Tela.lstSind, "S18A")) = True
               Tela.lstSind.Selected(Item(Tela.lstSind, "S18B")) = True
               Tela.cmdExecSelec.PerformClick()
               Tela.List1.Selected(Item(Tela.List1, "1805")) = False
           End Sub)
        Assert.Equal("1803 - Beatriz Moura Sá  -  (Ativo)=1803 | 1802 - Caio Teixeira Luz  -  (Aux.Doença)=1802 | " &
                     "1805 - Felipe Antunes Rey  -  (Ativo)=1805 | 1801 - Helena Prado Nunes  -  (Ativo)=1801", Lista())
        Assert.Equal("12/Número de pontos por Faixa de Valores/Programação Coletiva",
                     Ui(Function() Tela.txPtsUsados.Text & "/" & Tela.lblTitNroPontos.Caption & "/" & Tela.lblTipoTransferencia.Caption))
        Dim ocorrencias As String = "Ocorrências na Programação Global de Benefícios" & vbLf &
            "Ocorrências na Programação Global de Benefícios" & vbCrLf & "*----------------------------------------------------------" & vbCrLf
        Assert.Equal(ocorrencias & "Inclusão para Benefício já existente!(1802 - Caio Teixeira Luz  Benef.: 18AM  Plano: ENF Beneficiário: 0)" & vbCrLf, Programa())
        Assert.Equal("", UltimasMensagens())
        Assert.Equal("1801 0 1 18AM ENF 1 12 202503 1 0 1, 1803 0 1 18AM ENF 1 12 202503 1 0 1", Programadas())
        Assert.Contains("(1802 - Caio Teixeira Luz", IO.File.ReadAllText(Ui(Function() HSIS.DiretorioTemp & "BGL" & Format(HSIS.NroEstacao, "00000") & ".LOG")))

        Dim segunda As String = Programa()
        Assert.Equal("Não houve nenhuma programação (Inclusão ou Exclusão)!", UltimasMensagens())
        Assert.Equal(ocorrencias & "Inclusão de Benefício já Programada!(1803 - Beatriz Moura Sá  Benef.: 18AM  Plano: ENF Beneficiário: 0)" & vbCrLf &
                     "Inclusão para Benefício já existente!(1802 - Caio Teixeira Luz  Benef.: 18AM  Plano: ENF Beneficiário: 0)" & vbCrLf &
                     "Inclusão de Benefício já Programada!(1801 - Helena Prado Nunes  Benef.: 18AM  Plano: ENF Beneficiário: 0)" & vbCrLf, segunda)
    End Sub

    ''' <summary>For one person (the selector): the exclusion of 18AM/ENF for 1803's dependants is scheduled with the
    ''' dependants' band points negated; for 1801, whose dependants lack the benefit, the code's message stops it.</summary>
    <Fact>
    Public Sub ProgramacaoIndividual_ExcluiDosDependentes()
        Ui(Sub() Tela.optQuem(1).Value = True)
        Propoe("2", "18AM", "ENF", "202504")
        Ui(Sub()
               Tela.optOperacao(1).Value = True
               Tela.CRMATR1.CR_Busca("1803")
           End Sub)
        Assert.Equal("1803 - Beatriz Moura Sá  -  (Ativo)=1803/Programação Individual", Lista() & "/" & Ui(Function() Tela.lblTipoTransferencia.Caption))
        Assert.Equal("", Programa())
        Assert.Equal("", UltimasMensagens())
        Assert.Equal("1803 1 0 18AM ENF 1 -6 202504 2 0 1", Programadas())
        Ui(Sub() Tela.CRMATR1.CR_Busca("1801"))
        Programa()
        Assert.Equal("Exclusão para Benefício inexistente!", UltimasMensagens())
        Assert.Equal("1803 1 0 18AM ENF 1 -6 202504 2 0 1", Programadas())
    End Sub

    ''' <summary>The checks of Processa Programação, in the code's order, and a plan with no bands for the type.</summary>
    <Fact>
    Public Sub Programa_CriticasDoFormulario()
        Ui(Sub() Tela.txeDtIniVigencia.Text = "202513")
        Programa()
        Assert.Equal("Competência inválida.", UltimasMensagens())
        Ui(Sub() Tela.txeDtIniVigencia.Text = "202503")
        Programa()
        Assert.Equal("Benefício não informado.", UltimasMensagens())
        Ui(Sub() Tela.cbTpBeneficiario.ListIndex = Item(Tela.cbTpBeneficiario, "1-"))
        Escolhe(1, "18AM")
        Programa()
        Assert.Equal("Plano não informado.", UltimasMensagens())
        Escolhe(2, "ENF")
        Programa()
        Assert.Equal("Nenhum Colaborador foi selecionado!", UltimasMensagens())
        Escolhe(2, "SEM")
        Assert.Equal("Plano não cadastrado para o benefício e tipo de beneficiário.", UltimasMensagens())
        Assert.Equal("//0", Ui(Function() Tela.txCodBenef.Text & "/" & Tela.txCodPlano.Text & "/" & Tela.cbFaixa.ListCount))
        Assert.Equal("", Programadas())
    End Sub

    ''' <summary>Where the points come from: 18VA counts its own 20 points, 18AM the chosen band's (12 or 16), never its
    ''' own 99 (PontosPorFaixa 0 is per band, as the benefit's edit screen saves it).</summary>
    <Fact>
    Public Sub Pontos_DoBeneficioOuDaFaixa()
        Propoe("1", "18VA", "CAR", "202503")
        Assert.Equal("20/Número de pontos por Benefício", Ui(Function() Tela.txPtsUsados.Text & "/" & Tela.lblTitNroPontos.Caption))
        Propoe("1", "18AM", "ENF", "202503")
        Ui(Sub() Tela.cbFaixa.ListIndex = 1)
        Assert.Equal("16/Número de pontos por Faixa de Valores/Faixa 2-Valor: 260,00000",
                     Ui(Function() Tela.txPtsUsados.Text & "/" & Tela.lblTitNroPontos.Caption & "/" & Tela.cbFaixa.Text))
    End Sub

    ''' <summary>The selection tabs: union list (enabled ones), person type alone or its whole grouping, GPS and contract
    ''' type from their pick-lists, branch, admission date, lotação and position, the order, "Inicializa" and an empty result.</summary>
    <Fact>
    Public Sub Selecao_FiltrosDasAbas()
        Dim seleciona = Function(acao As Action) As String
                            Ui(Sub()
                                   acao()
                                   Tela.cmdExecSelec.PerformClick()
                               End Sub)
                            Return Ui(Function() String.Join(" ", Enumerable.Range(0, Tela.List1.ListCount).Select(Function(i) Tela.List1.ItemData(i))))
                        End Function
        Assert.Equal("S18A - Sindicato dos Metalúrgicos|S18B - Sindicato dos Comerciários",
                     Ui(Function() String.Join("|", Enumerable.Range(0, Tela.lstSind.ListCount).Select(Function(i) Tela.lstSind.List(i)))))
        Assert.Equal("1803 1802 1801", seleciona(Sub() Tela.cbTpPes.ListIndex = Item(Tela.cbTpPes, "CLT-")))
        Assert.Equal("1802 1801", seleciona(Sub() Tela.chkTpPessoa.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked))
        Assert.Equal("1805", seleciona(Sub()
                                           Tela.cmdInicialFiltros.PerformClick()
                                           NaTelaEscolhe(3, "2208")
                                       End Sub))
        Assert.Equal("2208/Contribuinte individual", Ui(Function() Tela.txCodGPS.Text & "/" & Tela.lblGPS.Caption))
        Assert.Equal("1803 1805", seleciona(Sub()
                                                Tela.cmdInicialFiltros.PerformClick()
                                                NaTelaEscolhe(0, "TMP")
                                            End Sub))
        Assert.Equal("1002 1805", seleciona(Sub()
                                                Tela.cmdInicialFiltros.PerformClick()
                                                Tela.cbFilial.ListIndex = Item(Tela.cbFilial, "2 ")
                                            End Sub))
        Assert.Equal("1803 1805", seleciona(Sub()
                                                Tela.cmdInicialFiltros.PerformClick()
                                                Tela.txeDataAdmissao.Text = "01012023"
                                                Tela.cbCond.ListIndex = 1
                                            End Sub))
        Assert.Equal("1002 1802 1805", seleciona(Sub()
                                                     Tela.cmdInicialFiltros.PerformClick()
                                                     Tela.lstLotac.Selected(Item(Tela.lstLotac, "02 ")) = True
                                                     Tela.lstCargo.Selected(Item(Tela.lstCargo, "OPR01")) = True
                                                     Tela.opOrdem(1).Value = True
                                                 End Sub))
        Assert.Equal("", UltimasMensagens())
        Assert.Equal("", seleciona(Sub()
                                       Tela.cmdInicialFiltros.PerformClick()
                                       Tela.lstLotac.Selected(Item(Tela.lstLotac, "0101 ")) = True
                                       Tela.lstCargo.Selected(Item(Tela.lstCargo, "OPR01")) = True
                                   End Sub))
        Assert.Equal("Nenhum registro encontrado para a seleção.", UltimasMensagens())
    End Sub
End Class
