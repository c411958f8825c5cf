Imports CRToolBar80.crEnumTBBotoes

''' <summary>
''' The supplier history (f77CadBenefFornecedor) and the deduction-rubric history
''' (f77CadBenefRubrica) of a benefit, opened from the "Histórico/Composição Valores" tab of Cadastros › Benefícios
''' Flexíveis. Data: tests/data/fornecedorrubrica.sql; company 001, benefit 11AM, links of 2024/01 and 2024/07.
''' </summary>
Public Class FornecedorRubricaTests
    Implements IDisposable

    ''' <summary>
    ''' Sessao.Inicia and Sessao.Recarrega run before any screen opens, so AbreGuia reads the rows
    ''' of fornecedorrubrica.sql. The lookup answer is cleared so that no choice set by an earlier
    ''' test picks a row here.
    ''' </summary>
    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("fornecedorrubrica.sql")
        CRPLst80.PL.EscolhaAutomatica = Nothing
        AbreGuia()
        ' The messages raised while the tab opens are taken and dropped here, so each assertion on
        ' UltimasMensagens in a test sees only what that test's own steps raised.
        UltimasMensagens()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The lookup answer is cleared again on the way out, since several tests leave one set
        ' after their last cmdPlst click.
        CRPLst80.PL.EscolhaAutomatica = Nothing
        FechaTelas()
        ' Only Regra_DireitosDeIncluirEExcluir logs in as another user; logging back in as ADMIN
        ' keeps every later test running with ADMIN's rights.
        If Ui(Function() HSIS.UsrNome) <> "ADMIN" Then Entra("ADMIN")
    End Sub

    Private Shared Sub FechaTelas()
        Ui(Sub()
               ' MDIBenef stays open because every test reaches the screens through its menu. The
               ' list is reversed so the screen opened last is unloaded first, and it is copied
               ' with ToList because unloading changes Application.OpenForms, which must not
               ' change while it is being enumerated.
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).Reverse().ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
    End Sub

    ''' <summary>Company 001 (picked when not yet, or after a new login, so its rights are read), Cadastros › Benefícios Flexíveis, benefit 11AM,
    ''' the "Histórico/Composição Valores" tab.</summary>
    Private Shared Sub AbreGuia()
        Ui(Sub()
               With Telas.MDIBenef.cbEmpresa
                   ' Each list entry starts with the company code, so First returns the index of
                   ' the entry starting with "001" and throws if there is none. A ListIndex below
                   ' 0 means no company is selected yet.
                   If HSIS.CodEmpresa <> "001" OrElse .ListIndex < 0 Then .ListIndex = Enumerable.Range(0, .ListCount).First(Function(i) .List(i).StartsWith("001"))
               End With
               Telas.MDIBenef.mnuCadOpc(0).PerformClick()
               With Telas.f77BenefCadGuiaNovo
                   ' The tree node key is "B" followed by the benefit code, so benefit 11AM is
                   ' node "B11AM"; ClicaNo selects it as a user click would, before the tab is
                   ' changed.
                   .TVBenef.ClicaNo(.TVBenef.Nodes("B11AM"))
                   ' SSTab tabs count from 0, so 2 is the third tab.
                   .SSTab1.Tab = 2
               End With
           End Sub)
    End Sub

    Private Shared Sub Entra(ByVal usuario As String)
        ' AndAlso stops at the first step that returns False, so a failed login skips BootUp and
        ' the company load, and the assertion fails at once.
        Assert.True(Ui(Function() CR_f77Login(False, False, usuario) AndAlso CR_f77BootUp() AndAlso CR_f76CarregaEmpresasUsuario()))
    End Sub

    Private Shared Function Fornecedor() As f77CadBenefFornecedor
        Ui(Sub() Telas.f77BenefCadGuiaNovo.cmdHistFornecedor.PerformClick())
        ' The click only shows the screen; Aberta then fetches the open f77CadBenefFornecedor so
        ' that the test drives that same instance.
        Return Ui(Function() Aberta(Of f77CadBenefFornecedor)())
    End Function

    Private Shared Function Rubrica() As f77CadBenefRubrica
        Ui(Sub() Telas.f77BenefCadGuiaNovo.cmdHistRubrica.PerformClick())
        Return Ui(Function() Aberta(Of f77CadBenefRubrica)())
    End Function

    ''' <summary>A toolbar button as the user clicks it: only when it is enabled.</summary>
    Private Shared Sub Botao(ByVal barra As CRToolBar80.CRTBAR, ByVal b As CRToolBar80.crEnumTBBotoes)
        ' The failure message names the button, for example "botão crSalvar desabilitado", so a
        ' test stopped by a missing right shows which button was off.
        Assert.True(Ui(Function() barra.CR_BotaoAtivo(b)), "botão " & b.ToString & " desabilitado")
        Ui(Sub() barra.CR_ClicaBotao(b))
    End Sub

    Private Shared Function Fornecedores() As String
        ' DataCompet holds year and month as one number, so the 2024/01 link to 12345678000190
        ' comes back as "202401=12345678000190"; the rows are joined with "; ", which is the form
        ' every assertion compares against.
        Return Linhas("SELECT CONCAT(DataCompet, '=', CodFornecedor) AS x FROM BNF_BENEFICIO_FORNECEDOR WHERE CodEmpresa = '001' AND CodBeneficio = '11AM'")
    End Function

    Private Shared Function Rubricas() As String
        ' Same shape as Fornecedores but with the rubric code, for example "202407=502".
        Return Linhas("SELECT CONCAT(DataCompet, '=', CodigoRubrica) AS x FROM BNF_BENEFICIO_RUBRICA WHERE CodEmpresa = '001' AND CodBeneficio = '11AM'")
    End Function

    ''' <summary>The filled rows of a grid, one "|"-joined row each.</summary>
    Private Shared Function Grade(ByVal g As VBLibrary.VB6MSFlexGrid) As String
        ' Starting at row 1 skips the header. Rows whose first cell is empty are dropped, and each
        ' kept row becomes its cells joined by "|", for example "2024/01|501|Assistência Médica".
        Return Ui(Function() String.Join("; ", Enumerable.Range(1, g.Rows - 1).Where(Function(r) g.get_TextMatrix(r, 0) <> "").Select(
                                         Function(r) String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.get_TextMatrix(r, c))))))
    End Function

    Private Shared Sub ClicaLinha(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal compet As String)
        ' Column 0 holds the competence as the grid shows it ("2024/01", not 202401). The click
        ' lands on column 1 of that row, and First throws when no row shows the competence.
        Ui(Sub() g.ClicaCelula(Enumerable.Range(1, g.Rows - 1).First(Function(r) g.get_TextMatrix(r, 0) = compet), 1))
    End Sub

    <Fact>
    Public Sub Fornecedor_IncluiExcluiECancela()
        Dim f As f77CadBenefFornecedor = Fornecedor()
        ' These are the two fixture links, each with the supplier name the screen looks up for its
        ' code.
        Assert.Equal("2024/01|12345678000190|Saúde Total Operadora; 2024/07|98765432000110|Odonto Mais", Grade(f.grGrid))

        Botao(f.CRTBAR1, crIncluir)
        ' Incluir moves to tab 1, captions it "Inclusão" and fills the benefit code, so only the
        ' competence and the supplier are typed.
        Assert.Equal("1|Inclusão|11AM", Ui(Function() f.SSTab1.Tab & "|" & f.SSTab1.TabCaption(1) & "|" & f.txCodBeneficio.Text))
        ' The lookup picks the row of list l whose first column is the supplier code, so the
        ' cmdPlst(1) click below chooses 98765432000110.
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "98765432000110")
        Ui(Sub()
               f.txDataCompet.Text = "2024/09"
               f.cmdPlst(1).PerformClick()
           End Sub)
        ' Choosing the supplier fills the name label with the name stored for that code.
        Assert.Equal("Odonto Mais", Ui(Function() f.lblFornecedor.Caption))
        Botao(f.CRTBAR1, crSalvar)
        ' The new link is stored as 202409; the two fixture links are unchanged.
        Assert.Equal("202401=12345678000190; 202407=98765432000110; 202409=98765432000110", Fornecedores())
        ' After a save the screen returns to the list tab and disables the edit tab until the next
        ' Incluir.
        Assert.Equal("0|False", Ui(Function() f.SSTab1.Tab & "|" & f.SSTab1.TabEnabled(1)))
        Assert.Contains("2024/09|98765432000110|Odonto Mais", Grade(f.grGrid))

        ClicaLinha(f.grGrid, "2024/01")
        Botao(f.CRTBAR1, crBotaoExcluir)
        ' Excluir asks for confirmation; with no answer queued in Respostas the deletion goes
        ' ahead, as the table then shows.
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        ' Only the 2024/01 row, the one ClicaLinha selected, is removed.
        Assert.Equal("202407=98765432000110; 202409=98765432000110", Fornecedores())
        Assert.Equal("2024/07|98765432000110|Odonto Mais; 2024/09|98765432000110|Odonto Mais", Grade(f.grGrid))

        ' an inclusion cancelled writes nothing
        Botao(f.CRTBAR1, crIncluir)
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "12345678000190")
        Ui(Sub()
               f.txDataCompet.Text = "2024/10"
               f.cmdPlst(1).PerformClick()
           End Sub)
        ' Cancelar after a competence and a supplier were filled writes neither, and it empties
        ' the code field, as the next assertions show.
        Botao(f.CRTBAR1, crCancelar)
        Assert.Equal("202407=98765432000110; 202409=98765432000110", Fornecedores())
        Assert.Equal("0|False|", Ui(Function() f.SSTab1.Tab & "|" & f.SSTab1.TabEnabled(1) & "|" & f.txCodFornecedor.Text))
        ' Cancelling raises no question and no message.
        Assert.Equal("", UltimasMensagens())
    End Sub

    <Fact>
    Public Sub Rubrica_IncluiExcluiECancela()
        Dim f As f77CadBenefRubrica = Rubrica()
        ' The rubric grid shows the competence, the rubric code and the rubric's description.
        Assert.Equal("2024/01|501|Assistência Médica; 2024/07|502|Assistência Odontológica", Grade(f.grGrid))

        Botao(f.CRTBAR1, crIncluir)
        Assert.Equal("1|Inclusão|11AM", Ui(Function() f.SSTab1.Tab & "|" & f.SSTab1.TabCaption(1) & "|" & f.txCodBeneficio.Text))
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "503")
        Ui(Sub()
               f.txDataCompet.Text = "2024/09"
               f.cmdPlst(1).PerformClick()
           End Sub)
        ' Once the lookup chooses rubric 503, its description is shown.
        Assert.Equal("Vale Refeição", Ui(Function() f.lblRubrica.Caption))
        Botao(f.CRTBAR1, crSalvar)
        Assert.Equal("202401=501; 202407=502; 202409=503", Rubricas())
        Assert.Contains("2024/09|503|Vale Refeição", Grade(f.grGrid))

        ' Here the middle link, 2024/07, is deleted, which leaves the first link and the new one.
        ClicaLinha(f.grGrid, "2024/07")
        Botao(f.CRTBAR1, crBotaoExcluir)
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("202401=501; 202409=503", Rubricas())
        Assert.Equal("2024/01|501|Assistência Médica; 2024/09|503|Vale Refeição", Grade(f.grGrid))

        Botao(f.CRTBAR1, crIncluir)
        ' Only the competence is typed before Cancelar, and nothing reaches BNF_BENEFICIO_RUBRICA.
        Ui(Sub() f.txDataCompet.Text = "2024/10")
        Botao(f.CRTBAR1, crCancelar)
        Assert.Equal("202401=501; 202409=503", Rubricas())
        Assert.Equal("0|False", Ui(Function() f.SSTab1.Tab & "|" & f.SSTab1.TabEnabled(1)))
    End Sub

    ''' <summary>Both screens check the competence and the linked code, refuse a link already there and keep a
    ''' link whose deletion is not confirmed.</summary>
    <Fact>
    Public Sub Regra_Criticas()
        Dim f As f77CadBenefFornecedor = Fornecedor()
        Botao(f.CRTBAR1, crIncluir)
        ' Month 13 fails the competence check before the supplier is looked at.
        Ui(Sub() f.txDataCompet.Text = "2024/13")
        Botao(f.CRTBAR1, crSalvar)
        Assert.Equal("Competência inválida.", UltimasMensagens())
        ' 2024/07 is a valid competence, so the next check, on the supplier, is the one that
        ' fails.
        Ui(Sub() f.txDataCompet.Text = "2024/07")
        Botao(f.CRTBAR1, crSalvar)
        Assert.Equal("Informe o Fornecedor do Benefício", UltimasMensagens())
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "98765432000110")
        Ui(Sub() f.cmdPlst(1).PerformClick())
        Botao(f.CRTBAR1, crSalvar)
        ' 2024/07 with 98765432000110 matches a fixture link, so the save is refused; StartsWith
        ' is used because only the start of the message is fixed here.
        Assert.StartsWith("Registro já cadastrado.", UltimasMensagens())
        Botao(f.CRTBAR1, crCancelar)
        ClicaLinha(f.grGrid, "2024/01")
        ' The queued No answers "Confirma a exclusão?", so the 2024/01 link stays.
        Respostas.Enqueue(MsgBoxResult.No)
        Botao(f.CRTBAR1, crBotaoExcluir)
        Assert.Equal("Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("202401=12345678000190; 202407=98765432000110", Fornecedores())

        Dim r As f77CadBenefRubrica = Rubrica()
        Botao(r.CRTBAR1, crIncluir)
        Ui(Sub() r.txDataCompet.Text = "2024/01")
        Botao(r.CRTBAR1, crSalvar)
        ' The rubric screen checks for a missing code with its own wording.
        Assert.Equal("Código da rubrica não informado.", UltimasMensagens())
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "501")
        Ui(Sub() r.cmdPlst(1).PerformClick())
        Botao(r.CRTBAR1, crSalvar)
        ' 2024/01 with 501 is a fixture link and is refused the same way as the supplier.
        Assert.StartsWith("Registro já cadastrado.", UltimasMensagens())
        Assert.Equal("202401=501; 202407=502", Rubricas())
    End Sub

    ''' <summary>Deleting a link asks for the delete right ("E"), including one asks for the include right ("I"):
    ''' USR11 has C, I and E on the plans resource, but not A.</summary>
    <Fact>
    Public Sub Regra_DireitosDeIncluirEExcluir()
        ' The screens are closed before the user changes, so AbreGuia reopens them under USR11.
        FechaTelas()
        Entra("USR11")
        AbreGuia()
        Dim f As f77CadBenefFornecedor = Fornecedor()
        ClicaLinha(f.grGrid, "2024/01")
        Botao(f.CRTBAR1, crBotaoExcluir)
        Dim r As f77CadBenefRubrica = Rubrica()
        ClicaLinha(r.grGrid, "2024/01")
        Botao(r.CRTBAR1, crBotaoExcluir)
        ' Both deletions were allowed and each asked once; the two questions come back joined by "
        ' | ".
        Assert.Equal("Confirma a exclusão? | Confirma a exclusão?", UltimasMensagens())
        Assert.Equal("202407=98765432000110", Fornecedores())
        Assert.Equal("202407=502", Rubricas())
        Botao(f.CRTBAR1, crIncluir)
        ' Incluir opens the edit tab (index 1) and raises no message.
        Assert.Equal("1|", Ui(Function() f.SSTab1.Tab & "|" & UltimasMensagens()))
    End Sub

    ''' <summary>The link's "edit" (SALVA outside an inclusion; the screens never enable it, since every column is
    ''' part of the key): it saves the link the fields give, which must exist, and changes nothing else.</summary>
    <Fact>
    Public Sub Regra_EdicaoDoVinculo()
        Dim erros As String = Ui(Function()
                                     Dim s As String = ""
                                     ' The data objects are used directly, with the session's
                                     ' class and connection, since no screen reaches this edit.
                                     Dim cf As New o77CadBenefFornecedor With {.BDClasse = HSIS.BDClasse, .BDConexao = HSIS.BDConexao}
                                     Dim cr As New o77CadBenefRubrica With {.BDClasse = HSIS.BDClasse, .BDConexao = HSIS.BDConexao}
                                     For Each forn As String In {"12345678000190", "98765432000110"}
                                         Try
                                             ' 202401 with 12345678000190 is a fixture link, so
                                             ' Edita succeeds; 2024/01 has no link to
                                             ' 98765432000110, so Edita raises.
                                             cf.Edita(New o77BenefFornecedor With {.CodEmpresa = "001", .CodBeneficio = "11AM", .DataCompet = 202401, .CodFornecedor = forn})
                                             s &= "ok;"
                                         Catch ex As Exception
                                             ' Inside a Catch block VB sets Err from the
                                             ' exception, so Err.Number carries the number Edita
                                             ' raised.
                                             s &= Err.Number & ";"
                                         End Try
                                     Next
                                     For Each rub As Short In {501, 503}
                                         Try
                                             cr.Edita(New o77BenefRubrica With {.CodEmpresa = "001", .CodBeneficio = "11AM", .DataCompet = 202401, .CodigoRubrica = rub})
                                             s &= "ok;"
                                         Catch ex As Exception
                                             s &= Err.Number & ";"
                                         End Try
                                     Next
                                     Return s
                                 End Function)
        ' The order is supplier then rubric, each tried first with an existing link and then with
        ' a missing one: ok, 45, ok, 45.
        Assert.Equal("ok;45;ok;45;", erros)
        ' Neither the successful edit nor the failed one changed any row.
        Assert.Equal("202401=12345678000190; 202407=98765432000110", Fornecedores())
        Assert.Equal("202401=501; 202407=502", Rubricas())
    End Sub
End Class
