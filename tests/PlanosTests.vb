Imports CRToolBar80.crEnumTBBotoes

''' <summary>
''' The plans of a benefit (f76BenefPlanos, f77BenefPlanoEdita), their value bands
''' (f77BenefPlanoFaixaEdita) and the annual readjustment (f77BenefPlanoAjusteAnual, F77VisualizaReajuste), opened as
''' a user does: company 002, Cadastros › Benefícios Flexíveis, benefit 09AM, "Planos". Data: tests/data/planos.sql.
''' </summary>
Public Class PlanosTests
    Implements IDisposable

    Private Const Imprime As CRToolBar80.crEnumTBBotoes = 9

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a fresh session and the
    ''' planos.sql data, with the Planos screen of benefit 09AM open. The final UltimasMensagens
    ''' call throws away the messages raised while navigating, so each later assertion sees only the
    ''' messages caused by its own steps.
    ''' </summary>
    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("planos.sql")
        ' Clears any list chooser a previous test left behind, so no list that opens during
        ' navigation gets answered automatically.
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               EscolheEmpresa("002")
               Telas.MDIBenef.mnuCadOpc(0).PerformClick()
               With Telas.f77BenefCadGuiaNovo
                   ' Tree node keys carry a prefix before the benefit code, here "B" plus 09AM.
                   .TVBenef.ClicaNo(.TVBenef.Nodes("B09AM"))
                   .cmdPlanos.PerformClick()
               End With
           End Sub)
        UltimasMensagens()
    End Sub

    ''' <summary>
    ''' Runs after each test and unloads every open VB6 form except the MDI parent. Reversing the
    ''' open order closes the forms opened last, such as modal editors, before the forms that opened
    ''' them. ToList takes a snapshot first, because unloading changes Application.OpenForms while
    ''' it is being enumerated.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).Reverse().ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
    End Sub

    Private Shared ReadOnly Property Planos As f76BenefPlanos
        Get
            Return Telas.f76BenefPlanos
        End Get
    End Property

    ''' <summary>
    ''' Tests call this after pressing Sair so that database assertions run only once the modal
    ''' editor has really closed.
    ''' </summary>
    Private Shared Sub EsperaFechar(Of F As Form)()
        Espera(Function() Aberta(Of F)() Is Nothing)
    End Sub

    ''' <summary>plan/type/band=value (age from-to, company %, points) of the bands in the table.</summary>
    Private Shared Function Faixas(Optional ByVal tabela As String = "BNF_PLANO_VALOR") As String
        ' The CAST to DOUBLE drops trailing zeros from decimal columns, so 1480.50 prints as
        ' 1480.5 and 50.00 prints as 50. Linhas joins the rows with "; ", as the expected strings
        ' show.
        Return Linhas("SELECT CONCAT(bpvCodPlano, '/', bpvTipoBeneficiario, '/', bpvNroFaixa, '=', CAST(bpvValor AS DOUBLE), ' (', bpvIdadeInicial, '-'," &
                      " bpvIdadeLimite, ', ', CAST(bpvPercEmpresa AS DOUBLE), '%, ', bpvNroPontos, ')') AS x FROM " & tabela)
    End Function

    Private Shared Function Nos(ByVal arvore As VBLibrary.VB6TreeView) As String
        ' Node 1 is left out. Nodes 2 through Count are joined, so a tree with four nodes yields
        ' three texts. A tree with no nodes would give Range a count of -1, and Range throws on
        ' that.
        Return String.Join("; ", Enumerable.Range(2, arvore.Nodes.Count - 1).Select(Function(i) arvore.Nodes(i).Text))
    End Function

    Private Shared Sub SelecionaPlano(ByVal codPlano As String)
        ' Plan node keys are "P" plus the plan code, for example "PENF".
        Ui(Sub() Planos.TWPlanos.ClicaNo(Planos.TWPlanos.Nodes("P" & codPlano)))
    End Sub

    ''' <summary>The filled rows of a bands grid, one "|"-joined row each.</summary>
    Private Shared Function Grade(ByVal g As VBLibrary.VB6MSFlexGrid) As String
        ' Row 0 is skipped, and so is any row whose first column is empty. TrimEnd strips the
        ' empty trailing cells of group rows, so a row like "1|Titular|||||" comes out as
        ' "1|Titular".
        Return String.Join("; ", Enumerable.Range(1, g.Rows - 1).Where(Function(r) g.get_TextMatrix(r, 0) <> "").Select(
                           Function(r) String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.get_TextMatrix(r, c))).TrimEnd("|"c)))
    End Function

    <Fact>
    Public Sub IncluiEEditaPlano()
        Assert.Equal("APT-Apartamento I09; ENF-Enfermaria I09; ODO-Odonto I09", Ui(Function() Nos(Planos.TWPlanos)))
        ' When the unit list opens, the row whose first column is "PC" is chosen.
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "PC")
        Dim f As f77BenefPlanoEdita = AbreModal(Of f77BenefPlanoEdita)(Sub() Planos.cmdIncPlano.PerformClick())
        Ui(Sub()
               f.txCodPlano.Text = "COP"
               f.txDenom.Text = "Coparticipação I09"
               ' The unit list is answered by the chooser set above, which fills txUnidade and the
               ' unit label asserted below.
               f.cmdPlst.PerformClick()
               ' The saved row below shows that option index 1 is stored as bnpAnoMes = 1. The
               ' edit of ODO shows that index 0 is stored as 0.
               f.opAdmLim(1).Value = True
               f.chkValorAdicional.Value = 1
           End Sub)
        Assert.Equal("Inclui Plano de Benefício|PC|Percentual do salário", Ui(Function() f.lblTitulo.Caption & "|" & f.txUnidade.Text & "|" & f.lblUnidade.Caption))
        Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
        Botao(Function() f.CRTBAR1, crBotaoSair)
        EsperaFechar(Of f77BenefPlanoEdita)()
        ' The row is stored under company 001 even though company 002 was chosen while navigating.
        Assert.Equal("001/09AM/COP/Coparticipação I09/PC/1/1",
                     Valor("SELECT CONCAT_WS('/', bnpCodEmpresa, bnpCodBeneficio, bnpCodPlano, bnpDenominacao, bnpUnidade, bnpAnoMes," &
                           " bnpUsaValorAdicional) AS V FROM BNF_BENEFICIO_PLANO WHERE bnpCodPlano = 'COP'"))
        ' The tree refreshes after the modal closes, so the test polls. COP appears sorted between
        ' APT and ENF.
        Espera(Function() Nos(Planos.TWPlanos) = "APT-Apartamento I09; COP-Coparticipação I09; ENF-Enfermaria I09; ODO-Odonto I09")

        SelecionaPlano("ODO")
        f = AbreModal(Of f77BenefPlanoEdita)(Sub() Planos.cmdEditPlano.PerformClick())
        ' In edit mode the plan code box is disabled, and the stored unit, option and flag are
        ' loaded into the controls.
        Assert.Equal("Edita Plano de Benefício|ODO|False|Odonto I09|VL|Valor|True|0",
                     Ui(Function() f.lblTitulo.Caption & "|" & f.txCodPlano.Text & "|" & f.txCodPlano.Enabled & "|" & f.txDenom.Text & "|" &
                                   f.txUnidade.Text & "|" & f.lblUnidade.Caption & "|" & f.opAdmLim(1).Value & "|" & f.chkValorAdicional.Value))
        Ui(Sub()
               f.txDenom.Text = "Odontológico I09"
               f.opAdmLim(0).Value = True
           End Sub)
        Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
        Botao(Function() f.CRTBAR1, crBotaoSair)
        EsperaFechar(Of f77BenefPlanoEdita)()
        Assert.Equal("Odontológico I09/VL/0/0", Valor("SELECT CONCAT_WS('/', bnpDenominacao, bnpUnidade, bnpAnoMes, bnpUsaValorAdicional) AS V" &
                                                     " FROM BNF_BENEFICIO_PLANO WHERE bnpCodPlano = 'ODO'"))
        Espera(Function() Nos(Planos.TWPlanos).Contains("ODO-Odontológico I09"))
        ' An empty result shows that neither save raised any message.
        Assert.Equal("", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub CriticasDoPlano()
        Dim f As f77BenefPlanoEdita = AbreModal(Of f77BenefPlanoEdita)(Sub() Planos.cmdIncPlano.PerformClick())
        ' Each call applies one more change on top of the earlier ones and presses Gravar. Because
        ' the form keeps its state, the checks fire in sequence: missing plan code, then missing
        ' unit, then duplicate code.
        Dim critica = Function(prepara As Action) As String
                          Ui(prepara)
                          Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
                          Return UltimasMensagens()
                      End Function
        Assert.Equal("Plano não informado.", critica(Sub() f.txDenom.Text = "Enfermaria Nova"))
        ' The code is now filled but the unit is still empty, so the unit check is the one that
        ' fails.
        Assert.Equal("Valor não informado ou inválido.", critica(Sub() f.txCodPlano.Text = "ENF"))
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "VL")
        Assert.Equal("Registro já cadastrado.", critica(Sub() f.cmdPlst.PerformClick()))
        ' The rejected duplicate left the existing ENF row untouched.
        Assert.Equal("Enfermaria I09", Valor("SELECT bnpDenominacao AS V FROM BNF_BENEFICIO_PLANO WHERE bnpCodPlano = 'ENF'"))
        ' Respostas supplies the answer to the next message box. Answering No to the
        ' pending-operation question still lets the form close, as the wait that follows shows.
        Respostas.Enqueue(MsgBoxResult.No)
        Botao(Function() f.CRTBAR1, crBotaoSair)
        EsperaFechar(Of f77BenefPlanoEdita)()
        Assert.Equal("A tela tem uma operação em andamento. Deseja concluí-la pela barra de ferramentas?", UltimasMensagens())
    End Sub

    ''' <summary>A plan an individual option uses stays; another goes with its bands.</summary>
    <Fact>
    Public Sub ExcluiPlano()
        SelecionaPlano("APT")
        Ui(Sub() Planos.cmdExcPlano.PerformClick())
        ' APT is blocked by a linked individual option, and the message names that table after a
        ' line break.
        Assert.Equal("Exclusão não permitida: existem registros vinculados em" & vbCrLf & "Opção Individual", UltimasMensagens())
        SelecionaPlano("ODO")
        Ui(Sub() Planos.cmdExcPlano.PerformClick())
        ' No answer is queued for the confirmation, yet the queries below show that the plan and
        ' its bands were deleted.
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("APT; ENF", Linhas("SELECT bnpCodPlano AS x FROM BNF_BENEFICIO_PLANO"))
        Assert.Equal("APT; ENF", Linhas("SELECT DISTINCT bpvCodPlano AS x FROM BNF_PLANO_VALOR"))
        Assert.Equal("APT-Apartamento I09; ENF-Enfermaria I09", Ui(Function() Nos(Planos.TWPlanos)))
        ' After the deletion no plan is selected, so the band and readjustment buttons are
        ' disabled.
        Assert.Equal("False False False", Ui(Function() $"{Planos.cmdIncFaixa.Enabled} {Planos.cmdAjuAnual.Enabled} {Planos.cmdExcFaixa.Enabled}"))
    End Sub

    <Fact>
    Public Sub MantemFaixas()
        SelecionaPlano("ENF")
        ' The grid shows a group row per beneficiary type, then type/band rows with value, initial
        ' age, age limit, company % and points. Numbers are shown with five decimals and a comma
        ' separator.
        Assert.Equal("1|Titular; 1/1|200,00000|0|29|50,00000|2; 1/2|350,00000|30|0|40,00000|3; 2|Dependente; 2/1|120,00000|0|0|0,00000|1",
                     Ui(Function() Grade(Planos.grFaixa)))

        ' a new band of type 1 takes the next number
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "1")
        ' Type 1 already has bands 1 and 2, so the new band is numbered 3.
        Dim f As f77BenefPlanoFaixaEdita = AbreModal(Of f77BenefPlanoFaixaEdita)(Sub() Planos.cmdIncFaixa.PerformClick())
        Ui(Sub()
               f.cmdPlst.PerformClick()
               ' "1.480,5" uses a dot for thousands and a comma for decimals and is saved as
               ' 1480.5. An empty age limit is saved as 0.
               f.txValor.Text = "1.480,5"
               f.txIdadeInicial.Text = "59"
               f.txIdadeLimite.Text = ""
               f.txPercEmp.Text = "35,5"
               f.txNroPontos.Text = "4"
           End Sub)
        Assert.Equal("Titular|3", Ui(Function() f.lblTpBenef.Caption & "|" & f.txNroFaixa.Text))
        Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
        ' After a successful save the Gravar button is no longer active.
        Assert.False(Ui(Function() f.CRTBAR1.CR_BotaoAtivo(BOTAO_GRAVAR)))
        Botao(Function() f.CRTBAR1, crBotaoSair)
        EsperaFechar(Of f77BenefPlanoFaixaEdita)()
        Assert.Contains("ENF/1/3=1480.5 (59-0, 35.5%, 4)", Faixas())
        Espera(Function() Grade(Planos.grFaixa).Contains("1/3|1.480,50000|59|0|35,50000|4"))

        ' double click on a band edits it
        Dim linha As Integer = Ui(Function() Enumerable.Range(1, Planos.grFaixa.Rows - 1).First(Function(r) Planos.grFaixa.get_TextMatrix(r, 0) = "2/1"))
        ' The third argument makes the click a double click, which opens the editor for that band.
        f = AbreModal(Of f77BenefPlanoFaixaEdita)(Sub() Planos.grFaixa.ClicaCelula(linha, 1, True))
        ' In edit mode the type chooser is disabled and the fields are loaded from the stored
        ' band.
        Assert.Equal("2|Dependente|1|120,00000|0|0|0,00000|1|False",
                     Ui(Function() f.txTpBenef.Text & "|" & f.lblTpBenef.Caption & "|" & f.txNroFaixa.Text & "|" & f.txValor.Text & "|" &
                                   f.txIdadeInicial.Text & "|" & f.txIdadeLimite.Text & "|" & f.txPercEmp.Text & "|" & f.txNroPontos.Text & "|" &
                                   f.cmdPlst.Enabled))
        Ui(Sub()
               f.txValor.Text = "130"
               f.txIdadeLimite.Text = "24"
           End Sub)
        Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
        Botao(Function() f.CRTBAR1, crBotaoSair)
        EsperaFechar(Of f77BenefPlanoFaixaEdita)()

        ' a band is deleted after it is clicked
        Ui(Sub()
               ' Deleting needs a band row to be clicked first.
               Dim r As Integer = Enumerable.Range(1, Planos.grFaixa.Rows - 1).First(Function(i) Planos.grFaixa.get_TextMatrix(i, 0) = "1/2")
               Planos.grFaixa.ClicaCelula(r, 0)
               Planos.cmdExcFaixa.PerformClick()
           End Sub)
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        ' Only ENF 1/2 is gone. The remaining bands keep their numbers, so ENF/1/3 is not
        ' renumbered, and the bands of the other plans are unchanged.
        Assert.Equal("APT/1/1=400 (0-0, 50%, 0); APT/2/1=250 (0-0, 20%, 0); ENF/1/1=200 (0-29, 50%, 2); ENF/1/3=1480.5 (59-0, 35.5%, 4); " &
                     "ENF/2/1=130 (0-24, 0%, 1); ODO/1/1=80 (0-0, 100%, 0)", Faixas())
        Assert.DoesNotContain("1/2|", Ui(Function() Grade(Planos.grFaixa)))

        ' a band clicked in one plan cannot be deleted from the next plan selected
        Ui(Sub() Planos.grFaixa.ClicaCelula(Enumerable.Range(1, Planos.grFaixa.Rows - 1).First(Function(i) Planos.grFaixa.get_TextMatrix(i, 0) = "1/1"), 0))
        ' Changing plan clears the clicked band, so delete is disabled for ODO.
        SelecionaPlano("ODO")
        Assert.False(Ui(Function() Planos.cmdExcFaixa.Enabled))
    End Sub

    ''' <summary>The band screen's checks, in order; a band an individual option uses cannot be deleted.</summary>
    <Fact>
    Public Sub CriticasDaFaixa()
        SelecionaPlano("APT")
        Dim f As f77BenefPlanoFaixaEdita = AbreModal(Of f77BenefPlanoFaixaEdita)(Sub() Planos.cmdIncFaixa.PerformClick())
        ' Same accumulating pattern as the plan checks: each step fixes the previous failure and
        ' exposes the next check.
        Dim critica = Function(prepara As Action) As String
                          Ui(prepara)
                          Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
                          Return UltimasMensagens()
                      End Function
        ' A value alone is not enough; the beneficiary type is checked first.
        Assert.Equal("Tipo de beneficiário não informado.", critica(Sub() f.txValor.Text = "10"))
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "2")
        Assert.Equal("Valor inválido.", critica(Sub()
                                                    f.cmdPlst.PerformClick()
                                                    f.txValor.Text = "dez"
                                                End Sub))
        Assert.Equal("Idade inicial maior que a idade limite.", critica(Sub()
                                                                           f.txValor.Text = "10"
                                                                           f.txIdadeInicial.Text = "40"
                                                                           f.txIdadeLimite.Text = "18"
                                                                       End Sub))
        Assert.Equal("O percentual deve estar entre 0 e 100.", critica(Sub()
                                                                          ' With the limit set to 0 and the initial age still
                                                                          ' 40, the age check passes, so a limit of 0 is not
                                                                          ' compared. The percentage 100,01 then exceeds 100.
                                                                          f.txIdadeLimite.Text = "0"
                                                                          f.txPercEmp.Text = "100,01"
                                                                      End Sub))
        Respostas.Enqueue(MsgBoxResult.No)
        Botao(Function() f.CRTBAR1, crBotaoSair)
        EsperaFechar(Of f77BenefPlanoFaixaEdita)()
        Assert.Equal("A tela tem uma operação em andamento. Deseja concluí-la pela barra de ferramentas?", UltimasMensagens())

        Ui(Sub()
               ' Grid row 2 of APT is band 1/1; row 1 is the "Titular" group row.
               Planos.grFaixa.ClicaCelula(2, 0)
               Planos.cmdExcFaixa.PerformClick()
           End Sub)
        Assert.Equal("Exclusão não permitida: existem registros vinculados em" & vbCrLf & "Opção Individual", UltimasMensagens())
        ' None of the rejected attempts wrote a band, and the blocked delete left 1/1 in place.
        Assert.Equal("APT/1/1=400 (0-0, 50%, 0); APT/2/1=250 (0-0, 20%, 0)", Linhas("SELECT CONCAT(bpvCodPlano, '/', bpvTipoBeneficiario, '/'," &
                     " bpvNroFaixa, '=', CAST(bpvValor AS DOUBLE), ' (', bpvIdadeInicial, '-', bpvIdadeLimite, ', ', CAST(bpvPercEmpresa AS DOUBLE), '%, ', bpvNroPontos, ')') AS x" &
                     " FROM BNF_PLANO_VALOR WHERE bpvCodPlano = 'APT'"))
    End Sub

    ''' <summary>ENF by 5%: 200 → 210, 350 → 367.50, 120 → 126 in the scratch table; Visualiza shows them, Efetiva
    ''' writes them into the plan's bands, the print goes to rbbeesT.</summary>
    <Fact>
    Public Sub ReajusteAnual()
        SelecionaPlano("ENF")
        Ui(Sub() Planos.cmdAjuAnual.PerformClick())
        ' The readjustment form is taken from the open forms instead of through AbreModal.
        Dim f As f77BenefPlanoAjusteAnual = Ui(Function() Aberta(Of f77BenefPlanoAjusteAnual)())
        ' The additional value box is hidden for ENF, while APT's readjustment fills it.
        Assert.False(Ui(Function() f.txValorAdicional.Visible))
        Ui(Sub()
               f.txPercentual.Text = "5"
               f.cmdReajuste.PerformClick()
           End Sub)
        Assert.Equal("Reajuste Realizado com sucesso!", UltimasMensagens())
        ' The scratch table keeps the old value, the additional value and the percentage next to
        ' the new value: 200 × 1.05 = 210 and 350 × 1.05 = 367.5.
        Assert.Equal("ENF/1/1=210 (0-29, 50%, 2) antes 200 +0 5%; ENF/1/2=367.5 (30-0, 40%, 3) antes 350 +0 5%; " &
                     "ENF/2/1=126 (0-0, 0%, 1) antes 120 +0 5%",
                     Linhas("SELECT CONCAT(bpvCodPlano, '/', bpvTipoBeneficiario, '/', bpvNroFaixa, '=', CAST(bpvValor AS DOUBLE), ' (', bpvIdadeInicial, '-'," &
                            " bpvIdadeLimite, ', ', CAST(bpvPercEmpresa AS DOUBLE), '%, ', bpvNroPontos, ') antes ', CAST(bpvValorAntigo AS DOUBLE), ' +'," &
                            " CAST(bpvValorAdicional AS DOUBLE), ' ', CAST(bpvPercentual AS DOUBLE), '%') AS x FROM BNF_PLANO_VALOR_TEMP"))
        ' The real bands keep their old values until Efetiva is pressed.
        Assert.Contains("ENF/1/1=200 (0-29, 50%, 2)", Faixas())

        Dim v As F77VisualizaReajuste = AbreModal(Of F77VisualizaReajuste)(Sub() f.cmdVisualiza.PerformClick())
        ' The viewer's grid is filled only after the plan node is clicked. It adds the old value,
        ' new value, percentage and additional value columns.
        Ui(Sub() v.TWPlanos.ClicaNo(v.TWPlanos.Nodes("PENF")))
        Assert.Equal("1|Titular; 1/1|210,00000|0|29|50,00000|2|200,00000|210,00000|5,00000|0,00000; " &
                     "1/2|367,50000|30|0|40,00000|3|350,00000|367,50000|5,00000|0,00000; " &
                     "2|Dependente; 2/1|126,00000|0|0|0,00000|1|120,00000|126,00000|5,00000|0,00000", Ui(Function() Grade(v.grFaixa)))
        Botao(Function() v.CRTBAR1, crBotaoSair)
        EsperaFechar(Of F77VisualizaReajuste)()

        Ui(Sub() f.cmdEfetiva.PerformClick())
        ' Two messages joined by " | ": the confirmation, answered without a queued response, and
        ' then the success message.
        Assert.Equal("Confirma efetivação do reajuste do plano selecionado? | Efetivação realizada com sucesso!", UltimasMensagens())
        ' Only ENF's bands took the new values.
        Assert.Equal("APT/1/1=400 (0-0, 50%, 0); APT/2/1=250 (0-0, 20%, 0); ENF/1/1=210 (0-29, 50%, 2); ENF/1/2=367.5 (30-0, 40%, 3); " &
                     "ENF/2/1=126 (0-0, 0%, 1); ODO/1/1=80 (0-0, 100%, 0)", Faixas())

        ' The test presses this toolbar button and then reads the last file the report manager
        ' wrote.
        Botao(Function() f.CRTBAR1, Imprime)
        Dim r As String = Ui(Function() IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
        Assert.Contains("RPT\rbbeesT.rpt", r)
        ' The selection formula filters on company 001 and benefit 09AM.
        Assert.Contains("Fórmula de seleção: {BENEFICIO.bnfCodEmpresa} = '001' AND {PRESTADOR_BENEFICIO.prsCodEmpresa} = '001'" &
                        " AND {BENEFICIO.bnfCodBeneficio} = '09AM'" & vbLf, r)
    End Sub

    ''' <summary>APT uses an additional value: 10% plus 5.00 gives 400 → 445 and 250 → 280. The checks: nothing to
    ''' make effective yet, no percentage, no additional value; a second readjustment asks before replacing.</summary>
    <Fact>
    Public Sub ReajusteComValorAdicional()
        SelecionaPlano("APT")
        Ui(Sub() Planos.cmdAjuAnual.PerformClick())
        Dim f As f77BenefPlanoAjusteAnual = Ui(Function() Aberta(Of f77BenefPlanoAjusteAnual)())
        ' With nothing in the scratch table for APT, Efetiva refuses.
        Ui(Sub() f.cmdEfetiva.PerformClick())
        Assert.Equal("Não há reajuste calculado para ser efetivado!", UltimasMensagens())
        Ui(Sub() f.cmdReajuste.PerformClick())
        Assert.Equal("Valor não informado ou inválido.", UltimasMensagens())
        Ui(Sub()
               ' A percentage without the additional value that APT uses fails with the same
               ' message, and nothing is written to the scratch table.
               f.txPercentual.Text = "10"
               f.cmdReajuste.PerformClick()
           End Sub)
        Assert.Equal("Valor não informado ou inválido.", UltimasMensagens())
        Assert.Equal(0L, Valor("SELECT COUNT(*) AS V FROM BNF_PLANO_VALOR_TEMP"))

        Ui(Sub()
               ' The percentage is applied before the sum is added: 400 × 1.10 + 5 = 445 and 250 ×
               ' 1.10 + 5 = 280. Adding first would give 445.5.
               f.txValorAdicional.Text = "5"
               f.cmdReajuste.PerformClick()
           End Sub)
        Assert.Equal("Reajuste Realizado com sucesso!", UltimasMensagens())
        Assert.Equal("APT/1/1=445; APT/2/1=280", Linhas("SELECT CONCAT(bpvCodPlano, '/', bpvTipoBeneficiario, '/', bpvNroFaixa, '=', CAST(bpvValor AS DOUBLE))" &
                                                       " AS x FROM BNF_PLANO_VALOR_TEMP"))
        ' Answering No to the replace question keeps the earlier readjustment: the scratch values
        ' stay at 445 and 280.
        Respostas.Enqueue(MsgBoxResult.No)
        Ui(Sub()
               f.txPercentual.Text = "20"
               f.cmdReajuste.PerformClick()
           End Sub)
        Assert.Equal("Já existe um reajuste para este plano, deseja substituir o reajuste atual?", UltimasMensagens())
        Assert.Equal("APT/1/1=445; APT/2/1=280", Linhas("SELECT CONCAT(bpvCodPlano, '/', bpvTipoBeneficiario, '/', bpvNroFaixa, '=', CAST(bpvValor AS DOUBLE))" &
                                                       " AS x FROM BNF_PLANO_VALOR_TEMP"))

        ' decimals below one, written with a comma
        Respostas.Enqueue(MsgBoxResult.Yes)
        Ui(Sub()
               f.txPercentual.Text = "0,5"
               f.txValorAdicional.Text = "0,5"
               f.cmdReajuste.PerformClick()
           End Sub)
        Assert.Equal("Já existe um reajuste para este plano, deseja substituir o reajuste atual? | Reajuste Realizado com sucesso!", UltimasMensagens())
        Assert.Equal("APT/1/1=402.5; APT/2/1=251.75", Linhas("SELECT CONCAT(bpvCodPlano, '/', bpvTipoBeneficiario, '/', bpvNroFaixa, '=', CAST(bpvValor AS DOUBLE))" &
                                                            " AS x FROM BNF_PLANO_VALOR_TEMP"))
    End Sub
End Class
