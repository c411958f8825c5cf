''' <summary>Cadastros › Solicitações de Benefícios, opened as a user does: company 001, the menu.
''' Data: tests/data/solicitacoes.sql.</summary>
Public Class SolicitacoesTests
    Implements IDisposable

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("solicitacoes.sql")
        Ui(Sub()
               EscolheEmpresa("001")
               Telas.MDIBenef.mnuCadOpc(4).PerformClick()
           End Sub)
        UltimasMensagens()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
    End Sub

    Private Shared ReadOnly Property Tela As f77CadSolicBenef
        Get
            Return Telas.f77CadSolicBenef
        End Get
    End Property

    Private Shared Function Linha(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal r As Integer) As String
        Return String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.get_TextMatrix(r, c)))
    End Function

    Private Shared Function Grade() As String
        Return Ui(Function() String.Join(vbLf, Enumerable.Range(1, Tela.grGrid.Rows - 1).Select(Function(r) Linha(Tela.grGrid, r)).Where(Function(l) l.Trim("|"c) <> "")))
    End Function

    ''' <summary>Situação, period (dd/mm/yyyy or "" for none), then Busca.</summary>
    Private Shared Sub Busca(ByVal situacao As Integer, ByVal inicio As String, ByVal fim As String)
        Ui(Sub()
               Tela.cbSelSituacao.ListIndex = situacao
               Tela.mskDataIni(0).Text = inicio
               Tela.mskDataFim(0).Text = fim
               Tela.cmdBusca.PerformClick()
           End Sub)
    End Sub

    Private Shared Sub Empresa(ByVal codigo As String)
        Ui(Sub()
               With Telas.MDIBenef.cbEmpresa
                   .ListIndex = Enumerable.Range(0, .ListCount).First(Function(i) .List(i).StartsWith(codigo))
               End With
           End Sub)
    End Sub

    Private Shared Function Solicitacoes() As String
        Return Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', NroSolicitacao, Status, TipoBeneficiario) ORDER BY NroSolicitacao SEPARATOR ', ') AS V FROM SOLICITACAO_BENEF WHERE CodEmpresa = '001'") & ""
    End Function

    Private Shared Function Opcoes() As String
        Return Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario) ORDER BY bopCodPessoa, bopNroDependente SEPARATOR ', ') AS V FROM BNF_OPCAO_PESSOA WHERE bopCodPessoa IN (1601, 1602)") & ""
    End Function

    ''' <summary>The grid row of the request, then Efetiva: the option editor it opens, prefilled.</summary>
    Private Shared Function Efetiva(ByVal linha As Integer) As f77BenefOpcaoIndivEdita
        Return Ui(Function()
                      Tela.grGrid.ClicaCelula(linha, 0)
                      Tela.cmdEfetiva.PerformClick()
                      Return Application.OpenForms.OfType(Of f77BenefOpcaoIndivEdita)().First(Function(f) f.Visible)
                  End Function)
    End Function

    ''' <summary>Selecionar (SALVA) in the editor, answering the history date it asks for.</summary>
    Private Shared Sub Seleciona(ByVal ed As f77BenefOpcaoIndivEdita, ByVal data As String)
        Dim fim As Boolean
        UiInicia(Sub()
                     ed.CRTBAR1.CR_ClicaBotao(6)
                     fim = True
                 End Sub)
        Espera(Function() If(Aberta(Of f76BenefGeraHistorico)()?.Visible, False))
        Ui(Sub()
               With Aberta(Of f76BenefGeraHistorico)()
                   .txeDtOcorr.Text = data
                   .cmdOK.PerformClick()
               End With
           End Sub)
        Espera(Function() fim)
    End Sub

    ''' <summary>The screen opens on the open requests of the company; Todos with a period and Aprovada.</summary>
    <Fact>
    Public Sub Lista_AbertasEFiltradasPorSituacaoEPeriodo()
        Assert.Equal("1601|05/03/2024|1601-Lúcia Prado Nunes|Aberta|0 - Titular|16AM - Assistência Médica 16|RH|||1601" & vbLf &
                     "1602|20/03/2024|1601-Lúcia Prado Nunes|Aberta|1 - Rui Nunes|16AM - Assistência Médica 16|Portal|||1602" & vbLf &
                     "1606|25/03/2024|1602-Caio Ramos Teles|Aberta|0 - Titular|16AM - Assistência Médica 16|Portal|||1606", Grade())
        Busca(3, "01/02/2024", "10/03/2024")
        Assert.Equal("1601,1603", String.Join(",", Grade().Split(ChrW(10)).Select(Function(l) l.Split("|"c)(0))))
        Busca(1, "", "")
        Assert.Equal("1603|10/02/2024|1602-Caio Ramos Teles|Aprovada|0 - Titular|16AM - Assistência Médica 16|RH|1602-Caio Ramos Teles|12/02/2024|1603", Grade())
        Assert.Equal("", UltimasMensagens())
    End Sub

    ''' <summary>The period needs both dates, valid, in order: the code's own messages.</summary>
    <Fact>
    Public Sub Busca_PeriodoIncompletoOuInvertidoERecusado()
        Busca(3, "01/03/2024", "")
        Assert.Equal("Data inválida ou não informada.", UltimasMensagens())
        Busca(3, "31/02/2024", "31/03/2024")
        Assert.Equal("Data inválida ou não informada.", UltimasMensagens())
        Busca(3, "31/03/2024", "01/03/2024")
        Assert.Equal("A data final é anterior à data inicial.", UltimasMensagens())
        ' the list is the one shown before
        Assert.Equal(3, Grade().Split(ChrW(10)).Length)
    End Sub

    ''' <summary>Efetiva on the holder's request, then (editor closed) on her husband's: each option is saved and
    ''' its request marked approved.</summary>
    <Fact>
    Public Sub Efetiva_GravaAOpcaoEAprovaASolicitacao()
        Dim ed As f77BenefOpcaoIndivEdita = Efetiva(1)
        Assert.Equal("16000000000101 16AM ENF Enfermaria 16 Titular", Ui(Function() ed.txCodPrest.Text & " " & ed.txCodBenef.Text & " " & ed.txCodPlano.Text & " " & ed.lblPlano.Caption & " " & ed.stBar.Panels(3).Text))
        Seleciona(ed, "10/04/2024")
        Assert.Equal("1601 1 1, 1602 0 , 1603 1 1, 1604 2 1, 1606 0 1", Solicitacoes())
        Ui(Sub() ed.CRTBAR1.CR_ClicaBotao(1))
        ed = Efetiva(2)
        Seleciona(ed, "11/04/2024")
        Assert.Equal("1601 1 1, 1602 1 2, 1603 1 1, 1604 2 1, 1606 0 1", Solicitacoes())
        Assert.Equal("1601 0 16AM ENF 1 1, 1601 1 16AM ENF 1 2", Opcoes())
        ' Sair between the two: the editor tells it closed without a selection
        Assert.Equal("Não efetivou a solicitação!", UltimasMensagens())
    End Sub

    ''' <summary>A save the editor refuses (the plan of the request does not exist) leaves the request open: it is
    ''' still pending when the company is chosen again.</summary>
    <Fact>
    Public Sub Efetiva_GravacaoRecusadaNaoAprova()
        Dim ed As f77BenefOpcaoIndivEdita = Efetiva(3)
        Assert.Equal("Plano não encontrado!", UltimasMensagens())
        Ui(Sub() ed.CRTBAR1.CR_ClicaBotao(6))
        Assert.Equal("Plano não informado. | Não efetivou a solicitação!", UltimasMensagens())
        Assert.Equal("1601 0 1, 1602 0 , 1603 1 1, 1604 2 1, 1606 0 1", Solicitacoes())
        Assert.Equal("", Opcoes())
        Ui(Sub()
               VBLibrary.VB6Methods.Unload6(ed)
               VBLibrary.VB6Methods.Unload6(Tela)
           End Sub)
        Empresa("002")
        UltimasMensagens()
        Empresa("001")
        Assert.Equal("Existem solicitações de benefícios!" & vbCrLf, UltimasMensagens())
    End Sub
End Class
