''' <summary>Issue 19 (J43-J46): Benefícios Individuais › Alterações programadas, opened as a user does: company 001, the
''' menu, the competence typed, maybe a person in the selector; history on (module option).</summary>
Public Class I19AltProgramadasTests
    Implements IDisposable

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("i19.sql")
        UltimasMensagens()
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Opcoes(True)
        Ui(Sub()
               With Telas.MDIBenef.cbEmpresa
                   If HSIS.CodEmpresa <> "001" Then .ListIndex = Enumerable.Range(0, .ListCount).First(Function(i) .List(i).StartsWith("001"))
               End With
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
                          " bhiNroFaixa, bhiNroPontos, bhiNroPtsUsados, bhiDenomPlano, bhiNroFaixaEsp) ORDER BY bhiCodPessoa, bhiNroBeneficiario SEPARATOR ', ') AS V" &
                          " FROM BNF_HIST_INDIV WHERE bhiCodPessoa BETWEEN 1901 AND 1903")
    End Function

    ''' <summary>Person, competence, operation and executed flag of the scheduled changes.</summary>
    Private Shared Function Programadas() As String
        Return "" & Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', apbCodPessoa, apbNroDependente, apbCompetVigencia, apbOperacao, apbExecutado)" &
                          " ORDER BY apbCompetVigencia, apbCodPessoa, apbNroDependente SEPARATOR ', ') AS V FROM BNF_BENEF_ALTPROG WHERE apbCodPessoa BETWEEN 1901 AND 1903")
    End Function

    Private Const Inicio As String = "1901 1 19AM ENF 1 2, 1902 0 19AM ENF 2 1"

    ''' <summary>J43: 2025/03 for everyone: 1901 gets 19VA, his wife moves to APT, 1902 leaves 19AM; the history (date
    ''' 01/03/2025, band caption, the person's points) is written, and only 2025/03 is marked executed.</summary>
    <Fact>
    Public Sub Processa_TodosDaCompetencia()
        Competencia("202503")
        Assert.Equal("01/03/2025", Ui(Function() Tela.txeDtAlteracao.FormattedText))
        Ui(Sub() Tela.cmdProcessa.PerformClick())
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("1901 0 19VA CAR 1 1, 1901 1 19AM APT 1 2", Opcoes())
        Assert.Equal("1901 0 2025-03-01 0 19VA CAR Faixa: 1-Valor: 450,00000 100 20 Cartão 19 1, " &
                     "1901 1 2025-03-01 1 19AM APT Faixa: 1-Valor: 140,00000 100 8 Apartamento 19 1, " &
                     "1902 0 2025-03-01 2 19AM ENF Faixa: 2-Valor: 290,00000 60 15 Enfermaria 19 2", Historico())
        Assert.Equal("1903 0 202401 1 1, 1902 0 202402 1 1, 1901 0 202503 1 1, 1901 1 202503 0 1, 1902 0 202503 2 1, 1902 0 202504 1 0", Programadas())
        Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) AS V FROM SIS_TRILHA_AUDITORIA WHERE traTexto = 'Processamento/Todos'")))
    End Sub

    ''' <summary>J44: "Desfaz as Alterações" puts the options back as they were, deletes the history written on that date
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
End Class
