''' <summary>Benefícios Individuais › Alterações programadas, opened as a user does: company 001, the
''' menu, the competence typed, maybe a person in the selector; history on (module option).</summary>
Public Class AltProgramadasTests
    Implements IDisposable

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("altprogramadas.sql")
        UltimasMensagens()
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Opcoes(True)
        Ui(Sub()
               EscolheEmpresa("001")
               Telas.MDIBenef.mnuIndOpc(3).PerformClick()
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

    ''' <summary>The module's "gera histórico" option through the Opções dialog (option 2 is inverted).</summary>
    Private Shared Sub Opcoes(ByVal geraHistorico As Boolean)
        CROpcMgr80.CRGerenciadorOpcoes.EscolhaAutomatica = Function(d, a) New Boolean() {False, True, Not geraHistorico}
        Try
            Ui(Sub() Telas.MDIBenef.mnuOpcoes.PerformClick())
        Finally
            CROpcMgr80.CRGerenciadorOpcoes.EscolhaAutomatica = Nothing
        End Try
    End Sub

    Private Shared ReadOnly Property Tela As f77BenefAltProgramadas
        Get
            Return Telas.f77BenefAltProgramadas
        End Get
    End Property

    Private Shared Sub Competencia(ByVal competencia As String)
        Ui(Sub() Tela.txeDataCompet.Text = competencia)
    End Sub

    Private Shared Function Opcoes() As String
        Return "" & Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario)" &
                          " ORDER BY bopCodPessoa, bopNroDependente, bopCodBeneficio SEPARATOR ', ') AS V FROM BNF_OPCAO_PESSOA WHERE bopCodPessoa BETWEEN 1901 AND 1903")
    End Function

    Private Shared Function Historico() As String
        Return "" & Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bhiCodPessoa, bhiNroBeneficiario, bhiDataOcorrencia, bhiTipoOcorrencia, bhiCodBeneficio, bhiCodPlano," &
                          " bhiNroFaixa, bhiNroPontos, bhiNroPtsUsados, bhiDenomPlano, bhiNroFaixaEsp) ORDER BY bhiCodPessoa, bhiNroBeneficiario, bhiCodPlano SEPARATOR ', ') AS V" &
                          " FROM BNF_HIST_INDIV WHERE bhiCodPessoa BETWEEN 1901 AND 1903")
    End Function

    ''' <summary>Person, competence, operation and executed flag of the scheduled changes.</summary>
    Private Shared Function Programadas() As String
        Return "" & Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', apbCodPessoa, apbNroDependente, apbCompetVigencia, apbOperacao, apbExecutado)" &
                          " ORDER BY apbCompetVigencia, apbCodPessoa, apbNroDependente SEPARATOR ', ') AS V FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa BETWEEN 1901 AND 1903")
    End Function

    Private Const Inicio As String = "1901 1 19AM ENF 1 2, 1902 0 19AM ENF 2 1"

    ''' <summary>2025/03 for everyone: 1901 gets 19VA, his wife moves to APT (history: leaves ENF, joins APT), 1902 leaves 19AM; the history (date
    ''' 01/03/2025, band caption, the person's points) is written, and only 2025/03 is marked executed.</summary>
    <Fact>
    Public Sub Processa_TodosDaCompetencia()
        Competencia("202503")
        Assert.Equal("01/03/2025", Ui(Function() Tela.txeDtAlteracao.FormattedText))
        Ui(Sub() Tela.cmdProcessa.PerformClick())
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("1901 0 19VA CAR 1 1, 1901 1 19AM APT 1 2", Opcoes())
        Assert.Equal("1901 0 2025-03-01 0 19VA CAR Faixa: 1-Valor: 450,00000 100 20 Cartão 19 1, " &
                     "1901 1 2025-03-01 0 19AM APT Faixa: 1-Valor: 140,00000 100 8 Apartamento 19 1, " &
                     "1901 1 2025-03-01 2 19AM ENF Faixa: 1-Valor: 95,00000 100 0 Enfermaria 19 1, " &
                     "1902 0 2025-03-01 2 19AM ENF Faixa: 2-Valor: 290,00000 60 0 Enfermaria 19 2", Historico())
        Assert.Equal("1903 0 202401 1 1, 1902 0 202402 1 1, 1901 0 202503 1 1, 1901 1 202503 0 1, 1902 0 202503 2 1, 1902 0 202504 1 0", Programadas())
        Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) AS V FROM SIS_TRILHA_AUDITORIA WHERE traTexto = 'Processamento/Todos'")))
    End Sub

    ''' <summary>"Desfaz as Alterações" puts the options back as they were, deletes the history written on that date
    ''' and marks the changes pending again.</summary>
    <Fact>
    Public Sub Desfaz_VoltaAoQueEra()
        Competencia("202503")
        Ui(Sub() Tela.cmdProcessa.PerformClick())
        Ui(Sub() Tela.cmdDesfaz.PerformClick())
        Assert.Equal("Confirma a exclusão? | Confirma a exclusão?", UltimasMensagens())
        Assert.Equal(Inicio, Opcoes())
        Assert.Equal("", Historico())
        Assert.Equal("1903 0 202401 1 1, 1902 0 202402 1 1, 1901 0 202503 1 0, 1901 1 202503 0 0, 1902 0 202503 2 0, 1902 0 202504 1 0", Programadas())
    End Sub

    ''' <summary>For the selected person: 1902's changes are listed (person, operation, benefit, plan, band, points) and
    ''' only his 2025/04 inclusion is processed; the list then shows it executed.</summary>
    <Fact>
    Public Sub Processa_SoAPessoaSelecionada()
        Competencia("202504")
        Ui(Sub() Tela.CRMATR1.CR_Busca("1902"))
        Dim arvore = Function() Ui(Function() String.Join("|", Enumerable.Range(1, Tela.TVAlter.Nodes.Count).Select(Function(i) Tela.TVAlter.Nodes(i).Text & "(" & CStr(Tela.TVAlter.Nodes(i).Image) & ")")))
        Assert.Equal("Alterações Programadas(9)|1902 - Nelson Araújo Pinto(6)|Inclui  a partir de 2025/04(13)|Benefício: 19VA - Vale Alimentação 19(13)|" &
                     "Plano: CAR - Cartão 19(13)|Faixa: 1-Valor: 450,00000(13)|Pontos: 20(13)", arvore())
        Assert.Equal(New Boolean() {True, True, True}, Ui(Function() New Boolean() {Tela.optProcesso(1).Enabled, Tela.optProcesso(1).Value, Tela.CRTBAR1.CR_BotaoAtivo(5)}))
        Ui(Sub() Tela.cmdProcessa.PerformClick())
        Assert.Equal("1902 0 19AM ENF 2 1, 1902 0 19VA CAR 1 1", Opcoes().Substring(Opcoes().IndexOf("1902")))
        Assert.Equal("1903 0 202401 1 1, 1902 0 202402 1 1, 1901 0 202503 1 0, 1901 1 202503 0 0, 1902 0 202503 2 0, 1902 0 202504 1 1", Programadas())
        Assert.Contains("Inclui  a partir de 2025/04(14)", arvore())
    End Sub

    ''' <summary>"Limpa programação passada": the executed changes up to 2024/12 are deleted, the pending ones stay; no
    ''' history date is asked and nothing can be undone.</summary>
    <Fact>
    Public Sub Limpa_ProgramacaoPassadaExecutada()
        Competencia("202412")
        Ui(Sub() Tela.optProcesso(2).Value = True)
        Assert.Equal("&Processa Limpeza/False/False", Ui(Function() Tela.cmdProcessa.Caption & "/" & Tela.txeDtAlteracao.Enabled & "/" & Tela.cmdDesfaz.Enabled))
        Ui(Sub() Tela.cmdProcessa.PerformClick())
        Assert.Equal("1901 0 202503 1 0, 1901 1 202503 0 0, 1902 0 202503 2 0, 1902 0 202504 1 0", Programadas())
        Assert.Equal(Inicio, Opcoes())
    End Sub

    ''' <summary>EXCLUI deletes every scheduled change of the selected person once confirmed (a "No" keeps them);
    ''' the selector is reset and the tree emptied.</summary>
    <Fact>
    Public Sub Exclui_ProgramacaoDaPessoa()
        Competencia("202503")
        Ui(Sub() Tela.CRMATR1.CR_Busca("1902"))
        Respostas.Enqueue(MsgBoxResult.No)
        Ui(Sub() Tela.CRTBAR1.CR_ClicaBotao(5))
        Assert.Equal("1903 0 202401 1 1, 1902 0 202402 1 1, 1901 0 202503 1 0, 1901 1 202503 0 0, 1902 0 202503 2 0, 1902 0 202504 1 0", Programadas())
        Ui(Sub() Tela.CRTBAR1.CR_ClicaBotao(5))
        Assert.Equal("Confirma a exclusão? | Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("1903 0 202401 1 1, 1901 0 202503 1 0, 1901 1 202503 0 0", Programadas())
        Assert.Equal("0 0", Ui(Function() Tela.CRMATR1.CR_oCodPessoa & " " & Tela.TVAlter.Nodes.Count))
        Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) AS V FROM SIS_TRILHA_AUDITORIA WHERE traTexto = 'Program. Benef./Exclui/Matr.: 1902'")))
    End Sub

    ''' <summary>The checks: a wrong competence or history date, the user's "No", nothing to process or undo, and with the
    ''' history option off the changes are made without history.</summary>
    <Fact>
    Public Sub Processa_CriticasEHistoricoDesligado()
        Competencia("202513")
        Ui(Sub() Tela.cmdProcessa.PerformClick())
        Ui(Sub() Tela.cmdDesfaz.PerformClick())
        Assert.Equal("Competência inválida. | Competência inválida.", UltimasMensagens())
        Competencia("202503")
        Ui(Sub()
               Tela.txeDtAlteracao.Text = "31022025"
               Tela.cmdProcessa.PerformClick()
               Tela.txeDtAlteracao.Text = "01032025"
           End Sub)
        Respostas.Enqueue(MsgBoxResult.No)
        Ui(Sub() Tela.cmdProcessa.PerformClick())
        Assert.Equal("Data inválida ou não informada. | Confirma a exclusão?", UltimasMensagens())
        Competencia("202312")
        Ui(Sub()
               Tela.cmdProcessa.PerformClick()
               Tela.cmdDesfaz.PerformClick()
           End Sub)
        Assert.Equal("Confirma a exclusão? | Não há alterações programadas para processar. | Confirma a exclusão? | Não há alterações programadas para processar.", UltimasMensagens())
        Assert.Equal(Inicio, Opcoes())
        Opcoes(False)
        Competencia("202503")
        Ui(Sub() Tela.cmdProcessa.PerformClick())
        Assert.Equal("1901 0 19VA CAR 1 1, 1901 1 19AM APT 1 2", Opcoes())
        Assert.Equal("", Historico())
    End Sub

    ''' <summary>IMPRIME opens the print screen for the selected person; the report rbprbn gets the selection formula
    ''' of the choices (lotação of branch 2, both pending and executed, one benefit, a period) and its formulas.</summary>
    <Fact>
    Public Sub Imprime_FormulaDaSelecao()
        Competencia("202503")
        Ui(Sub()
               Tela.CRMATR1.CR_Busca("1901")
               Tela.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Dim imprime = Function() As String
                          CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = ""
                          Ui(Sub() Telas.f77BenefProgrImprime.CRTBAR1.CR_ClicaBotao(9))
                          Return If(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = "", "", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
                      End Function
        Ui(Sub()
               With Telas.f77BenefProgrImprime
                   .optOpc(3).Value = True
                   .txeCompet(0).Focus()
                   .txeCompet(0).Text = "202504"
                   .txeCompet(1).Focus()
                   .txeCompet(1).Text = "202503"
               End With
           End Sub)
        Assert.Equal("", imprime())
        Ui(Sub() Telas.f77BenefProgrImprime.txeCompet(1).Text = "202512")
        Assert.Equal("", imprime())
        Assert.Equal("A competência inicial é maior que a competência final. | Informe a Lotação!", UltimasMensagens())
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = If(pl.Indice = 0, "19AM", "02"))
        Ui(Sub()
               With Telas.f77BenefProgrImprime
                   CType(.CRFILIAL1.Controls(0), ComboBox).SelectedIndex = 1
                   .cmdPlst(1).PerformClick()
                   .opBenefGeral(1).Value = True
                   .cmdPlst(0).PerformClick()
                   .opAltProc(2).Value = True
                   .chkNpag.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
               End With
           End Sub)
        Dim relatorio As String = imprime().Replace(vbCr, "")
        Assert.Equal("", UltimasMensagens())
        Assert.Contains("rbprbn.rpt" & vbLf, relatorio)
        Assert.Contains("Fórmula de seleção: {MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {MATRICULA_EXTERNA.mteNroFilial} = 2 AND {PESSOA_FUNC.pfuCodLotacao} = '02' AND " &
                        " {BNF_BENEF_ALTPROG.apbCompetVigencia} >= 202504 AND {BNF_BENEF_ALTPROG.apbCompetVigencia} <= 202512 AND " &
                        " {MATRICULA_EXTERNA.mteUltSituacao} <> '3' AND  {BNF_BENEF_ALTPROG.apbCodBeneficio} = '19AM'" & vbLf, relatorio)
        Assert.Contains("Fórmula 1: TpRes= 3" & vbLf & "Fórmula 2: Periodo= 'Período: 2025/04 a 2025/12'" & vbLf & "Fórmula 3: NPag= 1", relatorio)
        ' the selected person, after a print by company, is grouped by lotação
        Ui(Sub()
               Telas.f77BenefProgrImprime.optOpc(1).Value = True
               Telas.f77BenefProgrImprime.optOpcEmis(0).Value = True
           End Sub)
        Assert.Contains("Fórmula 1: TpRes= 1" & vbLf, imprime().Replace(vbCr, ""))
        Ui(Sub() Telas.f77BenefProgrImprime.optOpc(4).Value = True)
        relatorio = imprime().Replace(vbCr, "")
        Assert.Contains("{MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {MATRICULA_EXTERNA.mteCodPessoa} = 1901 AND ", relatorio)
        Assert.Contains("Fórmula 1: TpRes= 3" & vbLf, relatorio)
    End Sub
End Class
