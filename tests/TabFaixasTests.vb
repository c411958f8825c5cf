''' <summary>Value-range tables, opened as a user of customization CST0027 does: company 001,
''' Cadastros › Tabelas de Faixas de Valores.</summary>
Public Class TabFaixasTests
    Implements IDisposable

    ''' <summary>
    ''' Customization ID as it was before the constructor overwrites it; Dispose puts it back so the
    ''' change does not leak into later tests, and the menu test compares it with mMenuInicio.
    ''' </summary>
    Private ReadOnly mCustomInicio As String
    ''' <summary>
    ''' Visibility of the menu item as the main window had it before this class forced it on;
    ''' Dispose restores it.
    ''' </summary>
    Private ReadOnly mMenuInicio As Boolean

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("tabfaixas.sql")
        ' The result is discarded, so the assertions below see only the messages the test itself
        ' produces.
        UltimasMensagens()
        ' Clears any pick-list answer left by an earlier test; only Escolhe sets one.
        CRPLst80.PL.EscolhaAutomatica = Nothing
        ' Both saved values are read before the Ui block below changes them.
        mCustomInicio = Ui(Function() HSIS.CustomID)
        mMenuInicio = Ui(Function() Telas.MDIBenef.mnuCadOpc(2).Visible)
        Ui(Sub()
               EscolheEmpresa("001")
               ' the customization of the settings file, and the item MDIForm_Load shows for it
               HSIS.CustomID = "CST0027"
               Telas.MDIBenef.mnuCadOpc(2).Visible = True
               Telas.MDIBenef.mnuCadOpc(2).PerformClick()
           End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Cleared again so an answer set by Escolhe cannot pick for the next test class.
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               ' ToList takes a snapshot, because unloading a form removes it from
               ' Application.OpenForms while the loop runs. MDIBenef is kept because the main
               ' window is shared by the session.
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
               ' Restored only after the forms are unloaded.
               HSIS.CustomID = mCustomInicio
               Telas.MDIBenef.mnuCadOpc(2).Visible = mMenuInicio
           End Sub)
    End Sub

    Private Shared ReadOnly Property Tela As f77TabFaixas
        Get
            Return Telas.f77TabFaixas
        End Get
    End Property

    ''' <summary>Code and validity typed, then Busca.</summary>
    Private Shared Sub Busca(ByVal codigo As String, ByVal inicio As String, ByVal fim As String)
        Ui(Sub()
               Tela.txCodTab.Text = codigo
               Tela.txeDtIni.Text = inicio
               Tela.txedtFim.Text = fim
               Tela.cmdBusca.PerformClick()
           End Sub)
    End Sub

    ''' <summary>The table picked from the pick-list by its code and start year.</summary>
    Private Shared Sub Escolhe(ByVal codigo As String, ByVal ano As String)
        ' The pick-list hands over its rows, and the answer is the index of the first row with the
        ' code in column 0 and the year inside column 2. Escolhe("I15IRRF", "2024") therefore
        ' picks the 2024 occurrence, not the 2025 one. FindIndex gives -1 when no row matches.
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = codigo AndAlso l(2).Contains(ano))
        Ui(Sub() Tela.cmdPlist.PerformClick())
    End Sub

    Private Shared Function Faixas(ByVal filtro As String) As String
        ' CONCAT with '' makes the count a string, so tests compare it with "3" or "0". The filter
        ' is pasted in as raw SQL.
        Return CStr(Valor("SELECT CONCAT(COUNT(*), '') AS V FROM BNF_TABELA_FAIXA WHERE " & filtro))
    End Function

    ''' <summary>Exclui Tabela, Yes, then the dialog's choice (-1 Cancela, 0 this occurrence, 1 the whole table).</summary>
    Private Shared Sub ExcluiTabela(ByVal opcao As Integer)
        ' The click does not return while the exclusion dialog is open. It is started with
        ' UiInicia, and fim shows when the handler has finished.
        Dim fim As Boolean
        UiInicia(Sub()
                     Tela.cmdExcTab.PerformClick()
                     fim = True
                 End Sub)
        ' While the dialog is not yet open, ?. gives Nothing, and If turns that into False so the
        ' wait keeps polling.
        Espera(Function() If(Aberta(Of f77TabFaixaExclusao)()?.Visible, False))
        Ui(Sub()
               Dim d As f77TabFaixaExclusao = Aberta(Of f77TabFaixaExclusao)()
               ' A negative opcao cancels. Otherwise it is the index of the optExcl option to
               ' choose.
               If opcao < 0 Then
                   d.cmdCancela.PerformClick()
               Else
                   d.optExcl(opcao).Value = True
                   d.cmdOK.PerformClick()
               End If
           End Sub)
        ' Waits for the deletions to finish before the caller queries the database.
        Espera(Function() fim)
    End Sub

    <Fact>
    Public Sub TabelaGlobal_CriaComDuasFaixasEAlteraUma()
        Busca("I15NOVA", "01/01/2026", "31/12/2026")
        Ui(Sub()
               Tela.txDenom.Text = "Auxílio creche por faixa"
               Tela.txlimSup.Text = "1500,00"
               Tela.txNomeFaixa.Text = "Primeira"
               ' cmdOper(4) records the band being edited and cmdOper(1) starts another, so this
               ' sequence saves bands 1 and 2.
               Tela.cmdOper(4).PerformClick()
               Tela.cmdOper(1).PerformClick()
               Tela.txlimSup.Text = "3000,00"
               Tela.txAgreg.Text = "15,50"
               Tela.cmdOper(4).PerformClick()
               ' band 1 again: a new name
               Tela.TWTbFx.ClicaNo(Tela.TWTbFx.Nodes("R1"))
               Tela.txNomeFaixa.Text = "Até mil e quinhentos"
               Tela.cmdOper(4).PerformClick()
           End Sub)
        Assert.Equal("Tabela sem faixas cadastradas. Deseja incluir?", UltimasMensagens())
        Assert.Equal("Auxílio creche por faixa", Valor("SELECT bthDenominacao AS V FROM BNF_TABELA_HEADER WHERE bthCodEmpresa = '000' AND bthCodTabela = 'I15NOVA'"))
        ' Band 1 keeps its limit of 1500 but has the name typed last. Band 2 has 15,50 to add and
        ' a ceiling of 99999999999.99. The rows go to company 000 although the screen works for
        ' 001.
        Assert.Equal("1 1500.00000 Até mil e quinhentos 2026-12-31|2 3000.00000 15.50000 99999999999.99000",
                     Valor("SELECT GROUP_CONCAT(CONCAT(btfNroFaixa, ' ', btfValorLimiteSup, ' ', IF(btfNroFaixa = 1, CONCAT(btfNomeFaixa, ' ', btfDtFimVigencia), CONCAT(btfValorSoma, ' ', btfTeto))) ORDER BY btfNroFaixa SEPARATOR '|') AS V" &
                           " FROM BNF_TABELA_FAIXA WHERE btfCodEmpresa = '000' AND btfCodTabela = 'I15NOVA' AND btfDtInicVigencia = '2026-01-01'"))
        Assert.Equal(3, Ui(Function() Tela.TWTbFx.Nodes.Count))
    End Sub

    <Fact>
    Public Sub Busca_SemCodigoEFaixaForaDeOrdemSaoRecusadas()
        Busca("", "01/01/2024", "31/12/2024")
        Assert.Equal("Tabela não informada.", UltimasMensagens())
        ' between bands 2 (2000) and 3 (3000) nothing fits as a new band 4 of 2500
        Busca("I15IRRF", "01/01/2024", "31/12/2024")
        Ui(Sub()
               Tela.cmdOper(1).PerformClick()
               Tela.txlimSup.Text = "2500,00"
               Tela.cmdOper(4).PerformClick()
           End Sub)
        Assert.Equal("Faixa fora de ordem: o limite superior deve ser maior que o da faixa anterior e menor que o da seguinte.", UltimasMensagens())
        ' Still 3 bands: the band that was refused was never written.
        Assert.Equal("3", Faixas("btfCodTabela = 'I15IRRF' AND btfDtInicVigencia = '2024-01-01'"))
        ' the refused band is cancelled, so the screen closes without asking
        Ui(Sub() Tela.cmdOper(3).PerformClick())
    End Sub

    <Fact>
    Public Sub TabelaLocal_SoNoModoLocal_EAUltimaFaixaExcluidaLevaATabela()
        ' The queued No answers the "Deseja incluir?" prompt. This stops the lookup in the default
        ' mode from starting a new global I15LOC.
        Respostas.Enqueue(MsgBoxResult.No)
        Busca("I15LOC", "01/01/2024", "31/12/2024")
        Assert.Equal("Tabela sem faixas cadastradas. Deseja incluir?", UltimasMensagens())
        ' optModo(1) switches to the local mode, where the same code is found with its
        ' denomination.
        Ui(Sub() Tela.optModo(1).Value = True)
        Busca("I15LOC", "01/01/2024", "31/12/2024")
        Assert.Equal("Tabela local da Metalúrgica", Ui(Function() Tela.txDenom.Text))
        Ui(Sub()
               Tela.TWTbFx.ClicaNo(Tela.TWTbFx.Nodes("R1"))
               ' Removing the only band also deletes the table header, as the two assertions below
               ' check.
               Tela.cmdOper(2).PerformClick()
           End Sub)
        Assert.Equal("0", Faixas("btfCodTabela = 'I15LOC'"))
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) AS V FROM BNF_TABELA_HEADER WHERE bthCodTabela = 'I15LOC'")))
    End Sub

    <Fact>
    Public Sub ExcluiTabela_UmaOcorrenciaOuTabelaInteira()
        Escolhe("I15IRRF", "2024")
        ' The start date comes from the occurrence picked.
        Assert.Equal("01/01/2024", Ui(Function() Tela.txeDtIni.Text))
        ExcluiTabela(-1)
        Assert.Equal("3", Faixas("btfCodTabela = 'I15IRRF' AND btfDtInicVigencia = '2024-01-01'"))
        ' the occurrence looked up is deleted, not the date typed since
        Ui(Sub() Tela.txeDtIni.Text = "01/01/2025")
        ' Although 2025 is now typed, the 2024 occurrence picked earlier is deleted, and the 2
        ' bands of 2025 survive.
        ExcluiTabela(0)
        Assert.Equal("0", Faixas("btfCodTabela = 'I15IRRF' AND btfDtInicVigencia = '2024-01-01'"))
        Assert.Equal("2", Faixas("btfCodTabela = 'I15IRRF' AND btfDtInicVigencia = '2025-01-01'"))
        Escolhe("I15VT", "2024")
        ExcluiTabela(1)
        Assert.Equal("0", Faixas("btfCodTabela = 'I15VT'"))
        ' Once I15VT is deleted as a whole, I15IRRF is the only header left in company 000.
        Assert.Equal("I15IRRF", Valor("SELECT GROUP_CONCAT(bthCodTabela) AS V FROM BNF_TABELA_HEADER WHERE bthCodEmpresa = '000'"))
    End Sub

    <Fact>
    Public Sub Imprime_TabelaCorrenteOuTodas()
        ' Toolbar button 9 opens the print dialog.
        Ui(Sub() Tela.CRTBAR1.CR_ClicaBotao(9))
        ' with no table on the screen only "Todas" can be printed
        Assert.False(Ui(Function() Aberta(Of f77TabFaixaImprime)().optOpc(1).Enabled))
        ' Closes the dialog before a table is picked.
        Ui(Sub() Aberta(Of f77TabFaixaImprime)().CRTBAR1.CR_ClicaBotao(1))
        Escolhe("I15IRRF", "2025")
        Ui(Sub() Tela.CRTBAR1.CR_ClicaBotao(9))
        Dim r As f77TabFaixaImprime = Ui(Function() Aberta(Of f77TabFaixaImprime)())
        Ui(Sub()
               r.optOpc(1).Value = True
               r.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        ' The report manager writes each request to a file, and its text is checked for the report
        ' name and the selection formula.
        Dim pedido As String = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rbtbfx.rpt", pedido)
        ' "Corrente" restricts the selection to the table on screen, for the company's own code
        ' and for 000.
        Assert.Contains("{BNF_TABELA_HEADER.bthCodEmpresa} in ['001', '000']  and {BNF_TABELA_HEADER.bthCodTabela} = 'I15IRRF'", pedido)
        Ui(Sub()
               r.optOpc(0).Value = True
               r.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        pedido = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("{BNF_TABELA_HEADER.bthCodEmpresa} in ['001', '000']", pedido)
        ' "Todas" filters by company only.
        Assert.DoesNotContain("bthCodTabela", pedido)
        Assert.Equal("", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub Menu_SoParaAsCustomizacoesCST0027ECST0139()
        ' Or evaluates both comparisons. The item must have been visible exactly when the
        ' customization is one of the two.
        Assert.Equal(mCustomInicio = "CST0027" Or mCustomInicio = "CST0139", mMenuInicio)
    End Sub
End Class
