''' <summary>Benefícios Individuais › Opção Individual, opened as a user does: company 001,
''' the menu, a person typed in the selector.</summary>
Public Class OpcaoIndividualTests
    Implements IDisposable

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("opcaoindividual.sql")
        UltimasMensagens()
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Opcoes(False, True, True)
        Ui(Sub()
               EscolheEmpresa("001")
               Telas.MDIBenef.mnuIndOpc(0).PerformClick()
           End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               HSIS.CustomID = ""
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
               ' the module's default options again
               HSIS.BDConexao.Execute("DELETE FROM SIS_OPCAO_MODULO WHERE opmNroModulo = 2")
               oOpcMgr.CR_Inicializa()
               B_sCarregaOpcoes()
           End Sub)
    End Sub

    ''' <summary>The module options through the Opções dialog (option 2 is inverted: checked = no history).</summary>
    Private Shared Sub Opcoes(ByVal porCargo As Boolean, ByVal editaPontos As Boolean, ByVal geraHistorico As Boolean)
        CROpcMgr80.CRGerenciadorOpcoes.EscolhaAutomatica = Function(d, a) New Boolean() {porCargo, editaPontos, Not geraHistorico}
        Try
            Ui(Sub() Telas.MDIBenef.mnuOpcoes.PerformClick())
        Finally
            CROpcMgr80.CRGerenciadorOpcoes.EscolhaAutomatica = Nothing
        End Try
    End Sub

    Private Shared ReadOnly Property Tela As f77BenefOpcaoIndivid
        Get
            Return Telas.f77BenefOpcaoIndivid
        End Get
    End Property

    ''' <summary>The person typed in the selector.</summary>
    Private Shared Sub Seleciona(ByVal matricula As String)
        Ui(Sub() Tela.CRMATR1.CR_Busca(matricula))
    End Sub

    Private Shared Function Linha(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal r As Integer) As String
        Return String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.get_TextMatrix(r, c)))
    End Function

    ''' <summary>The collaborator's beneficiaries (relation from TIPO_DEPEND) and points total / used / balance.</summary>
    <Fact>
    Public Sub Seleciona_MostraBeneficiariosEPontos()
        Seleciona("1701")
        Dim r As String() = Ui(Function() New String() {Linha(Tela.grDepend, 1), Linha(Tela.grDepend, 2), Linha(Tela.grDepend, 3),
                                                         Tela.lblPtsTot.Caption & "/" & Tela.lblPtsUsados.Caption & "/" & Tela.lblPtsSaldo.Caption})
        Assert.Equal({"0|Rita Souza Campos|1|Titular|Colaborador", "1|Paulo Campos|2|Dependente|Cônjuge",
                      "2|Davi Campos|2|Dependente|Filho(a)", "100/20/80"}, r)
        Seleciona("1702")
        Assert.Equal("50/20/30", Ui(Function() Tela.lblPtsTot.Caption & "/" & Tela.lblPtsUsados.Caption & "/" & Tela.lblPtsSaldo.Caption))
        Assert.Equal("", UltimasMensagens())
    End Sub

    ''' <summary>"..." and SALVA set the person's total points (a wrong number gets the code's message).</summary>
    <Fact>
    Public Sub Pontos_GravaOTotalDaPessoa()
        Seleciona("1701")
        Ui(Sub()
               Tela.cmdPontosCadastro.PerformClick()
               Tela.txNroPtsCad.Text = "-3"
               Tela.CRTBAR1.CR_ClicaBotao(6)
           End Sub)
        Assert.Equal("Número de pontos inválido.", UltimasMensagens())
        Ui(Sub()
               Tela.txNroPtsCad.Text = "120"
               Tela.CRTBAR1.CR_ClicaBotao(6)
           End Sub)
        Assert.Equal("120/20/100", Ui(Function() Tela.lblPtsTot.Caption & "/" & Tela.lblPtsUsados.Caption & "/" & Tela.lblPtsSaldo.Caption))
        Seleciona("1702")
        Ui(Sub()
               Tela.cmdPontosCadastro.PerformClick()
               Tela.txNroPtsCad.Text = ""
               Tela.CRTBAR1.CR_ClicaBotao(6)
           End Sub)
        Assert.Equal("1701=120 1702=0", Valor("SELECT GROUP_CONCAT(CONCAT(pffCodPessoa, '=', pffNroPontosBenef) ORDER BY pffCodPessoa SEPARATOR ' ') AS V FROM PESSOA_FIS_FUNC WHERE pffCodPessoa IN (1701, 1702)"))
        Assert.Equal("", UltimasMensagens())
    End Sub

    ''' <summary>The pick-lists choose the row whose first column is codigo.</summary>
    Private Shared Sub Escolhe(ByVal codigo As String)
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = codigo)
    End Sub

    ''' <summary>Clicks the beneficiary's row and "Benefícios Contratados" (modal).</summary>
    Private Shared Function AbreContratados(ByVal linha As Integer) As f77BenefOpcaoIndivEdita
        Ui(Sub() Tela.grDepend.ClicaCelula(linha, 0))
        Return Abre(Of f77BenefOpcaoIndivEdita)(Sub() Tela.cmdListaBenefs.PerformClick())
    End Function

    ''' <summary>The shown form of that type (one being closed may still be listed), on the UI thread. A modal one
    ''' is disposed once its Show returns.</summary>
    Private Shared Function Visivel(Of F As Form)() As F
        Return Application.OpenForms.OfType(Of F)().FirstOrDefault(Function(x) x.Visible)
    End Function

    ''' <summary>Runs what asks for the history date and answers it.</summary>
    Private Shared Sub ComHistorico(ByVal acao As Action, ByVal data As String)
        UiInicia(acao)
        Espera(Function() Visivel(Of f76BenefGeraHistorico)() IsNot Nothing)
        Dim h As f76BenefGeraHistorico = Ui(Function() Visivel(Of f76BenefGeraHistorico)())
        Ui(Sub()
               h.txeDtOcorr.Text = data
               h.cmdOK.PerformClick()
           End Sub)
        Espera(Function() h.IsDisposed)
    End Sub

    Private Shared Function Opcoes(ByVal pessoa As Integer) As String
        Return CStr(Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario, bopEnquadramento) ORDER BY bopNroDependente, bopCodBeneficio, bopCodPlano SEPARATOR ', ') AS V FROM BNF_OPCAO_PESSOA WHERE bopCodPessoa = " & pessoa))
    End Function

    Private Shared Function Historico(ByVal pessoa As Integer, ByVal desde As String) As String
        Return CStr(Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bhiNroBeneficiario, bhiDataOcorrencia, bhiTipoOcorrencia, bhiCodBeneficio, bhiCodPlano, bhiNroFaixaEsp, bhiNroPtsUsados, bhiNroFaixa) ORDER BY bhiDataOcorrencia, bhiNroBeneficiario SEPARATOR ', ') AS V FROM BNF_HIST_INDIV WHERE bhiCodPessoa = " & pessoa & " AND bhiDataOcorrencia >= '" & desde & "'"))
    End Function

    ''' <summary>A dependant's benefit is included, its band changed and then removed; each step asks for the
    ''' history date and writes a history row with the band's points (negative on removal).</summary>
    <Fact>
    Public Sub BeneficiosContratados_IncluiAlteraEExcluiComHistorico()
        Seleciona("1701")
        Dim e As f77BenefOpcaoIndivEdita = AbreContratados(3)
        Ui(Sub()
               e.CRTBAR1.CR_ClicaBotao(3)
               Escolhe("17AM") : e.cmdPlst(0).PerformClick()
               Escolhe("ENF") : e.cmdPlst(1).PerformClick()
               e.chkEnquadramento.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
           End Sub)
        ComHistorico(Sub() e.CRTBAR1.CR_ClicaBotao(6), "15/07/2024")
        Assert.Equal("0 17AM ENF 2 1 1, 1 17AM ENF 2 2 0, 2 17AM ENF 1 2 1", Opcoes(1701))
        Assert.Equal("17AM|Assistência Médica 17|ENF|Enfermaria 17|1|Não|", Ui(Function() Linha(e.grBnfDep, 1)))
        Ui(Sub()
               e.grBnfDep.ClicaCelula(1, 0)
               e.cbFaixa.ListIndex = 1
           End Sub)
        ComHistorico(Sub() e.CRTBAR1.CR_ClicaBotao(6), "01/08/2024")
        ' the history dialog closed from its title bar cancels the removal
        Dim antes As String = Opcoes(1701)
        Dim h As f76BenefGeraHistorico = Abre(Of f76BenefGeraHistorico)(Sub()
                                                                             e.grBnfDep.ClicaCelula(1, 0)
                                                                             e.CRTBAR1.CR_ClicaBotao(5)
                                                                         End Sub)
        Ui(Sub() h.Close())
        Espera(Function() h.IsDisposed)
        Assert.Equal(antes, Opcoes(1701))
        ComHistorico(Sub()
                         e.grBnfDep.ClicaCelula(1, 0)
                         e.CRTBAR1.CR_ClicaBotao(5)
                     End Sub, "31/08/2024")
        Assert.Equal("0 17AM ENF 2 1 1, 1 17AM ENF 2 2 0", Opcoes(1701))
        Assert.Equal("2 2024-07-15 0 17AM ENF 1 4 Faixa 1-Valor: 80,00000, 2 2024-08-01 1 17AM ENF 2 5 Faixa 2 Valor: 90,00000, " &
                     "2 2024-08-31 2 17AM ENF 2 -5 Faixa 2 Valor: 90,00000", Historico(1701, "2024-07-01"))
        Assert.Equal("Confirma a exclusão? | Confirma a exclusão?", UltimasMensagens())
    End Sub

    ''' <summary>Opens a modal screen with what acao does and returns it once shown.</summary>
    Private Shared Function Abre(Of F As Form)(ByVal acao As Action) As F
        UiInicia(acao)
        Espera(Function() Visivel(Of F)() IsNot Nothing)
        Return Ui(Function() Visivel(Of F)())
    End Function

    ''' <summary>The holder's history: an occurrence is included (the empty date gets the code's message), one
    ''' edited and one removed; back on the main screen the points used are read again.</summary>
    <Fact>
    Public Sub Historico_IncluiAlteraEExcluiOcorrencias()
        Seleciona("1701")
        Ui(Sub() Tela.grDepend.ClicaCelula(1, 0))
        Dim h As f77BenefHistorico = Abre(Of f77BenefHistorico)(Sub() Tela.cmdHistorico.PerformClick())
        Assert.Equal("01/03/2024|Alteração|17AM|Assistência Médica 17|ENF|Enfermaria 17|Faixa 2-Valor: 250,00000|100|5|",
                     Ui(Function() Linha(h.grHist, 1)))
        Dim ed As f77BenefHistIndivEdita = Abre(Of f77BenefHistIndivEdita)(Sub() h.CRTBAR1.CR_ClicaBotao(3))
        Ui(Sub()
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.txeDtOcorr.Text = "20/09/2024"
               ed.optTipo(1).Value = True
               Escolhe("17AM") : ed.cmdPlst(0).PerformClick()
               Escolhe("APT") : ed.cmdPlst(1).PerformClick()
               ed.cbFaixa.ListIndex = 1
               ed.txPtsUsados.Text = "25"
               ed.txObserv.Text = "Troca de plano"
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.CRTBAR1.CR_ClicaBotao(1)
           End Sub)
        Espera(Function() ed.IsDisposed)
        ed = Abre(Of f77BenefHistIndivEdita)(Sub()
                                                 h.grHist.ClicaCelula(1, 0)
                                                 h.CRTBAR1.CR_ClicaBotao(4)
                                             End Sub)
        Ui(Sub()
               ed.txPtsUsados.Text = "30"
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.CRTBAR1.CR_ClicaBotao(1)
           End Sub)
        Espera(Function() ed.IsDisposed)
        Ui(Sub()
               h.grHist.ClicaCelula(2, 0)
               h.CRTBAR1.CR_ClicaBotao(5)
               h.CRTBAR1.CR_ClicaBotao(1)
           End Sub)
        Espera(Function() h.IsDisposed)
        Assert.Equal("0 2024-01-10 0 17AM ENF 1 10 Faixa 1-Valor: 150,00000, 1 2024-01-10 0 17AM ENF 0 5 Automática, " &
                     "0 2024-09-20 1 17AM APT 1 30 Faixa 1-Valor: 300,00000", Historico(1701, "2024-01-01"))
        Assert.Equal("Troca de plano 100", Valor("SELECT CONCAT_WS(' ', bhiObservacao, bhiNroPontos) AS V FROM BNF_HIST_INDIV WHERE bhiCodPessoa = 1701 AND bhiCodPlano = 'APT'"))
        Assert.Equal("100/45/55", Ui(Function() Tela.lblPtsTot.Caption & "/" & Tela.lblPtsUsados.Caption & "/" & Tela.lblPtsSaldo.Caption))
        Assert.Equal("Data inválida ou não informada. | Confirma a exclusão?", UltimasMensagens())
    End Sub

    ''' <summary>An exclusion keeps its points used negative when it is edited and saved again.</summary>
    <Fact>
    Public Sub Historico_ExclusaoEditadaMantemOSinal()
        Ui(Sub() HSIS.BDConexao.Execute("INSERT INTO BNF_HIST_INDIV (bhiCodPessoa, bhiNroBeneficiario, bhiDataOcorrencia, bhiTipoOcorrencia, bhiCodBeneficio," &
            " bhiCodPlano, bhiNroFaixa, bhiNroPontos, bhiObservacao, bhiNroPtsUsados, bhiDenomBenef, bhiDenomPlano, bhiNroFaixaEsp, bhiTipoBeneficiario," &
            " bhiEnquadramento) VALUES (1702, 0, '2024-06-01', 2, '17VA', 'CAR', 'Faixa 1-Valor: 400,00000', 50, '', -20, 'Vale Alimentação 17', 'Cartão 17', 1, '1', 1)"))
        Seleciona("1702")
        Ui(Sub() Tela.grDepend.ClicaCelula(1, 0))
        Dim h As f77BenefHistorico = Abre(Of f77BenefHistorico)(Sub() Tela.cmdHistorico.PerformClick())
        Dim ed As f77BenefHistIndivEdita = Abre(Of f77BenefHistIndivEdita)(Sub()
                                                                               h.grHist.ClicaCelula(1, 0)
                                                                               h.CRTBAR1.CR_ClicaBotao(4)
                                                                           End Sub)
        Assert.Equal("20", Ui(Function() ed.txPtsUsados.Text))
        Ui(Sub()
               ed.txObserv.Text = "Saiu"
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.CRTBAR1.CR_ClicaBotao(1)
           End Sub)
        Espera(Function() ed.IsDisposed)
        Assert.Equal("Saiu -20", Valor("SELECT CONCAT_WS(' ', bhiObservacao, bhiNroPtsUsados) AS V FROM BNF_HIST_INDIV WHERE bhiCodPessoa = 1702 AND bhiTipoOcorrencia = 2"))
    End Sub

    Private Shared Function Arvore(ByVal p As f77BenefProgramacao) As String
        Return Ui(Function() String.Join("|", Enumerable.Range(1, p.TVProg.Nodes.Count).Select(Function(i) p.TVProg.Nodes(i).Text)))
    End Function

    Private Shared Function Programadas() As String
        Return CStr(Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', apbCompetVigencia, apbNroDependente, apbTipoRegistro, apbCodBeneficio, apbCodPlano, apbNroFaixa, apbCodBenefProp, apbCodPlanoProp, apbNroFaixaProp, apbNroPtsUsados, apbOperacao, apbExecutado, apbEnquadramento) ORDER BY apbCompetVigencia, apbNroDependente SEPARATOR ', ') AS V FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa = 1701"))
    End Function

    ''' <summary>A click on a node of the schedule tree: the node click first runs INCLUI, which opens the edit
    ''' screen; the user leaves it (SAI) and the node stays selected for EXCLUI.</summary>
    Private Shared Sub ClicaNo(ByVal p As f77BenefProgramacao, ByVal chave As String)
        Dim ed As f77BenefProgramacaoEdita = Abre(Of f77BenefProgramacaoEdita)(Sub() p.TVProg.ClicaNo(p.TVProg.Nodes(chave)))
        Ui(Sub() ed.CRTBAR1.CR_ClicaBotao(1))
        Espera(Function() ed.IsDisposed AndAlso p.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crBotaoExcluir))
    End Sub

    ''' <summary>The collaborator's schedule: the son's inclusion, the holder's change of band and the wife's
    ''' removal (both chosen in the list of contracted benefits) are scheduled for 2025/03, then the holder's is
    ''' deleted. An invalid competence and a proposal equal to the current benefit get the code's messages.</summary>
    <Fact>
    Public Sub Programacao_IncluiEExcluiAlteracoes()
        Seleciona("1701")
        Dim p As f77BenefProgramacao = Abre(Of f77BenefProgramacao)(Sub() Tela.cmdProgramacao.PerformClick())
        Assert.Equal("Alterações Programadas|Vigência: 2024/06|2 - Dep 2 - Davi Campos|Inclui |Benefício: 17AM-Assistência Médica 17|" &
                     "Plano: ENF - Enfermaria 17|Faixa: Faixa: 1-Valor: 80,00000|Vigência: 2025/02|2 - Dep 1 - Paulo Campos|Altera |" &
                     "Benefício: 17AM-Assistência Médica 17|Plano: APT - Apartamento 17|Faixa: Faixa: 1-Valor: 120,00000", Arvore(p))
        Dim ed As f77BenefProgramacaoEdita = Abre(Of f77BenefProgramacaoEdita)(Sub() p.CRTBAR1.CR_ClicaBotao(3))
        Ui(Sub()
               ed.cbBeneficiario.ListIndex = 2
               ed.optOperacao(1).Value = True
               Escolhe("17AM") : ed.cmdPlst(0).PerformClick()
               Escolhe("APT") : ed.cmdPlst(1).PerformClick()
               ed.txeDtIniVigencia.Text = "2025/13"
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.txeDtIniVigencia.Text = "2025/03"
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.cbBeneficiario.ListIndex = 0
               ed.optOperacao(0).Value = True
           End Sub)
        Dim l As f77BenefListaContratados = Abre(Of f77BenefListaContratados)(Sub() ed.cmdLista.PerformClick())
        Assert.Equal("17AM|Assistência Médica 17|ENF|Enfermaria 17|2|250,00|Não", Ui(Function() Linha(l.grBnfDep, 1)))
        Ui(Sub() l.grBnfDep.ClicaCelula(1, 0, True))
        Espera(Function() l.IsDisposed AndAlso ed.cbFaixa.ListCount = 2)
        Ui(Sub()
               ed.cbFaixa.ListIndex = 1
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.cbFaixa.ListIndex = 0
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.cbBeneficiario.ListIndex = 1
               ed.optOperacao(2).Value = True
           End Sub)
        ' the wife's benefit (automatic placement) is removed: the points of her band go with it
        l = Abre(Of f77BenefListaContratados)(Sub() ed.cmdLista.PerformClick())
        Ui(Sub() l.grBnfDep.ClicaCelula(1, 0, True))
        Espera(Function() l.IsDisposed AndAlso ed.chkEnqOrig.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked)
        Ui(Sub()
               ed.CRTBAR1.CR_ClicaBotao(6)
               ed.CRTBAR1.CR_ClicaBotao(1)
           End Sub)
        ' the tree is read again (29 nodes) once the edit screen is closed
        Espera(Function() ed.IsDisposed AndAlso p.TVProg.Nodes.Count = 29)
        Assert.Equal("202406 2 1 17AM ENF 1   0 4 1 1 1, 202502 1 0 17AM ENF 2 17AM APT 1 8 0 0 1, " &
                     "202503 0 0 17AM ENF 2 17AM ENF 1 10 0 0 1, 202503 1 0 17AM ENF 2   0 5 2 0 0, 202503 2 1 17AM APT 1   0 8 1 0 1", Programadas())
        Assert.Equal("Vigência: 2025/03|1 - Colaborador|Altera |Benefício: 17AM-Assistência Médica 17|Plano: ENF - Enfermaria 17|" &
                     "Faixa: Faixa: 1-Valor: 150,00000", Ui(Function() String.Join("|", {"VIG202503", "D2025030", "OP202503002", "B202503OP20250300217AM",
                     "B202503OP20250300217AMENF", "B202503OP20250300217AMENF1"}.Select(Function(k) p.TVProg.Nodes(k).Text))))
        ClicaNo(p, "D2025030")
        Ui(Sub() p.CRTBAR1.CR_ClicaBotao(5))
        Assert.Equal("202406 2 1 17AM ENF 1   0 4 1 1 1, 202502 1 0 17AM ENF 2 17AM APT 1 8 0 0 1, 202503 1 0 17AM ENF 2   0 5 2 0 0, " &
                     "202503 2 1 17AM APT 1   0 8 1 0 1", Programadas())
        Assert.Equal("Competência inválida. | O benefício, plano e faixa propostos são iguais aos atuais. | Confirma a exclusão?", UltimasMensagens())
    End Sub

    Private Shared Function Relatorio() As String
        Return IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
    End Function

    ''' <summary>"Beneficiários por Benefício" of the company for 17AM on 01/09/2024 rebuilds BENEF_COLAB (bands
    ''' fixed on the option or found by age) and hands the report its selection; the history report of the selected
    ''' collaborator gets the period and benefit. Dates the code checks get its messages.</summary>
    <Fact>
    Public Sub Imprime_BeneficiariosEHistorico()
        Seleciona("1701")
        Ui(Sub() Tela.CRTBAR1.CR_ClicaBotao(9))
        Dim imp As f77BenefOpcaoIndivImp = Ui(Function() Aberta(Of f77BenefOpcaoIndivImp)())
        Ui(Sub()
               imp.CRTBAR1.CR_ClicaBotao(9)
               imp.lstBenef.Selected(1) = True
               imp.txeDtVerif.Text = "01/09/2024"
               imp.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Assert.Equal("1 1701 0 41 2 1 Rita Souza Campos, 2 1701 1 44 2 1 Paulo Campos, 2 1702 1 16 1 1 Lia Reis Lima",
                     Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bncColDep, bncCodPessoa, bncNroDepend, bncIdade, bncFaixa, bncSit, bncNomeBeneficiario) ORDER BY bncColDep, bncCodPessoa SEPARATOR ', ') AS V FROM BENEF_COLAB WHERE bncCodEmpresa = '001' AND bncCodBeneficio = '17AM'"))
        Dim r As String = Relatorio()
        Assert.Contains("rbclbe.rpt", r)
        Assert.Contains("Fórmula de seleção: {BENEF_COLAB.bncCodEmpresa} = '001' AND {LOTACAO.lotCodEmpresa} in ['', '001']", r)
        Assert.Contains("Fórmula 1: DtCompet= '01/09/2024'", r)
        Ui(Sub()
               imp.opRel(2).Value = True
               imp.opEmissao(2).Value = True
               imp.txeDataInicio.Text = "01/04/2024"
               imp.txeDataFinal.Text = "31/03/2024"
               imp.CRTBAR1.CR_ClicaBotao(9)
               imp.txeDataInicio.Text = "01/01/2024"
               imp.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        r = Relatorio()
        Assert.Contains("rbhsbn.rpt", r)
        Assert.Contains("Fórmula de seleção: {MATRICULA_EXTERNA.mteCodEmpresa} = '001' and {MATRICULA_EXTERNA.mteCandidato} = 0 AND " &
                        "{BNF_HIST_INDIV.bhiDataOcorrencia} in Date(2024,1,1)  to  Date(2024,3,31) AND {MATRICULA_EXTERNA.mteCodPessoa} = 1701 AND " &
                        "({BNF_HIST_INDIV.bhiCodBeneficio} = '17AM')" & Environment.NewLine, r)
        Assert.Equal("Data inválida ou não informada. | A data final é anterior à data inicial.", UltimasMensagens())
    End Sub

    ''' <summary>For a branch and a lotação: only their people go to BENEF_COLAB (every benefit when none is
    ''' picked); the lotação must be chosen when asked for.</summary>
    <Fact>
    Public Sub Imprime_PorFilialELotacao()
        Ui(Sub() Tela.CRTBAR1.CR_ClicaBotao(9))
        Dim imp As f77BenefOpcaoIndivImp = Ui(Function() Aberta(Of f77BenefOpcaoIndivImp)())
        Ui(Sub()
               imp.opRel(1).Value = True
               imp.opEmissao(1).Value = True
               imp.cbFilial.ListIndex = 1
               imp.chkLotacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
               imp.txeDtVerif.Text = "01/09/2024"
               imp.CRTBAR1.CR_ClicaBotao(9)
               Escolhe("02") : imp.cmdPlst(0).PerformClick()
               imp.chkQbrLotBenCl.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
               imp.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Assert.Equal("1 1702 0 17VA 49 1 1, 2 1702 1 17AM 16 1 1",
                     Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bncColDep, bncCodPessoa, bncNroDepend, bncCodBeneficio, bncIdade, bncFaixa, bncSit) ORDER BY bncColDep, bncCodPessoa SEPARATOR ', ') AS V FROM BENEF_COLAB WHERE bncCodEmpresa = '001'"))
        Dim r As String = Relatorio()
        Assert.Contains("rbbecl.rpt", r)
        Assert.Contains("Fórmula 2: QbrLot= 1", r)
        ' another branch drops the chosen lotação: checked again, it must be picked again
        Ui(Sub()
               imp.cbFilial.ListIndex = 0
               imp.chkLotacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
               imp.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Assert.Equal("Lotação não informada. | Lotação não informada.", UltimasMensagens())
    End Sub

    ''' <summary>A dismissed person: the selector asks whether to go on (No clears it, Yes shows the beneficiaries)
    ''' and the schedule is refused.</summary>
    <Fact>
    Public Sub Demitido_PerguntaERecusaProgramacao()
        Respostas.Enqueue(MsgBoxResult.No)
        Seleciona("1703")
        Assert.Equal("0", Ui(Function() Tela.grDepend.get_TextMatrix(1, 1) & Tela.CRMATR1.CR_oCodPessoa))
        Seleciona("1703")
        Ui(Sub() Tela.cmdProgramacao.PerformClick())
        Assert.Equal("Sara Dias Moura", Ui(Function() Tela.grDepend.get_TextMatrix(1, 1)))
        Assert.Empty(Ui(Function() Application.OpenForms.OfType(Of f77BenefProgramacao)().ToList()))
        Assert.Equal("A pessoa está demitida. Deseja continuar? | A pessoa está demitida. Deseja continuar? | Colaborador Demitido!", UltimasMensagens())
    End Sub

    ''' <summary>The schedule refuses a benefit and plan the chosen beneficiary already holds (the wife's ENF, not
    ''' the son's, whatever row the main screen has), and does not delete a schedule already executed.</summary>
    <Fact>
    Public Sub Programacao_Recusas()
        Seleciona("1701")
        Ui(Sub() Tela.grDepend.ClicaCelula(1, 0))
        Dim p As f77BenefProgramacao = Abre(Of f77BenefProgramacao)(Sub() Tela.cmdProgramacao.PerformClick())
        Dim ed As f77BenefProgramacaoEdita = Abre(Of f77BenefProgramacaoEdita)(Sub() p.CRTBAR1.CR_ClicaBotao(3))
        Dim planos As String = Ui(Function()
                                      Dim r As String = ""
                                      For Each i As Short In {1, 2}
                                          ed.cbBeneficiario.ListIndex = i
                                          ed.optOperacao(1).Value = True
                                          Escolhe("17AM") : ed.cmdPlst(0).PerformClick()
                                          Escolhe("ENF") : ed.cmdPlst(1).PerformClick()
                                          r &= i & ":" & ed.txCodPlano.Text & ed.cbFaixa.ListCount & " "
                                      Next
                                      ed.CRTBAR1.CR_ClicaBotao(1)
                                      Return r
                                  End Function)
        Assert.Equal("1:0 2:ENF2 ", planos)
        Espera(Function() ed.IsDisposed)
        ClicaNo(p, "D2024062")
        Ui(Sub() p.CRTBAR1.CR_ClicaBotao(5))
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) AS V FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa = 1701")))
        Assert.Equal("A pessoa já possui este benefício e plano. | Confirma a exclusão? | Alteração programada já executada: não pode ser excluída.", UltimasMensagens())
    End Sub

    ''' <summary>A node's delete acts on its own band, also one of two digits.</summary>
    <Fact>
    Public Sub Programacao_ExcluiFaixaDeDoisDigitos()
        Ui(Sub() HSIS.BDConexao.Execute("INSERT INTO BNF_BENEF_ALTPROG (apbCodPessoa, apbNroDependente, apbTipoRegistro, apbCodBeneficio, apbCodPlano," &
            " apbNroFaixa, apbCodBenefProp, apbCodPlanoProp, apbNroFaixaProp, apbNroPtsUsados, apbCompetVigencia, apbOperacao, apbExecutado," &
            " apbEnquadramento) VALUES (1702, 0, 0, '17VA', 'CAR', 12, '', '', 0, 0, 202503, 2, 0, 1)"))
        Seleciona("1702")
        Dim p As f77BenefProgramacao = Abre(Of f77BenefProgramacao)(Sub() Tela.cmdProgramacao.PerformClick())
        ClicaNo(p, "D2025030")
        Ui(Sub() p.CRTBAR1.CR_ClicaBotao(5))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) AS V FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa = 1702")))
    End Sub

    ''' <summary>Option "benefits by position" refuses a benefit not linked to the person's position; with history
    ''' off the inclusion asks no date and writes no history. An inclusion without a plan gets the code's message.</summary>
    <Fact>
    Public Sub Contratados_OpcoesCargoEHistorico()
        Opcoes(True, True, False)
        Seleciona("1701")
        Dim e As f77BenefOpcaoIndivEdita = AbreContratados(1)
        Ui(Sub()
               e.CRTBAR1.CR_ClicaBotao(3)
               Escolhe("17AM") : e.cmdPlst(0).PerformClick()
               e.CRTBAR1.CR_ClicaBotao(6)
               e.CRTBAR1.CR_ClicaBotao(3)
               Escolhe("17VA") : e.cmdPlst(0).PerformClick()
               Escolhe("CAR") : e.cmdPlst(1).PerformClick()
               e.CRTBAR1.CR_ClicaBotao(6)
               e.CRTBAR1.CR_ClicaBotao(3)
               Escolhe("17AM") : e.cmdPlst(0).PerformClick()
               Escolhe("APT") : e.cmdPlst(1).PerformClick()
               e.CRTBAR1.CR_ClicaBotao(6)
           End Sub)
        Assert.Equal("0 17AM APT 1 1 0, 0 17AM ENF 2 1 1, 1 17AM ENF 2 2 0", Opcoes(1701))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) AS V FROM BNF_HIST_INDIV WHERE bhiCodPessoa = 1701 AND bhiCodPlano = 'APT'")))
        Assert.Equal("Plano não informado. | O benefício não está vinculado ao cargo da pessoa.", UltimasMensagens())
    End Sub

    ''' <summary>Customer CST0001 (benefit 015): the holder's identification is made from the contract and the next
    ''' number of CST_BNF_CONTROLE, the daughter's from the holder's with the first free degree; both are kept in
    ''' CST_BNF_PESSOA_DOC; a typed identification of another contract is refused; removing the daughter's benefit
    ''' keeps her document with the exclusion date.</summary>
    <Fact>
    Public Sub Contratados_CST0001GeraIdentificacaoEDocumento()
        Ui(Sub() HSIS.CustomID = "CST0001")
        Seleciona("1702")
        Dim e As f77BenefOpcaoIndivEdita = AbreContratados(1)
        Ui(Sub()
               e.CRTBAR1.CR_ClicaBotao(3)
               Escolhe("015") : e.cmdPlst(0).PerformClick()
               Escolhe("U15") : e.cmdPlst(1).PerformClick()
               e.mskDtInclusao.Text = "01/10/2024"
           End Sub)
        Assert.Equal("015432100004200", Ui(Function() e.txIdentificacao.Text))
        ComHistorico(Sub() e.CRTBAR1.CR_ClicaBotao(6), "01/10/2024")
        Ui(Sub() e.CRTBAR1.CR_ClicaBotao(1))
        Espera(Function() e.IsDisposed)
        e = AbreContratados(2)
        Ui(Sub()
               e.CRTBAR1.CR_ClicaBotao(3)
               Escolhe("015") : e.cmdPlst(0).PerformClick()
               Escolhe("U15") : e.cmdPlst(1).PerformClick()
               e.mskDtInclusao.Text = "01/10/2024"
           End Sub)
        Dim gerada As String = Ui(Function() e.txIdentificacao.Text)
        Ui(Sub()
               e.txIdentificacao.Text = "015999900004220"
               e.CRTBAR1.CR_ClicaBotao(6)
               e.CRTBAR1.CR_ClicaBotao(3)
               Escolhe("015") : e.cmdPlst(0).PerformClick()
               Escolhe("U15") : e.cmdPlst(1).PerformClick()
               e.mskDtInclusao.Text = "01/10/2024"
           End Sub)
        ComHistorico(Sub() e.CRTBAR1.CR_ClicaBotao(6), "01/10/2024")
        ComHistorico(Sub()
                         e.grBnfDep.ClicaCelula(1, 0)
                         e.CRTBAR1.CR_ClicaBotao(5)
                     End Sub, "31/12/2024")
        Assert.Equal("015432100004220", gerada)
        Assert.Equal("0 U15 4321 000042 015432100004200 2024-10-01 -, 1 U15 4321 000042 015432100004220 2024-10-01 2024-12-31",
                     Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bpdNroDependente, bpdCodPlano, bpdNroContrato, bpdSeqIdentificacao, bpdIdentificacao, bpdDataInclusao, IFNULL(bpdDataExclusao, '-')) ORDER BY bpdNroDependente SEPARATOR ', ') AS V FROM CST_BNF_PESSOA_DOC WHERE bpdCodPessoa = 1702 AND bpdCodBeneficio = '015'"))
        Assert.Equal("0 015 U15 1 1 0, 0 17VA CAR 1 1 1, 1 17AM ENF 0 2 0", Opcoes(1702))
        Assert.Equal(42, CInt(Valor("SELECT bncNroControle AS V FROM CST_BNF_CONTROLE")))
        Assert.Equal("Nro. Contrato incompativel com Empresa/Tipo Contrato! | Confirma a exclusão?", UltimasMensagens())
    End Sub
End Class
