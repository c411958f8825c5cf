Imports CRToolBar80.crEnumTBBotoes

''' <summary>
''' Cadastros › Benefícios Flexíveis (f77BenefCadGuiaNovo) — browse, create and edit (f77BenefEdita),
''' delete, print (f77BenefImprime), the "Cargos Vinculados" tab and its print (f77BenefCargoImprime). Data:
''' tests/data/beneficios.sql; company 002, whose benefits and suppliers are company 001's and whose positions are its own.
''' </summary>
Public Class BeneficiosTests
    Implements IDisposable

    Private Const Imprime As CRToolBar80.crEnumTBBotoes = 9

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("beneficios.sql")
        ' Clears any pick-list auto-choice left on the shared PL by an earlier test, so a pick
        ' list opened during setup is not answered by a stale lambda.
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               EscolheEmpresa("002")
               Telas.MDIBenef.mnuCadOpc(0).PerformClick()
           End Sub)
        ' The result is discarded, so messages raised while choosing the company and opening the
        ' screen do not reach the tests' own UltimasMensagens assertions.
        UltimasMensagens()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CRPLst80.PL.EscolhaAutomatica = Nothing
        Ui(Sub()
               ' Every open VB6Form except MDIBenef is unloaded. ToList takes a snapshot first,
               ' because unloading changes Application.OpenForms while it is being walked.
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
    End Sub

    Private Shared ReadOnly Property Guia As f77BenefCadGuiaNovo
        Get
            Return Telas.f77BenefCadGuiaNovo
        End Get
    End Property

    ''' <summary>The benefit nodes of the tree, as shown.</summary>
    Private Shared Function Beneficios() As String
        ' Wraps the tree read in Ui. Arvore is called bare only inside Espera conditions.
        Return Ui(Function() Arvore())
    End Function

    Private Shared Function Arvore() As String
        ' Nodes are read from index 1 up to Count. Only nodes whose key starts with "B" are kept,
        ' which is the key form Seleciona uses for benefits, and they are joined by "; " in tree
        ' order. For example, keys B08AM and B08OD give "08AM-...; 08OD-...".
        Return String.Join("; ", Enumerable.Range(1, Guia.TVBenef.Nodes.Count).Select(Function(i) Guia.TVBenef.Nodes(i)) _
                                     .Where(Function(n) n.Key.StartsWith("B")).Select(Function(n) n.Text))
    End Function

    Private Shared Sub Seleciona(ByVal codBenef As String)
        ' A benefit node is keyed "B" plus the benefit code, so Seleciona("08AM") clicks node
        ' "B08AM". A code without a node fails at the Nodes lookup.
        Ui(Sub() Guia.TVBenef.ClicaNo(Guia.TVBenef.Nodes("B" & codBenef)))
    End Sub

    Private Shared Function Relatorio() As String
        ' Reads the file the report manager wrote last. The callers search its text for the .rpt
        ' name, the selection formula and the formulas, so it only makes sense right after a print
        ' button has run.
        Return IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
    End Function

    Private Shared Sub AbreEdicao(ByVal b As CRToolBar80.crEnumTBBotoes)
        ' Botao gets a function that returns the toolbar rather than the toolbar itself, so the
        ' control is resolved when Botao evaluates it.
        Botao(Function() Guia.CRTBAR1, b)
        ' The toolbar click opens the edit form but does not return it, so this polls until the
        ' form is found.
        Espera(Function() Aberta(Of f77BenefEdita)() IsNot Nothing)
    End Sub

    ''' <summary>SALVA of the edit screen (it stays open).</summary>
    Private Shared Sub Salva()
        ' The edit form is looked up when Botao runs the lambda, so Salva acts on whichever
        ' f77BenefEdita is open at that moment.
        Botao(Function() Aberta(Of f77BenefEdita)().CRTBAR1, BOTAO_GRAVAR)
    End Sub

    Private Shared Sub Sai()
        Botao(Function() Aberta(Of f77BenefEdita)().CRTBAR1, crBotaoSair)
        ' Returns only once the edit form has closed. When there are unsaved changes, the answer
        ' queued in Respostas settles the question; a queued No still lets it close, as
        ' CriticasDoCadastro shows.
        Espera(Function() Aberta(Of f77BenefEdita)() Is Nothing)
    End Sub

    <Fact>
    Public Sub NavegaBeneficios()
        ' With the active-benefits filter checked by default, the disabled 08VT is hidden. The run
        ' of spaces before the status belongs to the node caption.
        Assert.Equal("08AM-Assistência Médica I08    (Habilitado); 08OD-Odontológico I08    (Habilitado)", Beneficios())
        ' Unchecking the filter lists disabled benefits too, each marked "(Desabilitado)".
        Ui(Sub() Guia.chkBeneficiosAtivos.Value = 0)
        Assert.Equal("08AM-Assistência Médica I08    (Habilitado); 08OD-Odontológico I08    (Habilitado); " &
                     "08VT-Vale Transporte I08    (Desabilitado)", Beneficios())
        Seleciona("08AM")
        ' Selecting 08AM loads its code into B_BEN and enables tabs 1 and 2 and the plans button.
        Assert.Equal("08AM|True|True|True", Ui(Function() B_BEN.P_besCodigo & "|" & Guia.SSTab1.TabEnabled(1) & "|" & Guia.SSTab1.TabEnabled(2) & "|" & Guia.cmdPlanos.Enabled))
        Seleciona("08OD")
        ' For 08OD, P_bnfPontosPorFaixa is 1 and tab 2 is disabled while tab 1 stays enabled,
        ' unlike 08AM.
        Assert.Equal("08OD|1|True|False", Ui(Function() B_BEN.P_besCodigo & "|" & B_BEN.P_bnfPontosPorFaixa & "|" & Guia.SSTab1.TabEnabled(1) & "|" & Guia.SSTab1.TabEnabled(2)))
        ' Cancel empties B_BEN's code, disables tab 1 and the plans button, and leaves the edit
        ' button inactive.
        Botao(Function() Guia.CRTBAR1, tbCANCELAR)
        Assert.Equal("|False|False", Ui(Function() B_BEN.P_besCodigo & "|" & Guia.SSTab1.TabEnabled(1) & "|" & Guia.cmdPlanos.Enabled))
        Assert.False(Ui(Function() Guia.CRTBAR1.CR_BotaoAtivo(tbEDITAR)))
    End Sub

    <Fact>
    Public Sub IncluiEEditaBeneficio()
        Seleciona("08AM")
        AbreEdicao(crIncluir)
        ' Set before cmdPlist is clicked, because the pick list chooses the row whose first column
        ' equals 98765432000110.
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "98765432000110")
        Ui(Sub()
               With Aberta(Of f77BenefEdita)()
                   .txCodBenef.Text = "08CR"
                   .txDenom.Text = "Auxílio Creche I08"
                   .cmdPlist.PerformClick()
                   .OptPontos(1).Value = True
                   .txNroPontos.Text = "7"
               End With
           End Sub)
        ' Choosing the supplier fills lblPrest with the supplier's name.
        Assert.Equal("Odonto Mais", Ui(Function() Aberta(Of f77BenefEdita)().lblPrest.Caption))
        Salva()
        ' The row goes to company 001 with these fields: code, name, supplier, an empty
        ' bnfReserva, 7 points, points-per-band 1 from OptPontos(1), bnfHabilitado 0 and not a
        ' health benefit. bnfHabilitado is 0 for an enabled benefit and 1 for a disabled one, as
        ' the 08OD edit and the print formula below both show.
        Assert.Equal("001|08CR|Auxílio Creche I08|98765432000110||7|1|0|0",
                     Valor("SELECT CONCAT_WS('|', bnfCodEmpresa, bnfCodBeneficio, bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos," &
                           " bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica) AS V FROM BENEFICIO WHERE bnfCodBeneficio = '08CR'"))
        ' Once the insert is saved, the code box is disabled, so a second save on the still-open
        ' screen cannot change the key.
        Assert.False(Ui(Function() Aberta(Of f77BenefEdita)().txCodBenef.Enabled))
        Sai()
        ' Polls the tree until the new node shows, because the tree refreshes only after the edit
        ' screen closes.
        Espera(Function() Arvore().Contains("08CR-Auxílio Creche I08    (Habilitado)"))

        ' the node's benefit opens loaded; it is disabled and made a health benefit with its table code
        Seleciona("08OD")
        AbreEdicao(crEditar)
        ' In edit mode the code box is disabled from the start. OptPontos(1) and 5 points reflect
        ' 08OD's stored points-per-band setting.
        Assert.Equal("08OD|False|Odontológico I08|98765432000110|Odonto Mais|True|5",
                     Ui(Function()
                            With Aberta(Of f77BenefEdita)()
                                Return .txCodBenef.Text & "|" & .txCodBenef.Enabled & "|" & .txDenom.Text & "|" & .txCodPrest.Text & "|" &
                                       .lblPrest.Caption & "|" & .OptPontos(1).Value & "|" & .txNroPontos.Text
                            End With
                        End Function))
        Ui(Sub()
               With Aberta(Of f77BenefEdita)()
                   .txDenom.Text = "Odontológico Plus I08"
                   .chkDesabilitado.Value = 1
                   .chkAssistMedica.Value = 1
                   ' This value ends up in bnfReserva, as the next assertion reads.
                   .txCodTabela.Text = "#TAB08"
               End With
           End Sub)
        Salva()
        ' The fields read back are name, supplier, reserve "#TAB08", 5 points, points-per-band 1,
        ' bnfHabilitado 1 (disabled) and health benefit 1.
        Assert.Equal("Odontológico Plus I08|98765432000110|#TAB08|5|1|1|1",
                     Valor("SELECT CONCAT_WS('|', bnfDenominacao, bnfCodPrestador, bnfReserva, bnfNroPontos, bnfPontosPorFaixa, bnfHabilitado," &
                           " bnfAssistMedica) AS V FROM BENEFICIO WHERE bnfCodEmpresa = '001' AND bnfCodBeneficio = '08OD'"))
        Sai()
        ' Now disabled, 08OD drops out of the tree because the active filter is still checked.
        Espera(Function() Not Arvore().Contains("08OD"))
        Assert.Equal("", UltimasMensagens())
    End Sub

    ''' <summary>The code's checks on the edit screen, in order; a refused insert writes nothing. Leaving with unsaved
    ''' changes asks first.</summary>
    <Fact>
    Public Sub CriticasDoCadastro()
        ' The form is in insert mode with empty fields. Each critica call keeps the fields set by
        ' the calls before it, so each check is passed in turn to reach the next one.
        AbreEdicao(crIncluir)
        ' Applies the given changes, presses SALVA and returns the messages that save raised.
        Dim critica = Function(prepara As Action(Of f77BenefEdita)) As String
                          Ui(Sub() prepara(Aberta(Of f77BenefEdita)()))
                          Salva()
                          Return UltimasMensagens()
                      End Function
        ' With only the name filled in, the empty code is the first thing refused.
        Assert.Equal("Benefício não informado.", critica(Sub(f) f.txDenom.Text = "Duplicado I08"))
        ' A name of a single space counts as not informed. The code 08AM set here is kept for the
        ' later steps.
        Assert.Equal("Denominação não informada.", critica(Sub(f)
                                                              f.txCodBenef.Text = "08AM"
                                                              f.txDenom.Text = " "
                                                          End Sub))
        ' Putting the name back moves the refusal on to the missing supplier.
        Assert.Equal("Fornecedor não informado!", critica(Sub(f) f.txDenom.Text = "Duplicado I08"))
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "12345678000190")
        ' A non-numeric point count is refused before the duplicate-key check.
        Assert.Equal("Número de pontos inválido.", critica(Sub(f)
                                                              f.cmdPlist.PerformClick()
                                                              f.OptPontos(1).Value = True
                                                              f.txNroPontos.Text = "x"
                                                          End Sub))
        ' All fields are now valid, but 08AM already exists for company 001, so the insert is
        ' refused. The next line shows the existing row untouched.
        Assert.Equal("Registro já cadastrado.", critica(Sub(f) f.txNroPontos.Text = "3"))
        Assert.Equal("Assistência Médica I08", Valor("SELECT bnfDenominacao AS V FROM BENEFICIO WHERE bnfCodBeneficio = '08AM'"))

        ' The queued No answers the leave prompt. The screen closes without saving, and the codes
        ' below show that no insert took place.
        Respostas.Enqueue(MsgBoxResult.No)
        Sai()
        Assert.Equal("A tela tem uma operação em andamento. Deseja concluí-la pela barra de ferramentas?", UltimasMensagens())
        Assert.Equal("08AM; 08OD; 08VT", Linhas("SELECT bnfCodBeneficio AS x FROM BENEFICIO"))
    End Sub

    <Fact>
    Public Sub ExcluiBeneficio()
        ' 08AM has records linked in Opção Individual, so the delete is refused without any
        ' confirmation being asked.
        Seleciona("08AM")
        Botao(Function() Guia.CRTBAR1, crBotaoExcluir)
        Assert.Equal("Exclusão não permitida: existem registros vinculados em" & vbCrLf & "Opção Individual", UltimasMensagens())

        Seleciona("08OD")
        ' Answering No to the confirmation keeps every row.
        Respostas.Enqueue(MsgBoxResult.No)
        Botao(Function() Guia.CRTBAR1, crBotaoExcluir)
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("08AM; 08OD; 08VT", Linhas("SELECT bnfCodBeneficio AS x FROM BENEFICIO"))

        ' With no answer queued, the confirmation lets the delete go through.
        Botao(Function() Guia.CRTBAR1, crBotaoExcluir)
        Assert.Equal("08AM; 08VT", Linhas("SELECT bnfCodBeneficio AS x FROM BENEFICIO"))
        ' The delete also takes 08OD's position link. Only 08AM's links remain in
        ' BNF_BENEFICIO_CARGO.
        Assert.Equal("08AM/08AUX; 08AM/VND01", Linhas("SELECT CONCAT(bcrCodBeneficio, '/', bcrCodCargo) AS x FROM BNF_BENEFICIO_CARGO"))
        ' The tree is rebuilt; 08VT stays hidden by the active filter.
        Assert.Equal("08AM-Assistência Médica I08    (Habilitado)", Beneficios())
    End Sub

    <Fact>
    Public Sub ImprimeCadastro()
        Seleciona("08AM")
        ' On the browse screen this button opens f77BenefImprime.
        Botao(Function() Guia.CRTBAR1, Imprime)
        ' optOpc(1) limits the report to the selected benefit, which adds the bnfCodBeneficio =
        ' '08AM' condition.
        Ui(Sub() Aberta(Of f77BenefImprime)().optOpc(1).Value = True)
        Botao(Function() Aberta(Of f77BenefImprime)().CRTBAR1, Imprime)
        Dim r As String = Ui(Function() Relatorio())
        Assert.Contains("RPT\rbbees.rpt", r)
        ' Benefits and suppliers are filtered by company 001 even though 002 is the chosen
        ' company. The checked active filter adds bnfHabilitado = 0 or null.
        Assert.Contains("Fórmula de seleção: {BENEFICIO.bnfCodEmpresa} = '001' AND {PRESTADOR_BENEFICIO.prsCodEmpresa} = '001'" &
                        " AND {BENEFICIO.bnfCodBeneficio} = '08AM' AND ({BENEFICIO.bnfHabilitado} = 0 OR IsNull({BENEFICIO.bnfHabilitado}))", r)
        Assert.Contains("Fórmula 0: NomEmpr= 'Comercial Serra Azul S.A.'", r)

        Ui(Sub()
               With Aberta(Of f77BenefImprime)()
                   ' optOpc(0) means every benefit, and unchecking the active filter drops the
                   ' bnfHabilitado clause. The vbLf in the assertion proves the formula ends right
                   ' after the supplier's company condition.
                   .optOpc(0).Value = True
                   .chkBeneficiosAtivos.Value = 0
               End With
           End Sub)
        Botao(Function() Aberta(Of f77BenefImprime)().CRTBAR1, Imprime)
        Assert.Contains("Fórmula de seleção: {BENEFICIO.bnfCodEmpresa} = '001' AND {PRESTADOR_BENEFICIO.prsCodEmpresa} = '001'" & vbLf,
                        Ui(Function() Relatorio()))
    End Sub

    ''' <summary>The positions of company 002 linked to 08AM come checked; "Processa" does nothing until the list is
    ''' changed, then rewrites the links and drops the scheduled changes of the people whose position is unchecked.</summary>
    <Fact>
    Public Sub VinculaCargos()
        Seleciona("08AM")
        ' Tab 1 holds the position list and its buttons.
        Ui(Sub() Guia.SSTab1.Tab = 1)
        ' List1 is read from index 0; a selected row gets " [x]".
        Dim lista = Function() Ui(Function() String.Join("; ", Enumerable.Range(0, Guia.List1.ListCount).Select(
                                      Function(i) Guia.List1.List(i) & If(Guia.List1.Selected(i), " [x]", ""))))
        ' While chkCargosAtivos is checked, the inactive position 08EXT is not listed.
        Assert.Equal("08AUX - Auxiliar I08 [x]; 08GER - Gerente I08; VND01 - Vendedor [x]", lista())
        ' The list is unchanged, so Processa leaves all three people's scheduled changes in place.
        Ui(Sub() Guia.cmdProcessa.PerformClick())
        Assert.Equal("1004; 801; 802", Linhas("SELECT CAST(apbCodPessoa AS CHAR) AS x FROM BNF_BENEF_ALTPROG"))

        Ui(Sub()
               ' Unchecks 08AUX and checks 08GER in the same Ui call that processes, so the change
               ' is what Processa sees.
               Guia.List1.Selected(0) = False
               Guia.List1.Selected(1) = True
               Guia.cmdProcessa.PerformClick()
           End Sub)
        Assert.Equal("", UltimasMensagens())
        ' 08AM's links are rewritten to 08GER and VND01, while 08OD's link is untouched.
        Assert.Equal("001/08AM/002/08GER; 001/08AM/002/VND01; 001/08OD/002/VND01",
                     Linhas("SELECT CONCAT_WS('/', bcrCodEmpBenef, bcrCodBeneficio, bcrCodEmpCargo, bcrCodCargo) AS x FROM BNF_BENEFICIO_CARGO"))
        ' Unchecking 08AUX drops one person's scheduled change; 1004 and 802 remain.
        Assert.Equal("1004; 802", Linhas("SELECT CAST(apbCodPessoa AS CHAR) AS x FROM BNF_BENEF_ALTPROG"))

        Ui(Sub() Guia.chkCargosAtivos.Value = 0)
        ' With the active filter off, 08EXT shows up, and the checks follow the links just saved.
        Assert.Equal("08AUX - Auxiliar I08; 08EXT - Cargo Extinto I08; 08GER - Gerente I08 [x]; VND01 - Vendedor [x]", lista())
    End Sub

    <Fact>
    Public Sub ImprimeBeneficiosECargos()
        Seleciona("08AM")
        Ui(Sub() Guia.SSTab1.Tab = 1)
        ' The click is only started, and Espera then polls until f77BenefCargoImprime is open.
        UiInicia(Sub() Guia.cmdImprVinc.PerformClick())
        Espera(Function() Aberta(Of f77BenefCargoImprime)() IsNot Nothing)
        ' optOpc(1) limits the report to the selected benefit. Positions are filtered by company
        ' 002 and benefits by 001.
        Ui(Sub() Aberta(Of f77BenefCargoImprime)().optOpc(1).Value = True)
        Botao(Function() Aberta(Of f77BenefCargoImprime)().CRTBAR1, Imprime)
        Dim r As String = Ui(Function() Relatorio())
        Assert.Contains("RPT\rbcrbn.rpt", r)
        Assert.Contains("Fórmula de seleção: {BENEFICIO.bnfCodEmpresa} = '001' AND {BNF_BENEFICIO_CARGO.bcrCodEmpCargo} = '002'" &
                        " AND {BENEFICIO.bnfCodBeneficio} = '08AM'" & vbLf, r)

        Ui(Sub()
               With Aberta(Of f77BenefCargoImprime)()
                   ' opRel(1) switches to the other report, rbbncr.rpt, and optOpc(0) drops the
                   ' benefit condition.
                   .opRel(1).Value = True
                   .optOpc(0).Value = True
               End With
           End Sub)
        Botao(Function() Aberta(Of f77BenefCargoImprime)().CRTBAR1, Imprime)
        r = Ui(Function() Relatorio())
        Assert.Contains("RPT\rbbncr.rpt", r)
        Assert.Contains("Fórmula de seleção: {BENEFICIO.bnfCodEmpresa} = '001' AND {BNF_BENEFICIO_CARGO.bcrCodEmpCargo} = '002'" & vbLf, r)
        ' Leaves the print screen and waits until it is gone.
        Botao(Function() Aberta(Of f77BenefCargoImprime)().CRTBAR1, crBotaoSair)
        Espera(Function() Aberta(Of f77BenefCargoImprime)() Is Nothing)
    End Sub
End Class
