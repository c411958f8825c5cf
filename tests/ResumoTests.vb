''' <summary>Relatórios › Resumo Financeiro (the detailed form for customization CST0139) and
''' Relatórios › Especiais, opened as a user does: company 001, the menu. Data: tests/data/resumo.sql.</summary>
Public Class ResumoTests
    Implements IDisposable

    Private ReadOnly mCustomInicio As String

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("resumo.sql")
        CRPLst80.PL.EscolhaAutomatica = Nothing
        mCustomInicio = Ui(Function() HSIS.CustomID)
        Ui(Sub()
               EscolheEmpresa("001")
           End Sub)
        UltimasMensagens()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
               HSIS.CustomID = mCustomInicio
           End Sub)
    End Sub

    Private Shared Function Linha(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal r As Integer) As String
        Return String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.get_TextMatrix(r, c)))
    End Function

    ''' <summary>Opens Relatórios › Resumo Financeiro (the detailed form for CST0139), types the competence and
    ''' runs Busca Folhas; returns the form.</summary>
    Private Shared Function Abre(ByVal competencia As String) As Object
        Return Ui(Function()
                      Telas.MDIBenef.mnuRelOpc(0).PerformClick()
                      Dim t As Object = If(HSIS.CustomID = "CST0139", CObj(Telas.f77BenefResumoDetalhe), CObj(Telas.f77BenefResumo))
                      t.mskCompet.SetFocus()
                      t.mskCompet.Text = competencia
                      t.cmdBuscaFolhas.PerformClick()
                      Return t
                  End Function)
    End Function

    ''' <summary>Marks the sheet of the grid row, picks the rubric group, then Imprime.</summary>
    Private Shared Sub Imprime(ByVal t As Object, ByVal folha As Integer, ByVal grupo As String)
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = grupo)
        Ui(Sub()
               If folha > 0 Then t.grCot.ClicaCelula(folha, 0)
               If grupo <> "" Then t.cmdPLst(0).PerformClick()
               t.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
    End Sub

    ''' <summary>The rows of a work table: branch, department, head count (or person), line, name, values 1-5, rate.</summary>
    Private Shared Function Linhas(ByVal tabela As String) As String
        Return Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', crrNroFilial, LEFT(crrCodLotacao, 4), crrCodPessoa, crrCodLinha, TRIM(crrDenomGrupamento), " &
                     "crrValor1, crrValor2, crrValor3, crrValor4, crrValor5, crrTaxa) ORDER BY crrNroFilial, crrCodPessoa, crrCodLinha SEPARATOR ' ; ') AS V FROM " & tabela &
                     " WHERE crrCodEmpresa = '001'") & ""
    End Function

    Private Shared Function Pedido() As String
        Return IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
    End Function

    ''' <summary>The sheets of 2024/03, sheet 0103 and group 20 by company. Line 1 (health): cost 300+300+500,
    ''' discounts 60+90+100, net 850 for 3 people, 283.33 each; line 2 (meal): cost 400 for 1 person, discounts 40+25,
    ''' net 335; the last line carries the head count (3). Then with the real-cost table CR20 (1200 and 900 in place of
    ''' the cost): nets 950 (316.67 each of 3) and 835.</summary>
    <Fact>
    Public Sub Resumo_PorEmpresa_SemEComTabelaDeCustoReal()
        Dim t As f77BenefResumo = Abre("2024/03")
        Assert.Equal("01.03|Folha Mensal 20||01/03/2024|31/03/2024|Normal" & vbLf & "01.04|Adiantamento 20||01/03/2024|15/03/2024|Normal" & vbLf & "|||||",
                     Ui(Function() String.Join(vbLf, Enumerable.Range(1, 3).Select(Function(r) Linha(t.grCot, r)))))
        Imprime(t, 1, "20")
        Assert.Equal("0 XXXX 0 1 Assistência Médica 20 1100 250 850 3 283.33 1100 ; 0 XXXX 3 2 Vale Refeição 20 400 65 335 1 335 400", Linhas("BNF_BENEFICIO_RESUMO"))
        Dim p As String = Pedido()
        Assert.Contains("rbrsfn.rpt", p)
        Assert.Contains("Fórmula de seleção: {BNF_BENEFICIO_RESUMO.crrCodEmpresa} = '001'", p)
        Assert.Contains("Fórmula 1: Competencia='2024/03'" & vbCrLf & "Fórmula 2: Quebra = 0", p.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
        Assert.Contains("CustoReal = 0", p)
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = "CR20")
        Ui(Sub()
               t.chkCustoReal.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
               t.cmdPLst(2).PerformClick()
               t.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Assert.Equal("0 XXXX 0 1 Assistência Médica 20 1100 250 950 3 316.67 1200 ; 0 XXXX 3 2 Vale Refeição 20 400 65 835 1 835 900", Linhas("BNF_BENEFICIO_RESUMO"))
        Assert.Contains("CustoReal = 1", Pedido())
        Assert.Equal("", UltimasMensagens())
    End Sub

    ''' <summary>By branch: branch 1 (2001, 2002) health 600-150 = 450 for 2 (225), meal 400-40 = 360, head count 2;
    ''' branch 2 (2003) health 500-100 = 400, meal only a discount: -25 for nobody, head count 1.</summary>
    <Fact>
    Public Sub Resumo_PorFilial_ContaOsColaboradoresDeCadaFilial()
        Dim t As f77BenefResumo = Abre("2024/03")
        Ui(Sub() t.opEstrLot(1).Value = True)
        Imprime(t, 1, "20")
        Assert.Equal("1 XXXX 0 1 Assistência Médica 20 600 150 450 2 225 600 ; 1 XXXX 2 2 Vale Refeição 20 400 40 360 1 360 400 ; " &
                     "2 XXXX 0 1 Assistência Médica 20 500 100 400 1 400 500 ; 2 XXXX 1 2 Vale Refeição 20 0 25 -25 0 -25 0", Linhas("BNF_BENEFICIO_RESUMO"))
        Assert.Contains("Quebra = 1", Pedido())
    End Sub

    ''' <summary>By department divided at level 2 (Diretoria): 0101 and 0102 of branch 1 make department 01 (the sums
    ''' of branch 1, head count 2), 02 of branch 2 the rest; the report breaks by department, a page each.</summary>
    <Fact>
    Public Sub Resumo_PorLotacaoSubdividida_AgrupaPeloPrefixo()
        Dim t As f77BenefResumo = Abre("2024/03")
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = "2")
        Ui(Sub()
               t.opEstrLot(2).Value = True
               t.chkSubDivisao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
               t.cmdPLst(1).PerformClick()
           End Sub)
        Assert.Equal("Diretoria", Ui(Function() t.txSubDvLot.Text))
        Imprime(t, 1, "20")
        Assert.Equal("1 01 0 1 Assistência Médica 20 600 150 450 2 225 600 ; 1 01 2 2 Vale Refeição 20 400 40 360 1 360 400 ; " &
                     "2 02 0 1 Assistência Médica 20 500 100 400 1 400 500 ; 2 02 1 2 Vale Refeição 20 0 25 -25 0 -25 0", Linhas("BNF_BENEFICIO_RESUMO"))
        Dim p As String = Pedido()
        Assert.Contains("Quebra = 2", p)
        Assert.Contains("PaginaNova = 1", p)
    End Sub

    ''' <summary>The code's checks: competence missing or of month 13, no sheet marked, no group; a selection with no
    ''' rows (group 1 has no rubric in these sheets) says so, and the company's earlier summary is gone.</summary>
    <Fact>
    Public Sub Resumo_SelecaoIncompletaOuVaziaERecusada()
        Dim t As f77BenefResumo = Abre("")
        Assert.Equal("Conteúdo Inválido !", UltimasMensagens())
        Ui(Sub() t.CRTBAR1.CR_ClicaBotao(9))
        Assert.Equal("Competência não informada ou inválida.", UltimasMensagens())
        Ui(Sub()
               t.mskCompet.Text = "2024/13"
               t.cmdBuscaFolhas.PerformClick()
           End Sub)
        Assert.Equal("Mês inválido.", UltimasMensagens())
        Ui(Sub()
               t.mskCompet.Text = "2024/03"
               t.cmdBuscaFolhas.PerformClick()
           End Sub)
        Imprime(t, 0, "")
        Assert.Equal("Nenhuma folha selecionada.", UltimasMensagens())
        Imprime(t, 1, "")
        Assert.Equal("Valor não informado ou inválido.", UltimasMensagens())
        Imprime(t, 0, "20")
        Assert.NotEqual("", Linhas("BNF_BENEFICIO_RESUMO"))
        UltimasMensagens()
        Imprime(t, 0, "1")
        Assert.Equal("Nenhum registro encontrado para a seleção.", UltimasMensagens())
        Assert.Equal("", Linhas("BNF_BENEFICIO_RESUMO"))
    End Sub

    ''' <summary>For CST0139: Analítico adds one row per person and line (2001: 300-60, 400-40; 2002: 300-90;
    ''' 2003: 500-100 and a discount of 25) to the company summary and prints rbrsfo; Sintético clears them and
    ''' prints rbrsfn.</summary>
    <Fact>
    Public Sub ResumoDetalhe_AnaliticoGravaCadaPessoa()
        Ui(Sub() HSIS.CustomID = "CST0139")
        Dim t As f77BenefResumoDetalhe = Abre("2024/03")
        Assert.True(Ui(Function() t.frSnAn.Visible))
        Ui(Sub() t.opSnAn(1).Value = True)
        Imprime(t, 1, "20")
        Assert.Equal("0 XXXX 0 1 Assistência Médica 20 1100 250 850 3 283.33 1100 ; 0 XXXX 3 2 Vale Refeição 20 400 65 335 1 335 400", Linhas("BNF_BENEFICIO_RESUMO"))
        Assert.Equal("0 XXXX 2001 1 Assistência Médica 20 300 60 240 1 240 300 ; 0 XXXX 2001 2 Vale Refeição 20 400 40 360 1 360 400 ; " &
                     "0 XXXX 2002 1 Assistência Médica 20 300 90 210 1 210 300 ; 0 XXXX 2003 1 Assistência Médica 20 500 100 400 1 400 500 ; " &
                     "0 XXXX 2003 2 Vale Refeição 20 0 25 -25 0 -25 0", Linhas("BNF_BENEFICIO_RESUMO_DETALHE"))
        Assert.Contains("rbrsfo.rpt", Pedido())
        Ui(Sub()
               t.opSnAn(0).Value = True
               t.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Assert.Equal("", Linhas("BNF_BENEFICIO_RESUMO_DETALHE"))
        Assert.Contains("rbrsfn.rpt", Pedido())
        Assert.Equal("", UltimasMensagens())
    End Sub

    ''' <summary>For CST0139 without the detail table: the choice is hidden and the summary (rbrsfn) prints.</summary>
    <Fact>
    Public Sub ResumoDetalhe_SemTabelaDeDetalheImprimeOSintetico()
        Ui(Sub() HSIS.CustomID = "CST0139")
        Ui(Sub() HSIS.BDConexao.Execute("RENAME TABLE BNF_BENEFICIO_RESUMO_DETALHE TO BNF_BENEFICIO_RESUMO_DETALHE_X"))
        Try
            CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = ""
            Dim t As f77BenefResumoDetalhe = Abre("2024/03")
            Assert.False(Ui(Function() t.frSnAn.Visible))
            Imprime(t, 1, "20")
            Assert.Contains("rbrsfn.rpt", Pedido())
            Assert.NotEqual("", Linhas("BNF_BENEFICIO_RESUMO"))
            Assert.Equal("", UltimasMensagens())
        Finally
            Ui(Sub() HSIS.BDConexao.Execute("RENAME TABLE BNF_BENEFICIO_RESUMO_DETALHE_X TO BNF_BENEFICIO_RESUMO_DETALHE"))
        End Try
    End Sub

    ''' <summary>Relatórios › Especiais lists the reports that need only the company and prints the chosen one
    ''' with its screen's selection.</summary>
    <Fact>
    Public Sub Especiais_ImprimeORelatorioEscolhido()
        Dim d As f77DlgRelatEspecial = Ui(Function()
                                               Telas.MDIBenef.mnuRelOpc(2).PerformClick()
                                               Return Telas.f77DlgRelatEspecial
                                           End Function)
        Assert.Equal(5, Ui(Function() d.lstRelat.ListCount))
        Ui(Sub()
               d.lstRelat.ListIndex = 4
               d.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Dim p As String = Pedido()
        Assert.Contains("rbtbfx.rpt", p)
        Assert.Contains("Fórmula de seleção: {BNF_TABELA_HEADER.bthCodEmpresa} in ['001', '000']", p)
        Ui(Sub()
               d.lstRelat.ListIndex = 2
               d.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        p = Pedido()
        Assert.Contains("rbbncr.rpt", p)
        Assert.Contains("Fórmula de seleção: {BENEFICIO.bnfCodEmpresa} = '001' AND {BNF_BENEFICIO_CARGO.bcrCodEmpCargo} = '001'", p)
        Assert.Contains("Fórmula 0: NomEmpr= 'Metalúrgica Horizonte Ltda'", p)
        Assert.Equal("", UltimasMensagens())
    End Sub
End Class
