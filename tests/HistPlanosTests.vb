Imports CRToolBar80.crEnumTBBotoes

''' <summary>
''' The historic plans of a competence, from the "Histórico/Composição Valores" tab of
''' Cadastros › Benefícios Flexíveis (f77BenefCadGuiaNovo): "Geração" copies the current plans and bands into the
''' history; "Edição" opens f77BenefPlanosHist with f77BenefPlanoHistEdita and f77BenefPlanoHistFaixaEdita.
''' Data: tests/data/histplanos.sql; company 001, health benefit 10AM, the history of 2024/03.
''' </summary>
Public Class HistPlanosTests
    Implements IDisposable

    ''' <summary>
    ''' This is the question Geração asks when the competence already has history; the leading space
    ''' is part of the text compared.
    ''' </summary>
    Private Const Prompt As String = " Existem ocorrências de Plano Histórico para esta competência! Remove conteúdo anterior?"

    Public Sub New()
        Sessao.Inicia()
        ' The fixture is loaded before the guide opens, so the competence list and the trees read
        ' its rows.
        Sessao.Recarrega("histplanos.sql")
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               EscolheEmpresa("001")
               Telas.MDIBenef.mnuCadOpc(0).PerformClick()
               With Telas.f77BenefCadGuiaNovo
                   ' Benefit 10AM is the node keyed "B10AM". Tab 2 is the third tab, which holds
                   ' Geração and Edição.
                   .TVBenef.ClicaNo(.TVBenef.Nodes("B10AM"))
                   .SSTab1.Tab = 2
               End With
           End Sub)
        ' The messages raised while the guide opens are dropped, so each test's UltimasMensagens
        ' holds only its own.
        UltimasMensagens()
    End Sub

    ''' <summary>Closes the screens left open, discarding pending edits ("No" to the exit question).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               ' The screen opened last is unloaded first, so an edit screen closes before the
               ' f77BenefPlanosHist behind it; MDIBenef stays open for the next test.
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).Reverse().ToList()
                   Respostas.Enqueue(MsgBoxResult.No)
                   VBLibrary.VB6Methods.Unload6(f)
                   ' A form with nothing pending asks no question, so its unused answer is cleared
                   ' here rather than left for the next form's unload.
                   Respostas.Clear()
               Next
           End Sub)
        ' The exit questions raised above are taken off so they don't carry into another test.
        UltimasMensagens()
    End Sub

    Private Shared ReadOnly Property Guia As f77BenefCadGuiaNovo
        Get
            Return Telas.f77BenefCadGuiaNovo
        End Get
    End Property

    Private Shared ReadOnly Property Hist As f77BenefPlanosHist
        Get
            ' Aberta gives Nothing when the screen is not open, which Regra_Edicao_CriticasDoPlano
            ' checks after a refused competence.
            Return Aberta(Of f77BenefPlanosHist)()
        End Get
    End Property

    Private Shared Sub FechaPlano()
        Botao(Function() Aberta(Of f77BenefPlanoHistEdita)().CRTBAR1, crBotaoSair)
        ' The wait keeps the next query or tree check from running while the plan screen is still
        ' open.
        Espera(Function() Aberta(Of f77BenefPlanoHistEdita)() Is Nothing)
    End Sub

    ''' <summary>The historic plans of a competence: code|name|unit|year-month flag.</summary>
    Private Shared Function Planos(ByVal compet As Integer) As String
        ' CONCAT_WS puts "|" between the four columns, for example "10B|Básico I10|VL|0". The last
        ' column is 0 or 1 according to which opAdmLim option was saved, with opAdmLim(1) giving
        ' 1.
        Return Linhas("SELECT CONCAT_WS('|', bnpCodPlano, bnpDenominacao, bnpUnidade, bnpAnoMes) AS x FROM BNF_BENEFICIO_HIST_PLANO" &
                      " WHERE bnpCodBeneficio = '10AM' AND bnpCompetencia = " & compet)
    End Function

    ''' <summary>The historic bands of a competence: plan/type/band=value (ages, company %, points).</summary>
    Private Shared Function Faixas(ByVal compet As Integer) As String
        ' Multiplying by 1e0 turns the decimals into doubles, so 120.50000 prints as 120.5 and 95
        ' prints without decimals, for example "10B/1/2=180.25 (19-0, 40%, 2)".
        Return Linhas("SELECT CONCAT(bpvCodPlano, '/', bpvTipoBeneficiario, '/', bpvNroFaixa, '=', bpvValor * 1e0, ' (', bpvIdadeInicial, '-'," &
                      " bpvIdadeLimite, ', ', bpvPercEmpresa * 1e0, '%, ', bpvNroPontos, ')') AS x FROM BNF_PLANO_HIST_VALOR" &
                      " WHERE bpvCodBeneficio = '10AM' AND bpvCompetencia = " & compet)
    End Function

    Private Shared Sub Gera(ByVal compet As String)
        Ui(Sub()
               ' The competence is typed as the user sees it, for example "2024/04".
               Guia.txeCompet.Text = compet
               Guia.cmdGerPlanoHist.PerformClick()
           End Sub)
    End Sub

    Private Shared Function Competencias() As String
        ' List2 has one entry per competence with history, for example "2024/03; 2024/04" after a
        ' generation.
        Return Ui(Function() String.Join("; ", Enumerable.Range(0, Guia.List2.ListCount).Select(Function(i) Guia.List2.List(i))))
    End Function

    ''' <summary>Picks the competence in the list and opens "Edição".</summary>
    Private Shared Sub AbreEdicao(ByVal compet As String)
        ' First throws if the competence is not in List2, so opening an unknown competence fails
        ' here.
        Ui(Sub() Guia.List2.ListIndex = Enumerable.Range(0, Guia.List2.ListCount).First(Function(i) Guia.List2.List(i) = compet))
        ' The click shows f77BenefPlanosHist modally, so it goes through AbreModal, as every click
        ' that shows a modal screen does in this file.
        AbreModal(Of f77BenefPlanosHist)(Sub() Guia.cmdEditaPlanoHist.PerformClick())
    End Sub

    Private Shared Function Nos() As String
        ' VB6 tree nodes count from 1, so starting at 2 skips the first node. Each remaining node
        ' reads as code-name, for example "10B-Básico antigo I10".
        Return Ui(Function() String.Join("; ", Enumerable.Range(2, Hist.TWPlanos.Nodes.Count - 1).Select(Function(i) Hist.TWPlanos.Nodes(i).Text)))
    End Function

    Private Shared Sub SelecionaPlano(ByVal codPlano As String)
        ' Plan nodes are keyed "P" plus the plan code, so plan 10B is node "P10B".
        Ui(Sub() Hist.TWPlanos.ClicaNo(Hist.TWPlanos.Nodes("P" & codPlano)))
    End Sub

    Private Shared Function Grade() As String
        Return Ui(Function()
                      Dim g As VBLibrary.VB6MSFlexGrid = Hist.grFaixa
                      ' Starting at row 1 skips the header, and trailing empty cells are trimmed.
                      ' A type row therefore reads "1|Titular", and a band row reads
                      ' "1/1|100,00000|0|18|50,00000|1": band, value, initial age, age limit,
                      ' company % and points.
                      Return String.Join("; ", Enumerable.Range(1, g.Rows - 1).Where(Function(r) g.get_TextMatrix(r, 0) <> "").Select(
                                         Function(r) String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.get_TextMatrix(r, c))).TrimEnd("|"c)))
                  End Function)
    End Function

    Private Shared Function LinhaDaFaixa(ByVal faixa As String) As Integer
        ' Column 0 holds type/band, for example "1/2" for band 2 of type 1; First throws if the
        ' grid has no such row.
        Return Ui(Function() Enumerable.Range(1, Hist.grFaixa.Rows - 1).First(Function(r) Hist.grFaixa.get_TextMatrix(r, 0) = faixa))
    End Function

    <Fact>
    Public Sub Geracao_CopiaPlanosEFaixasParaACompetencia()
        ' Before the generation only the fixture competence has history.
        Assert.Equal("2024/03", Competencias())
        Gera("2024/04")
        ' The copy comes from the current plans, so 10B is named "Básico I10" in 2024/04 while
        ' 2024/03 keeps "Básico antigo I10". 10E is also included, although the 2024/03 history
        ' lacks it.
        Assert.Equal("10B|Básico I10|VL|0; 10E|Especial I10|PC|1", Planos(202404))
        Assert.Equal("10B/1/1=120.5 (0-18, 50%, 1); 10B/1/2=180.25 (19-0, 40%, 2); 10B/2/1=95 (0-0, 30%, 0); 10E/1/1=310.12345 (0-0, 75%, 3)",
                     Faixas(202404))
        ' Generating adds the new competence to List2.
        Assert.Equal("2024/03; 2024/04", Competencias())
        ' A competence without history is generated with no question.
        Assert.Equal("", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub Regra_Geracao_CompetenciaInvalida()
        For Each c As String In {"", "2024/13"}
            ' Both "" and "2024/13" are refused with the same message before anything is written.
            Gera(c)
            Assert.Equal("Competência inválida.", UltimasMensagens())
        Next
        ' These counts, 1 plan row and 2 band rows, are the fixture history of 2024/03, untouched
        ' by both refused generations.
        Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) AS V FROM BNF_BENEFICIO_HIST_PLANO")))
        Assert.Equal(2L, CLng(Valor("SELECT COUNT(*) AS V FROM BNF_PLANO_HIST_VALOR")))
    End Sub

    ''' <summary>A competence already in the history: "No" keeps its rows and adds only the missing ones; "Yes"
    ''' clears plans and bands (one question then) and copies everything anew.</summary>
    <Fact>
    Public Sub Regra_Geracao_CompetenciaExistente()
        ' Two answers are queued because, when the answer is No, the question is asked once for
        ' the plans and once for the bands.
        Respostas.Enqueue(MsgBoxResult.No)
        Respostas.Enqueue(MsgBoxResult.No)
        Gera("2024/03")
        Assert.Equal(Prompt & " | " & Prompt, UltimasMensagens())
        ' With No, the existing 10B keeps its old name, and only 10E, which 2024/03 lacked, is
        ' added.
        Assert.Equal("10B|Básico antigo I10|VL|0; 10E|Especial I10|PC|1", Planos(202403))
        ' Bands 1/1 and 1/2 of 10B keep 100 and 150 instead of the current 120.5 and 180.25, while
        ' 10B/2/1 and 10E/1/1 are added.
        Assert.Equal("10B/1/1=100 (0-18, 50%, 1); 10B/1/2=150 (19-0, 40%, 2); 10B/2/1=95 (0-0, 30%, 0); 10E/1/1=310.12345 (0-0, 75%, 3)",
                     Faixas(202403))

        ' This time no answer is queued, and the result matches the Yes path: one question, then
        ' the plans and bands are replaced.
        Gera("2024/03")
        Assert.Equal(Prompt, UltimasMensagens())
        Assert.Equal("10B|Básico I10|VL|0; 10E|Especial I10|PC|1", Planos(202403))
        Assert.Equal("10B/1/1=120.5 (0-18, 50%, 1); 10B/1/2=180.25 (19-0, 40%, 2); 10B/2/1=95 (0-0, 30%, 0); 10E/1/1=310.12345 (0-0, 75%, 3)",
                     Faixas(202403))
        ' Regenerating an existing competence adds no second entry to List2.
        Assert.Equal("2024/03", Competencias())
    End Sub

    <Fact>
    Public Sub Edicao_IncluiEditaEExcluiPlano()
        AbreEdicao("2024/03")
        ' The 2024/03 history holds only plan 10B.
        Assert.Equal("10B-Básico antigo I10", Nos())
        Assert.Contains("COMPETÊNCIA: 2024/03", Ui(Function() Hist.Caption))

        ' The unit lookup will choose the row whose first column is "PC".
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "PC")
        Dim f As f77BenefPlanoHistEdita = AbreModal(Of f77BenefPlanoHistEdita)(Sub() Hist.cmdIncPlano.PerformClick())
        Ui(Sub()
               f.txCodPlano.Text = "10N"
               f.txDenom.Text = "Novo I10"
               f.cmdPlst.PerformClick()
               ' opAdmLim(1) is saved as 1 in bnpAnoMes, as the query after closing shows.
               f.opAdmLim(1).Value = True
           End Sub)
        ' Choosing PC fills in the unit description "Percentual do salário".
        Assert.Equal("Inclui Plano de Benefício|PC|Percentual do salário", Ui(Function() f.lblTitulo.Caption & "|" & f.txUnidade.Text & "|" & f.lblUnidade.Caption))
        Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
        ' Once the plan is saved, Gravar is disabled.
        Assert.False(Ui(Function() f.CRTBAR1.CR_BotaoAtivo(BOTAO_GRAVAR)))
        FechaPlano()
        Assert.Equal("10B|Básico antigo I10|VL|0; 10N|Novo I10|PC|1", Planos(202403))
        ' The tree is awaited with Espera instead of being checked at once; the new plan shows as
        ' "10N-Novo I10".
        Espera(Function() Nos() = "10B-Básico antigo I10; 10N-Novo I10")

        SelecionaPlano("10B")
        f = AbreModal(Of f77BenefPlanoHistEdita)(Sub() Hist.cmdEditPlano.PerformClick())
        ' In edit mode the code field is disabled and opAdmLim(0) is set, since 10B was saved with
        ' 0.
        Assert.Equal("Edita Plano de Benefício|10B|False|Básico antigo I10|VL|Valor|True",
                     Ui(Function() f.lblTitulo.Caption & "|" & f.txCodPlano.Text & "|" & f.txCodPlano.Enabled & "|" & f.txDenom.Text & "|" &
                                   f.txUnidade.Text & "|" & f.lblUnidade.Caption & "|" & f.opAdmLim(0).Value))
        Ui(Sub()
               f.txDenom.Text = "Básico I10"
               f.opAdmLim(1).Value = True
           End Sub)
        Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
        FechaPlano()
        ' The name and the flag of 10B changed (the flag from 0 to 1), and 10N is as it was saved.
        Assert.Equal("10B|Básico I10|VL|1; 10N|Novo I10|PC|1", Planos(202403))
        Espera(Function() Nos() = "10B-Básico I10; 10N-Novo I10")

        ' deleting a plan takes its bands with it
        SelecionaPlano("10B")
        Ui(Sub() Hist.cmdExcPlano.PerformClick())
        ' The delete asks for confirmation, and with nothing queued it goes ahead.
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("10N|Novo I10|PC|1", Planos(202403))
        ' Both bands of 10B in 2024/03 are gone.
        Assert.Equal("", Faixas(202403))
        Assert.Equal("10N-Novo I10", Nos())
    End Sub

    <Fact>
    Public Sub Edicao_IncluiEditaEExcluiFaixa()
        AbreEdicao("2024/03")
        SelecionaPlano("10B")
        ' The type row "1|Titular" heads the bands of type 1, and values show with a decimal comma
        ' and five places.
        Assert.Equal("1|Titular; 1/1|100,00000|0|18|50,00000|1; 1/2|150,00000|19|0|40,00000|2", Grade())

        ' a new band of type 1 takes the next number of the competence
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "1")
        Dim f As f77BenefPlanoHistFaixaEdita = AbreModal(Of f77BenefPlanoHistFaixaEdita)(Sub() Hist.cmdIncFaixa.PerformClick())
        Ui(Sub()
               f.cmdPlst.PerformClick()
               ' Values are typed in Brazilian format, so "1.210,5" is saved as 1210.5 and "20,25"
               ' as 20.25.
               f.txValor.Text = "1.210,5"
               f.txIdadeInicial.Text = "60"
               ' An empty age limit is saved as 0, which shows as 60-0 below.
               f.txIdadeLimite.Text = ""
               f.txPercEmp.Text = "20,25"
               f.txNroPontos.Text = "4"
           End Sub)
        ' Type 1 already has bands 1 and 2, so the new band gets number 3.
        Assert.Equal("Titular|3", Ui(Function() f.lblTpBenef.Caption & "|" & f.txNroFaixa.Text))
        Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
        Espera(Function() Aberta(Of f77BenefPlanoHistFaixaEdita)() Is Nothing)
        Assert.Contains("10B/1/3=1210.5 (60-0, 20.25%, 4)", Faixas(202403))
        ' The grid refresh is awaited, and it shows 1210.5 as "1.210,50000".
        Espera(Function() Grade().Contains("1/3|1.210,50000|60|0|20,25000|4"))

        ' a double click edits the band
        f = AbreModal(Of f77BenefPlanoHistFaixaEdita)(Sub() Hist.grFaixa.ClicaCelula(LinhaDaFaixa("1/1"), 1, True))
        ' The fields are filled from band 1/1, and the type lookup is disabled, so an existing
        ' band's type cannot change.
        Assert.Equal("1|Titular|1|100,00000|0|18|50,00000|1|False",
                     Ui(Function() f.txTpBenef.Text & "|" & f.lblTpBenef.Caption & "|" & f.txNroFaixa.Text & "|" & f.txValor.Text & "|" &
                                   f.txIdadeInicial.Text & "|" & f.txIdadeLimite.Text & "|" & f.txPercEmp.Text & "|" & f.txNroPontos.Text & "|" &
                                   f.cmdPlst.Enabled))
        Ui(Sub()
               f.txValor.Text = "110,75"
               f.txIdadeLimite.Text = "21"
           End Sub)
        Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
        Espera(Function() Aberta(Of f77BenefPlanoHistFaixaEdita)() Is Nothing)
        ' Only the value and the age limit changed; the initial age, percent and points are kept.
        Espera(Function() Grade().Contains("1/1|110,75000|0|21|50,00000|1"))

        ' a band is deleted after it is clicked
        Ui(Sub()
               Hist.grFaixa.ClicaCelula(LinhaDaFaixa("1/2"), 1)
               Hist.cmdExcFaixa.PerformClick()
           End Sub)
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        ' Band 1/3 keeps its number after 1/2 is deleted, so bands are not renumbered.
        Assert.Equal("10B/1/1=110.75 (0-21, 50%, 1); 10B/1/3=1210.5 (60-0, 20.25%, 4)", Faixas(202403))
        Assert.Equal("1|Titular; 1/1|110,75000|0|21|50,00000|1; 1/3|1.210,50000|60|0|20,25000|4", Grade())
        ' Editing the 2024/03 history wrote nothing to 2024/04.
        Assert.Equal("", Faixas(202404))
    End Sub

    ''' <summary>Edição checks its competence; the plan screen its code, name and unit; a plan already in the
    ''' competence is not written over.</summary>
    <Fact>
    Public Sub Regra_Edicao_CriticasDoPlano()
        Ui(Sub()
               ' Edição reads its own competence field, txeCompetEd, which is separate from
               ' Geração's txeCompet.
               Guia.txeCompetEd.Text = "2024/13"
               Guia.cmdEditaPlanoHist.PerformClick()
           End Sub)
        Assert.Equal("Competência inválida.", UltimasMensagens())
        ' The refused competence leaves f77BenefPlanosHist unopened.
        Assert.Null(Ui(Function() Hist))

        AbreEdicao("2024/03")
        Dim f As f77BenefPlanoHistEdita = AbreModal(Of f77BenefPlanoHistEdita)(Sub() Hist.cmdIncPlano.PerformClick())
        ' Each call applies its change to the same open screen, presses Gravar and returns the
        ' messages raised, so the fields build up from one call to the next.
        Dim critica = Function(prepara As Action) As String
                          Ui(prepara)
                          Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
                          Return UltimasMensagens()
                      End Function
        ' With only a name filled in, the missing code is reported first.
        Assert.Equal("Plano não informado.", critica(Sub() f.txDenom.Text = "Outro I10"))
        ' Once code 10B is filled, the now empty name is reported.
        Assert.Equal("Denominação não informada.", critica(Sub()
                                                                f.txCodPlano.Text = "10B"
                                                                f.txDenom.Text = ""
                                                            End Sub))
        ' With the code and the name filled in, the missing unit is the one reported.
        Assert.Equal("Valor não informado ou inválido.", critica(Sub() f.txDenom.Text = "Outro I10"))
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "PC")
        ' With every field filled, the save raises no message.
        Assert.Equal("", critica(Sub() f.cmdPlst.PerformClick()))
        FechaPlano()
        ' 10B already exists in 2024/03, so "Outro I10" with unit PC did not replace it.
        Assert.Equal("10B|Básico antigo I10|VL|0", Planos(202403))
    End Sub

    ''' <summary>The band screen: a type is required, ages in order (0 = no limit), the company share 0-100, numbers
    ''' where numbers go; leaving with unsaved changes asks first.</summary>
    <Fact>
    Public Sub Regra_Edicao_CriticasDaFaixa()
        AbreEdicao("2024/03")
        SelecionaPlano("10B")
        Dim f As f77BenefPlanoHistFaixaEdita = AbreModal(Of f77BenefPlanoHistFaixaEdita)(Sub() Hist.cmdIncFaixa.PerformClick())
        Dim critica = Function(prepara As Action) As String
                          Ui(prepara)
                          Botao(Function() f.CRTBAR1, BOTAO_GRAVAR)
                          Return UltimasMensagens()
                      End Function
        ' The type is checked before the value and the ages.
        Assert.Equal("Tipo de beneficiário não informado.", critica(Sub() f.txValor.Text = "50"))
        ' Type 2 is chosen, and the 2024/03 history has no type 2 band for 10B.
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "2")
        ' An initial age of 18 above a limit of 17 is refused.
        Assert.Equal("Idade inicial maior que a idade limite.", critica(Sub()
                                                                             f.cmdPlst.PerformClick()
                                                                             f.txIdadeInicial.Text = "18"
                                                                             f.txIdadeLimite.Text = "17"
                                                                         End Sub))
        ' A limit of 0 passes as no limit, while 120 for the company share is out of range.
        Assert.Equal("O percentual deve estar entre 0 e 100.", critica(Sub()
                                                                            f.txIdadeLimite.Text = "0"
                                                                            f.txPercEmp.Text = "120"
                                                                        End Sub))
        ' With the percent fixed at 10, the non-numeric value is the one reported.
        Assert.Equal("Valor inválido.", critica(Sub()
                                                     f.txPercEmp.Text = "10"
                                                     f.txValor.Text = "abc"
                                                 End Sub))
        ' Type 2 has no band yet, so the new band is band 1, and the refused saves did not change
        ' that.
        Assert.Equal("1", Ui(Function() f.txNroFaixa.Text))
        ' Answering No to the question about the unfinished operation closes the screen without
        ' saving.
        Respostas.Enqueue(MsgBoxResult.No)
        Botao(Function() f.CRTBAR1, crBotaoSair)
        Espera(Function() Aberta(Of f77BenefPlanoHistFaixaEdita)() Is Nothing)
        Assert.Equal("A tela tem uma operação em andamento. Deseja concluí-la pela barra de ferramentas?", UltimasMensagens())
        ' Only the two fixture bands of type 1 remain, so nothing of type 2 was written.
        Assert.Equal("10B/1/1=100 (0-18, 50%, 1); 10B/1/2=150 (19-0, 40%, 2)", Faixas(202403))
    End Sub
End Class
