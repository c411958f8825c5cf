Imports System.Reflection

''' <summary>Deduction entries of the benefit ledger, reimbursements/co-participation and the
''' ledger print, opened as a user does: company 001, Benefícios Flexíveis, a health benefit, Histórico de Descontos.</summary>
Public Class FichaBenefTests
    Implements IDisposable

    ''' <summary>
    ''' Each test reloads fichabenef.sql, picks company 001 and opens the ledger from node B1301
    ''' through tab 2.
    ''' </summary>
    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("fichabenef.sql")
        ' Unlike the other setup classes, messages are read before the screens open. Anything
        ' raised while opening the ledger would therefore reach the tests' empty-message checks.
        UltimasMensagens()
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               EscolheEmpresa("001")
               Telas.MDIBenef.mnuCadOpc(0).PerformClick()
               With Telas.f77BenefCadGuiaNovo
                   .TVBenef.ClicaNo(.TVBenef.Nodes("B1301"))
                   .SSTab1.Tab = 2
                   .cmdHistMovimento.PerformClick()
               End With
           End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               ' ToList takes a snapshot of the forms, because unloading changes
               ' Application.OpenForms.
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
    End Sub

    Private Shared ReadOnly Property Ficha As f77ManutFichaBenef
        Get
            Return Telas.f77ManutFichaBenef
        End Get
    End Property

    ''' <summary>Raises a control's protected WinForms event (focus leaving) as the user's action does.</summary>
    Private Shared Sub Evento(ByVal c As Control, ByVal metodo As String, ByVal e As EventArgs)
        ' OnLostFocus and its kind are protected on Control, so the method is found with NonPublic
        ' or Instance and invoked on c. metodo must exactly name such a method that takes one
        ' EventArgs.
        GetType(Control).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>The pick-lists choose the row whose first column is codigo.</summary>
    Private Shared Sub Escolhe(ByVal codigo As String)
        ' The lambda stays on the shared PL until it is replaced, so every pick list opened
        ' afterwards uses the latest codigo. Dispose clears it.
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = codigo)
    End Sub

    ''' <summary>Base year and person typed on the ledger screen.</summary>
    Private Shared Sub Seleciona(ByVal ano As String, ByVal matricula As String)
        Ui(Sub()
               Ficha.txeAnoRef.Text = ano
               ' Raising the leave event makes the screen take the year before the person is
               ' looked up; Salva_Critica shows that a year of 1800 is refused at this step.
               Evento(Ficha.txeAnoRef, "OnLostFocus", EventArgs.Empty)
               Ficha.CRMATR1.CR_Busca(matricula)
           End Sub)
    End Sub

    ''' <summary>INCLUI, then the entry's fields (the holder when dependente is "") and SALVA.</summary>
    Private Shared Sub Inclui(ByVal dependente As String, ByVal rubrica As String, ByVal fornecedor As String,
                              ByVal beneficio As String, ByVal valor As String)
        Ui(Sub()
               With Ficha
                   .CRTBAR1.CR_ClicaBotao(3)
                   ' For a dependant, OpTipo(1) switches the entry's type, and pick list 4 chooses
                   ' the dependant by number.
                   If dependente <> "" Then
                       .OpTipo(1).Value = True
                       Escolhe(dependente) : .cmdPickList(4).PerformClick()
                   End If
                   .TxRubrica.Text = rubrica
                   ' Each Escolhe runs just before its pick list is clicked, so every list finds
                   ' its own code.
                   Escolhe(fornecedor) : .cmdPickList(1).PerformClick()
                   Escolhe(beneficio) : .cmdPickList(0).PerformClick()
                   ' The value is typed with a decimal comma and stored with a point, so "45,50"
                   ' becomes 45.50.
                   .TxValor.Text = valor
                   .CRTBAR1.CR_ClicaBotao(6)
               End With
           End Sub)
    End Sub

    ''' <summary>Columns (SQL expressions) of person 1301's rows of a ledger table, joined by spaces.</summary>
    Private Shared Function Campos(ByVal colunas As String, ByVal tabela As String, ByVal filtro As String) As String
        ' Always filters on person 1301, and the filter text is appended to the SQL as given.
        ' CONCAT_WS joins the columns with spaces, so three columns give, for example, "45.50
        ' 12345678909 1302".
        Return CStr(Valor("SELECT CONCAT_WS(' ', " & colunas & ") AS V FROM " & tabela & " WHERE finCodPessoa = 1301 AND " & filtro))
    End Function

    ''' <summary>
    ''' Entradas holds the ledger entries; Eventos holds the reimbursement and co-participation
    ''' events tied to them.
    ''' </summary>
    Private Const Entradas As String = "FICHAFINANC_DETALHE_BENEF", Eventos As String = "FICHAFINANC_DETALHE_BENEF_CORE"

    ''' <summary>Competence column of the ledger grid's first n rows.</summary>
    Private Shared Function Competencias(ByVal n As Integer) As String
        ' Rows are read from 1 to n, so row 0 is never read; column 2 holds the competence.
        Return String.Join(" ", Enumerable.Range(1, n).Select(Function(i) Ficha.grGrid.get_TextMatrix(i, 2)))
    End Function

    <Fact>
    Public Sub HistoricoDescontos_IncluiAlteraEExcluiLancamentos()
        Seleciona("2023", "1301")
        ' both new entries take the last normal payroll paid in 2023 (2023/11)
        Inclui("", "1352", "13000000000272", "1302", "45,50")
        ' Dependant "2" is picked by number, and the saved line carries that dependant's CPF
        ' rather than the holder's.
        Inclui("2", "1351", "13000000000191", "1301", "60")
        Dim colunas As String = "finValorMonetario, finBenefCPF, finCodBeneficio"
        Assert.Equal("45.50 12345678909 1302", Campos(colunas, Entradas, "finNroDependente = 0 AND finDataCompet = 202311 AND finCodigoRubrica = 1352"))
        Assert.Equal("60.00 55566677708 1301", Campos(colunas, Entradas, "finNroDependente = 2 AND finDataCompet = 202311 AND finCodigoRubrica = 1351"))
        ' grid: 2023/10 holder, 2023/10 son, 2023/11 holder, 2023/11 wife
        Assert.Equal("Lívia Prado", Ui(Function() Ficha.grGrid.get_TextMatrix(4, 1)))
        Ui(Sub()
               ' Row 1 is the holder's 2023/10 entry. It is edited to 275,00 and saved.
               Ficha.grGrid.ClicaCelula(1, 0)
               Ficha.CRTBAR1.CR_ClicaBotao(4)
               Ficha.TxValor.Text = "275,00"
               Ficha.CRTBAR1.CR_ClicaBotao(6)
               Ficha.grGrid.ClicaCelula(4, 0)
               ' Row 4 is then deleted. With no answer queued, the confirmation lets the delete go
               ' through.
               Ficha.CRTBAR1.CR_ClicaBotao(5)
           End Sub)
        Assert.Equal("275.00", Campos("finValorMonetario", Entradas, "finNroDependente = 0 AND finDataCompet = 202310"))
        Assert.Equal("0", Campos("COUNT(*)", Entradas, "finNroDependente = 2"))
        ' 440,50 = 275,00 + the new 45,50 + the son's 2023/10 entry, which is therefore 120,00;
        ' the dependant-2 entry no longer counts.
        Assert.Equal("440,50", Ui(Function() Ficha.txTotal.Text))
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
    End Sub

    ''' <summary>Reembolsos/Coparticipação (modal) for the ledger's person, on the 2023/10 entry of the holder.</summary>
    Private Shared Function AbreCore() As f77ManutFichaBenefCore
        Seleciona("2023", "1301")
        ' The screen is modal, so the click is only started, and Espera polls until the form is
        ' visible.
        UiInicia(Sub() Ficha.cmdReembCopart.PerformClick())
        ' ?. gives Nothing while the form is not open, and If turns that into False.
        Espera(Function() If(Aberta(Of f77ManutFichaBenefCore)()?.Visible, False))
        Dim c As f77ManutFichaBenefCore = Ui(Function() Aberta(Of f77ManutFichaBenefCore)())
        Ui(Sub() c.grGrid.ClicaCelula(1, 0))
        Return c
    End Function

    <Fact>
    Public Sub ReembolsosCoparticipacao_GravaEExcluiEventos()
        Dim c As f77ManutFichaBenefCore = AbreCore()
        Dim tela As f77ManutFichaBenef = Ui(Function() Aberta(Of f77ManutFichaBenef)())
        ' Row 1 of the reimbursement grid is the reimbursement the entry already has.
        Assert.Equal("Clínica Dr. Treze", Ui(Function() c.grGridRe.get_TextMatrix(1, 1)))
        Ui(Sub()
               c.cmdIncluiReemb.PerformClick()
               ' The provider is chosen by the first column of the pick list.
               Escolhe("13131313131") : c.cmdPlist(0).PerformClick()
               c.txvrReembAnoAtu.Text = "50,00"
               c.txvrReembAnoAnt.Text = "10,00"
               c.cmdGravaReemb.PerformClick()
               ' Tab 1 holds the co-participation grid and its buttons.
               c.SSTab1.Tab = 1
               c.cmdIncluiCopart.PerformClick()
               Escolhe("13000000000191") : c.cmdPlist(1).PerformClick()
               c.txvrCoparticipacao.Text = "20,00"
               c.cmdGravaCopart.PerformClick()
               ' Row 1 is the co-participation that already existed. Deleting it leaves only the
               ' new one, numbered 2.
               c.grGridCo.ClicaCelula(1, 0)
               c.cmdExcluiCopart.PerformClick()
           End Sub)
        ' There are two reimbursements: the existing 100.00 plus the new 50.00 gives 150.00.
        Assert.Equal("2 2 13131313131 150.00", Campos("COUNT(*), MAX(finTpInscrPrest), MAX(finNrInscrPrest), SUM(finVlrReembAnoAtu)", Eventos, "finTpEvento = 1"))
        ' One co-participation is left, the new one with sequence 2 and 20.00.
        Assert.Equal("1 2 1 20.00", Campos("COUNT(*), MAX(finNroSeq), MAX(finTpInscrPrest), SUM(finVlrCoParticipacao)", Eventos, "finTpEvento = 2"))
        ' the entry carries the totals of its events
        Assert.Equal("150.00 10.00 20.00", Campos("finVlrReembAnoAtu, finVlrReembAnoAnt, finVlrCoParticipacao", Entradas,
                                                  "finNroDependente = 0 AND finDataCompet = 202310"))
        ' leaving goes back to the ledger
        Ui(Sub() c.CRTBAR1.CR_ClicaBotao(1))
        ' The ledger screen behind is still visible and has not been disposed.
        Assert.True(Ui(Function() tela.Visible AndAlso Not tela.IsDisposed))
        ' The only message raised was the co-participation delete's confirmation.
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub ImprimeFicha_MandaSelecaoAoRelatorio()
        Seleciona("2023", "1301")
        Ui(Sub() Ficha.CRTBAR1.CR_ClicaBotao(9))
        Dim r As f77ManutFichaBenefImprime = Ui(Function() Aberta(Of f77ManutFichaBenefImprime)())
        ' the person chosen on the ledger, one benefit, a page per employee
        Ui(Sub()
               r.TxAno.Text = "2023"
               ' Checking the specific-benefit box adds the benefit condition to the selection
               ' sent to the report.
               r.chkBenefEspecifico.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
               Escolhe("1301") : r.cmdPlst(1).PerformClick()
               r.chkPagColab.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
               r.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Dim pedido As String = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rrffbn.rpt", pedido)
        ' Year 2023 becomes a range on the payment date, from 1 January through 31 December.
        Assert.Contains("{FICHAFINANC_HEADER.fihDataPagto} >= Date(2023,01,01) and {FICHAFINANC_HEADER.fihDataPagto} <= Date(2023,12,31)", pedido)
        Assert.Contains("{FICHAFINANC_HEADER.fihCodPessoa} =1301 AND {FICHAFINANC_DETALHE_BENEF.FINCODBENEFICIO} ='1301'", pedido)
        ' Checking chkPagColab sends NvPgLotac = 2 to the report.
        Assert.Contains("NvPgLotac = 2", pedido)
        Assert.Contains("Sub-relatório SubBenef.rpt: {FICHAFINANC_HEADER.fihCodEmpresa} = '001'", pedido)
        ' then branch 2, every benefit
        Ui(Sub()
               r.optOpc(1).Value = True
               ' The branch is found by ItemData 2, not by its position in the list; First throws
               ' if no item has that value.
               r.cbFilial.ListIndex = Enumerable.Range(0, r.cbFilial.ListCount).First(Function(i) r.cbFilial.ItemData(i) = 2)
               r.chkBenefEspecifico.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
               r.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        pedido = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        ' With optOpc(1) and the benefit box cleared, the person and benefit conditions leave the
        ' selection.
        Assert.Contains("AND {FICHAFINANC_HEADER.fihNroFilial} = 2", pedido)
        Assert.DoesNotContain("fihCodPessoa", pedido)
        Assert.DoesNotContain("FINCODBENEFICIO", pedido)
        Assert.Equal("", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub Abertura_AcertaCPFDosDependentesEMostraOsPagosNoAnoBase()
        ' Form_Load rewrote the son's CPF kept in the old "/" form
        Assert.Equal("22233344405", Campos("finBenefCPF", Entradas, "finNroDependente = 1"))
        Seleciona("2023", "1301")
        ' The third competence cell is empty, which is the trailing space: only two 2023/10
        ' entries are paid within 2023.
        Assert.Equal("370,00 2023/10 2023/10 ", Ui(Function() Ficha.txTotal.Text & " " & Competencias(3)))
        ' the 2023/12 entry was paid in 2024
        Seleciona("2024", "1301")
        ' Base year 2024 shows only the 2023/12 entry, with a total of 70,00.
        Assert.Equal("70,00 2023/12 ", Ui(Function() Ficha.txTotal.Text & " " & Competencias(2)))
        Assert.Equal("", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub Salva_CriticaAnoCompetenciaRubricaEFolhaNormal()
        Ui(Sub()
               ' Leaving the year box with 1800 is refused at once.
               Ficha.txeAnoRef.Text = "1800"
               Evento(Ficha.txeAnoRef, "OnLostFocus", EventArgs.Empty)
           End Sub)
        Assert.Equal("Valor não informado ou inválido.", UltimasMensagens())
        Seleciona("2023", "1301")
        Ui(Sub()
               With Ficha
                   .CRTBAR1.CR_ClicaBotao(3)
                   ' Month 13 is refused as an invalid competence.
                   .MskCompet.Text = "202313"
                   .CRTBAR1.CR_ClicaBotao(6)
                   ' With a valid competence but no rubric, the save is refused again.
                   .MskCompet.Text = "202311"
                   .CRTBAR1.CR_ClicaBotao(6)
                   .TxRubrica.Text = "1351"
                   Escolhe("13000000000191") : .cmdPickList(1).PerformClick()
                   Escolhe("1301") : .cmdPickList(0).PerformClick()
                   ' All fields are now filled, and the 2023/09 competence then fails the
                   ' normal-payroll check. The three refusals come back joined by " | ".
                   .TxValor.Text = "10"
                   ' no normal payroll of 2023/09
                   .MskCompet.Text = "202309"
                   .MskIniVig.Text = "01092023"
                   .CRTBAR1.CR_ClicaBotao(6)
               End With
           End Sub)
        Assert.Equal("Competência inválida. | Rubrica não informada. | " &
                     "Não existe folha normal na ficha financeira para este colaborador para as datas informadas!", UltimasMensagens())
        ' Only the two 2023/10 entries from the data remain, so none of the three saves wrote a
        ' row.
        Assert.Equal("2", Campos("COUNT(*)", Entradas, "finDataCompet BETWEEN 202309 AND 202311"))
    End Sub

    <Fact>
    Public Sub Exclui_RecusaMantemEConfirmacaoLevaOsEventos()
        Seleciona("2023", "1301")
        ' The queued No keeps the entry.
        Respostas.Enqueue(MsgBoxResult.No)
        Ui(Sub()
               Ficha.grGrid.ClicaCelula(1, 0)
               Ficha.CRTBAR1.CR_ClicaBotao(5)
           End Sub)
        Assert.Equal("1", Campos("COUNT(*)", Entradas, "finNroDependente = 0 AND finDataCompet = 202310"))
        ' This time no answer is queued, so the delete goes through and also removes the entry's
        ' events.
        Ui(Sub()
               Ficha.grGrid.ClicaCelula(1, 0)
               Ficha.CRTBAR1.CR_ClicaBotao(5)
           End Sub)
        Assert.Equal("0", Campos("COUNT(*)", Entradas, "finNroDependente = 0 AND finDataCompet = 202310"))
        Assert.Equal("0", Campos("COUNT(*)", Eventos, "finDataCompet = 202310"))
    End Sub

    <Fact>
    Public Sub Reembolso_CriticaPrestadorECoparticipacaoRegravaTotal()
        Dim c As f77ManutFichaBenefCore = AbreCore()
        ' Discards messages raised while the modal screen opened.
        UltimasMensagens()
        Ui(Sub()
               c.cmdIncluiReemb.PerformClick()
               c.txvrReembAnoAtu.Text = "50,00"
               c.cmdGravaReemb.PerformClick()
           End Sub)
        ' the next sequence of the entry's reimbursements, refused without a provider
        Assert.Equal("2 Valor não informado ou inválido.", Ui(Function() c.txNroSeq.Text) & " " & UltimasMensagens())
        ' an existing co-participation is rewritten and the entry's total follows
        Ui(Sub()
               c.SSTab1.Tab = 1
               ' Rewriting row 1 changes its value, not the number of events.
               c.grGridCo.ClicaCelula(1, 0)
               c.txvrCoparticipacao.Text = "35,00"
               c.cmdGravaCopart.PerformClick()
           End Sub)
        Assert.Equal("1 35.00", Campos("COUNT(*), SUM(finVlrCoParticipacao)", Eventos, "finTpEvento = 2"))
        ' The entry's co-participation total follows the rewritten 35.00. The reimbursement total
        ' stays at 100.00 because the new reimbursement was refused.
        Assert.Equal("100.00 35.00", Campos("finVlrReembAnoAtu, finVlrCoParticipacao", Entradas, "finNroDependente = 0 AND finDataCompet = 202310"))
        Assert.Equal("", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub Imprime_CriticaAno()
        Ui(Sub() Ficha.CRTBAR1.CR_ClicaBotao(9))
        Dim r As f77ManutFichaBenefImprime = Ui(Function() Aberta(Of f77ManutFichaBenefImprime)())
        ' The last report file is kept so the test can show that neither click produced a report.
        Dim antes As String = CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo
        Ui(Sub()
               ' The first click, with the year empty, gets "Informe o Ano"; the click after
               ' typing 1700 gets the invalid-year message.
               r.CRTBAR1.CR_ClicaBotao(9)
               r.TxAno.Text = "1700"
               r.CRTBAR1.CR_ClicaBotao(9)
           End Sub)
        Assert.Equal("Informe o Ano para a pesquisa | Ano informado inválido", UltimasMensagens())
        Assert.Equal(antes, CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
    End Sub
End Class
