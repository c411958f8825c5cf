Imports System.IO

''' <summary>Health-plan import, its file layout and deleting an imported lot, opened as a user does:
''' company 001, Benefícios Flexíveis, benefit 1401, Importa Histórico de Descontos; sheet 14.01 of 2014/05 or 2014/06.</summary>
Public Class ImportacaoTests
    Implements IDisposable

    ''' <summary>
    ''' Folder where Prepara writes the import files; the constructor creates it, and files of the
    ''' same name are overwritten on each run.
    ''' </summary>
    Private Shared ReadOnly Pasta As String = Path.Combine(Path.GetTempPath(), "admben-i14")

    ''' <summary>
    ''' Each test starts from the data of importacao.sql with no pick-list answer set. It then
    ''' reaches the import screen through benefit node B1401, tab 2 and cmdImporta, so Tela is open
    ''' before any test body runs.
    ''' </summary>
    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("importacao.sql")
        ' Called only to empty the messages left by earlier tests, so each assertion sees just its
        ' own test's messages.
        UltimasMensagens()
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Directory.CreateDirectory(Pasta)
        Ui(Sub()
               EscolheEmpresa("001")
               Telas.MDIBenef.mnuCadOpc(0).PerformClick()
               With Telas.f77BenefCadGuiaNovo
                   .TVBenef.ClicaNo(.TVBenef.Nodes("B1401"))
                   .SSTab1.Tab = 2
                   .cmdImporta.PerformClick()
               End With
           End Sub)
    End Sub

    ''' <summary>
    ''' Both shared answer hooks are cleared so a later test cannot receive a stale pick-list row or
    ''' file name. Every form but the MDI one is then unloaded, VB6 forms through Unload6. ToList
    ''' copies OpenForms first, because closing a form changes that collection during the loop.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CRPLst80.PL.EscolhaAutomatica = Nothing
        ClsCommonDialog.Escolha = Nothing
        Ui(Sub()
               For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList()
                   If TypeOf f Is VBLibrary.VB6Form Then VBLibrary.VB6Methods.Unload6(f) Else f.Close()
               Next
           End Sub)
    End Sub

    Private Shared ReadOnly Property Tela As f77ManutFichaBenefImportNew
        Get
            Return Telas.f77ManutFichaBenefImportNew
        End Get
    End Property

    ''' <summary>The competence typed (its sheets are listed) and the first sheet checked.</summary>
    Private Shared Sub Folha(ByVal competencia As String)
        Ui(Sub()
               Tela.txeCompet.Text = competencia
               Tela.grCot.ClicaCelula(1, 2)
           End Sub)
    End Sub

    ''' <summary>Supplier, benefit and pay item from the pick-lists, the kind of import (0 fee, 1 reimbursement,
    ''' 2 co-participation; fees added to what exists), then the file written with these lines and chosen with "...".</summary>
    Private Shared Sub Prepara(ByVal tipo As Integer, ByVal arquivo As String, ByVal ParamArray linhas() As String)
        ' Dates and amounts go in the pt-BR form the screen reads, for example "250,00" and
        ' "10/05/2014"; lines are separated by ";" with eleven fields each.
        Dim nome As String = Path.Combine(Pasta, arquivo)
        File.WriteAllLines(nome, linhas)
        ' The "..." button's file dialog is answered by this hook instead of a real window; it
        ' sets the written path and returns True.
        ClsCommonDialog.Escolha = Function(d)
                                      d.FileName = nome
                                      Return True
                                  End Function
        Ui(Sub()
               ' Each Escolhe must come before its click, because the pick-list reads the answer
               ' when it opens. Supplier 14000000000191 is chosen, then 1401 as both benefit and
               ' pay item.
               Escolhe("14000000000191") : Tela.cmdPickList(1).PerformClick()
               Escolhe("1401") : Tela.cmdPickList(0).PerformClick()
               Escolhe("1401") : Tela.cmdPickList(2).PerformClick()
               Tela.opTipoImportacao(tipo).Value = True
               ' Only fee imports choose an action; option 0 adds the imported fees to what
               ' already exists.
               If tipo = 0 Then Tela.opTipoAcao(0).Value = True
               Tela.cmdBusca.PerformClick()
           End Sub)
    End Sub

    Private Shared Sub Escolhe(ByVal codigo As String)
        ' The row whose first column equals codigo is chosen; FindIndex gives -1 when no row
        ' matches.
        CRPLst80.PL.EscolhaAutomatica = Function(pl, linhas) linhas.FindIndex(Function(l) l(0) = codigo)
    End Sub

    ''' <summary>
    ''' Shared by Modal and FechaModal: it becomes True only once the click that opened the modal
    ''' window has returned.
    ''' </summary>
    Private Shared mFim As Boolean

    ''' <summary>Clicks what opens a modal window (run without waiting) and gives the window back once shown.</summary>
    Private Shared Function Modal(Of F As Form)(ByVal botao As Func(Of Button)) As F
        ' Reset first, so a True left by an earlier modal window cannot end FechaModal's wait too
        ' soon.
        mFim = False
        ' Started without waiting, since PerformClick blocks until the modal window closes; mFim
        ' turns True only after that.
        UiInicia(Sub()
                     botao().PerformClick()
                     mFim = True
                 End Sub)
        ' A window not yet open gives Nothing, which counts as False, so the wait lasts until a
        ' window of type F is both open and visible.
        Espera(Function() If(Aberta(Of F)()?.Visible, False))
        Return Ui(Function() Aberta(Of F)())
    End Function

    ''' <summary>SAI on the modal window's toolbar, then waits for the click that opened it to end.</summary>
    Private Shared Sub FechaModal(ByVal barra As CRToolBar80.CRTBAR)
        ' Waiting on mFim lets the opening click finish its own work before the test goes on.
        Ui(Sub() barra.CR_ClicaBotao(1))
        Espera(Function() mFim)
    End Sub

    Private Shared Function AbreEstrutura() As f77EstrutArqImp
        Return Modal(Of f77EstrutArqImp)(Function() Tela.cmdEstrutArqImp(3))
    End Function

    ''' <summary>The log window of the import, "" when none is open.</summary>
    Private Shared Function Log() As String
        ' The log window is found by its caption; its first control holds the text.
        Return Ui(Function() If(Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "Log de Ocorrências")?.Controls(0).Text, ""))
    End Function

    ''' <summary>
    ''' Each row becomes its columns joined by spaces, and rows are joined by "|" in person and
    ''' dependent order, plus sequence order for the CORE table. CONCAT_WS skips NULLs but keeps
    ''' empty strings, so a blank CPF leaves two spaces, as in "80.00  2010-09-09".
    ''' </summary>
    Private Shared Function Linhas(ByVal tabela As String, ByVal colunas As String, ByVal filtro As String) As String
        Return CStr(Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', " & colunas & ") ORDER BY finCodPessoa, finNroDependente" &
                          If(tabela.EndsWith("CORE"), ", finNroSeq", "") & " SEPARATOR '|') AS V FROM " & tabela & " WHERE " & filtro))
    End Function

    <Fact>
    Public Sub ImportaMensalidades_GravaTitularesEDependentesESomaAoQueExiste()
        Folha("201405")
        Prepara(0, "maio.csv",
                "Helena Prado;14014014001;15/03/1980;Helena Prado;14014014001;15/03/1980;250,00;10/05/2014;;;",
                "Helena Prado;14014014001;15/03/1980;Rafael Prado;14014014101;10/02/1984;120,50;10/05/2014;;;",
                "Helena Prado;14014014001;15/03/1980;Lia Prado;;09/09/2010;80,00;10/05/2014;;;",
                "Igor Nunes;14024024002;01/01/1990;Igor Nunes;14024024002;01/01/1990;300,00;10/05/2014;;;",
                "Joana Reis;14034034003;07/07/1988;Joana Reis;14034034003;07/07/1988;90,00;10/05/2014;;;",
                ";14024024002;01/01/1990;Igor Nunes;14024024002;01/01/1990;10,00;10/05/2014;;;",
                "Helena Prado;14014014001;15/03/1980;Helena Prado;14014014001;15/03/1980;50,00;20/05/2014;;;")
        ' the file's layout is defined first (the layout screen makes the default one)
        Ui(Sub() Tela.cmdImporta(1).PerformClick())
        ' The first attempt is refused while no layout exists; opening and closing the layout
        ' screen creates the default one.
        Assert.Equal("Defina a estrutura do arquivo de importação!", UltimasMensagens())
        FechaModal(AbreEstrutura().CRTBAR1)
        ' The lot identifier joins company 001, benefit 1401, competence 201405, its first day,
        ' import kind 0 and the file name.
        Assert.Equal("001_1401_201405_01/05/2014_0_maio.csv", Ui(Function() Tela.txIdProc.Text))
        Ui(Sub() Tela.cmdImporta(1).PerformClick())
        Assert.Equal("1401 0 300.00 14014014001 1980-03-15 14014014001|1401 1 120.50 14014014101 1984-02-10 14014014001|" &
                     "1401 2 80.00  2010-09-09 14014014001|1402 0 300.00 14024024002 1990-01-01 14024024002",
                     Linhas("FICHAFINANC_DETALHE_BENEF", "finCodPessoa, finNroDependente, finValorMonetario, finBenefCPF, finBenefDataNascimento, finBenefCPFTitular",
                            "finDataCompet = 201405"))
        ' All four rows carry the same supplier, benefit and lot identifier.
        Assert.Equal("4 14000000000191 1401 001_1401_201405_01/05/2014_0_maio.csv 2014-06-05",
                     Valor("SELECT CONCAT_WS(' ', COUNT(*), MIN(finCodFornecedor), MIN(finCodBeneficio), MAX(finCodigoIdentificacao), MAX(finDataPagto)) AS V FROM FICHAFINANC_DETALHE_BENEF WHERE finDataCompet = 201405 AND finCodigoIdentificacaoTipo = 1"))
        ' the log and the audit trail name the file chosen
        Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) AS V FROM SIS_TRILHA_AUDITORIA WHERE traTexto = 'Importação Movimento Planos de Saúde maio.csv'")))
        Dim textoLog As String = Log()
        Assert.Contains("Erro: Nenhum colaborador localizado com o CPF informado! Linha Processada: 5", textoLog)
        Assert.Contains("Erro: Nome do titular não informado! Linha Processada: 6", textoLog)
        Assert.Equal("", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub ImportaReembolsos_GravaEventosESomaOsTotais()
        ' The default layout is created first, so the import does not stop at the missing-layout
        ' message.
        FechaModal(AbreEstrutura().CRTBAR1)
        Folha("201405")
        Prepara(1, "reembolso.csv",
                "Helena Prado;14014014001;15/03/1980;Helena Prado;14014014001;15/03/1980;200,00;10/05/2014;12345678000199;Clínica Sol;30,00",
                "Helena Prado;14014014001;15/03/1980;Helena Prado;14014014001;15/03/1980;100,00;11/05/2014;98765432100;Dr. Paulo Lima;",
                "Igor Nunes;14024024002;01/01/1990;Igor Nunes;14024024002;01/01/1990;55,00;10/05/2014;;Sem Documento;",
                "Igor Nunes;14024024002;01/01/1990;Igor Nunes;14024024002;01/01/1990;55,00;10/05/2014;12345678000199;Clínica Sol;abc")
        Ui(Sub() Tela.cmdImporta(1).PerformClick())
        Assert.Equal("1401 0 1 1 12345678000199 Clínica Sol 200.00 30.00|1401 0 2 2 98765432100 Dr. Paulo Lima 100.00 0.00",
                     Linhas("FICHAFINANC_DETALHE_BENEF_CORE", "finCodPessoa, finNroDependente, finNroSeq, finTpInscrPrest, finNrInscrPrest, finNomePrest, finVlrReembAnoAtu, finVlrReembAnoAnt",
                            "finDataCompet = 201405 AND finTpEvento = 1"))
        ' the benefit row carries no fee, only the totals of its events
        Assert.Equal("1401 0 0.00 300.00 30.00 0.00",
                     Linhas("FICHAFINANC_DETALHE_BENEF", "finCodPessoa, finNroDependente, finValorMonetario, finVlrReembAnoAtu, finVlrReembAnoAnt, finVlrCoParticipacao", "finDataCompet = 201405"))
        Assert.Contains("Erro: CPF/CNPJ do Prestador do Serviço não informado! Linha Processada: 3", Log())
        Assert.Contains("Erro: Valor do ano anterior informado inválido! Linha Processada: 4", Log())
    End Sub

    <Fact>
    Public Sub Importa_CompetenciaInvalidaELancamentoForaDaFolhaInterrompem()
        FechaModal(AbreEstrutura().CRTBAR1)
        ' Month 13 is rejected as soon as it is typed.
        Ui(Sub() Tela.txeCompet.Text = "201413")
        Assert.Equal("Competência inválida.", UltimasMensagens())
        Folha("201405")
        ' The first line is dated in June while the sheet is for May, so the run stops. Nothing is
        ' recorded, not even the valid May line after it.
        Prepara(0, "junho.csv",
                "Igor Nunes;14024024002;01/01/1990;Igor Nunes;14024024002;01/01/1990;300,00;10/06/2014;;;",
                "Helena Prado;14014014001;15/03/1980;Helena Prado;14014014001;15/03/1980;250,00;10/05/2014;;;")
        Ui(Sub() Tela.cmdImporta(1).PerformClick())
        Assert.Equal("A data do lançamento não corresponde à vigência da folha selecionada!  Interrompe Processo?", UltimasMensagens())
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) AS V FROM FICHAFINANC_DETALHE_BENEF WHERE finDataCompet = 201405")))
        Assert.Contains("Erro Fatal: Data registro incompatível com a vigência da folha! Linha Processada: 1", Log())
    End Sub

    <Fact>
    Public Sub EstruturaDoArquivo_CriaAPadraoEAlteraUmaPosicao()
        Dim e As f77EstrutArqImp = AbreEstrutura()
        ' The default layout has 11 fields whose positions add up to 66, as positions 1 to 11 in
        ' turn would.
        Assert.Equal("11 66", Valor("SELECT CONCAT_WS(' ', COUNT(*), SUM(bieNroPosicao)) AS V FROM BNF_IMP_ESTRUT"))
        ' Column 1 of the grid holds the field name and column 2 its position; row 7 is "Valor".
        Assert.Equal("Valor", Ui(Function() e.Grid1.get_TextMatrix(7, 1)))
        Ui(Sub()
               e.Grid1.ClicaCelula(7, 0)
               ' The edit is saved with toolbar button 6; a position of 0 is refused with the
               ' message checked below.
               e.CRTBAR1.CR_ClicaBotao(4)
               e.txAgrupamento.Text = "0"
               e.CRTBAR1.CR_ClicaBotao(6)
           End Sub)
        Assert.Equal("O número da posição do campo no arquivo deve ser númerico e maior que zero!", UltimasMensagens())
        Ui(Sub()
               e.txAgrupamento.Text = "12"
               e.CRTBAR1.CR_ClicaBotao(6)
           End Sub)
        ' The grid row and BNF_IMP_ESTRUT both show field 7 moved to position 12.
        Assert.Equal("Valor 12", Valor("SELECT CONCAT_WS(' ', bieNomeCampo, bieNroPosicao) AS V FROM BNF_IMP_ESTRUT WHERE bieNroCampo = 7"))
        Assert.Equal("12", Ui(Function() e.Grid1.get_TextMatrix(7, 2)))
        Assert.Equal("", UltimasMensagens())
        FechaModal(e.CRTBAR1)
    End Sub

    <Fact>
    Public Sub ExclusaoDeLote_ReembolsosRecalculamTotaisEMensalidadesLevamOsEventos()
        ' Deleting a lot without a checked sheet is refused first.
        Ui(Sub()
               Tela.txeCompet.Text = "201406"
               Tela.cmdDesfaz.PerformClick()
           End Sub)
        Assert.Equal("Nenhuma folha selecionada.", UltimasMensagens())
        Ui(Sub() Tela.grCot.ClicaCelula(1, 2))
        Dim d As f77ImpDespBenef = Modal(Of f77ImpDespBenef)(Function() Tela.cmdDesfaz)
        Ui(Sub()
               ' Deleting reimbursements (option 1) sets both reimbursement totals to zero but
               ' keeps the benefit rows and the 40.00 co-participation. Only the event of type 2
               ' remains in the CORE table.
               d.opTipoImportacao(1).Value = True
               d.cmdProcessa.PerformClick()
           End Sub)
        Assert.Equal("1401 0 0.00 0.00 0.00|1401 1 0.00 0.00 40.00|1402 0 0.00 0.00 0.00",
                     Linhas("FICHAFINANC_DETALHE_BENEF", "finCodPessoa, finNroDependente, finVlrReembAnoAtu, finVlrReembAnoAnt, finVlrCoParticipacao", "finDataCompet = 201406"))
        Assert.Equal("1401 1 2", Linhas("FICHAFINANC_DETALHE_BENEF_CORE", "finCodPessoa, finNroDependente, finTpEvento", "finDataCompet = 201406"))
        Ui(Sub()
               ' Fee deletion runs second and removes the benefit rows together with their
               ' remaining events, as the warning message says.
               d.opTipoImportacao(0).Value = True
               d.cmdProcessa.PerformClick()
           End Sub)
        Assert.StartsWith("Na exclusão de mensalidades, os reembolsos e coparticipações também são excluídos", UltimasMensagens())
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) AS V FROM FICHAFINANC_DETALHE_BENEF WHERE finDataCompet = 201406")))
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) AS V FROM FICHAFINANC_DETALHE_BENEF_CORE WHERE finDataCompet = 201406")))
        FechaModal(d.CRTBAR1)
    End Sub
End Class
