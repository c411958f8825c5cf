''' <summary>
''' The start, company selection, exit and the rules they rest on. Data: tests/data/inicio.sql
''' (USR05: level 1, company 001 only, no right on reports and options; a pending request of company 002).
''' </summary>
Public Class InicioTests
    Implements IDisposable

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("inicio.sql")
        UltimasMensagens()
    End Sub

    ''' <summary>Back to the session's user (ADMIN, every right), as the other tests expect it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Ui(Function() HSIS.UsrNome) <> "ADMIN" Then Entra("ADMIN")
    End Sub

    ''' <summary>The start chain's login, objects and company list for another user.</summary>
    Friend Shared Sub Entra(ByVal usuario As String)
        Ui(Sub() HSIS.CodEmpresa = "") ' a new login starts with no company, as the program does
        Assert.True(Ui(Function() CR_f77Login(False, False, usuario) AndAlso CR_f77BootUp() AndAlso CR_f76CarregaEmpresasUsuario()))
    End Sub

    ''' <summary>Picks the company in the MDI selector as a user does (a fresh choice, so cbEmpresa_Click runs).</summary>
    Friend Shared Sub Seleciona(ByVal codigo As String)
        Dim cb As VBLibrary.VB6ComboBox = Telas.MDIBenef.cbEmpresa, i As Integer
        For i = 0 To cb.ListCount - 1
            If cb.List(i).StartsWith(codigo) Then Exit For
        Next
        If cb.ListIndex = i Then cb.ListIndex = If(i = 0, 1, 0)
        cb.ListIndex = i
    End Sub

    <Fact>
    Public Sub Inicio_ParaNaRecusaDaLicenca()
        Dim opcoes As CROpcMgr80.CRGerenciadorOpcoes = B_BEN.oOpcMgr
        Dim mdis As Integer = Application.OpenForms.OfType(Of MDIBenef)().Count()
        Try
            B_Main.Main()
            Assert.Contains("Não foi encontrada licença válida para este módulo", UltimasMensagens())
            Assert.True(HSIS.BDConexao IsNot Nothing AndAlso HSIS.BDConexao.State = 1)
            Assert.Equal("ADMIN", HSIS.UsrNome)
            Assert.Equal(mdis, Application.OpenForms.OfType(Of MDIBenef)().Count())
        Finally
            B_BEN.oOpcMgr = opcoes
        End Try
    End Sub

    ''' <summary>ADMIN: "Seleção de Empresa..." opens the selector; choosing 002 starts it (owners of the shared
    ''' tables, audit, last choice kept), shows it in the status bar, enables every menu and warns of the request.</summary>
    <Fact>
    Public Sub SelecaoDeEmpresa_MostraNaBarraEHabilitaOsMenus()
        Dim r As Object() = Ui(Function()
                                   With Telas.MDIBenef
                                       Dim itens As Integer = .cbEmpresa.ListCount
                                       .mnuArqOpc(0).PerformClick()
                                       Dim abriu As Boolean = .picSelEmp.Visible AndAlso Not .mnuCadastros.Enabled
                                       Seleciona("002")
                                       Return New Object() {itens, abriu, .picSelEmp.Visible, .stBar.Panels(2).Text,
                                           .mnuCadastros.Enabled And .mnuIndiv.Enabled And .mnuRelat.Enabled And .mnuOpcoes.Enabled,
                                           P_EmpBenef & "/" & P_EmpCargo, oRegistry.CR_LeValor("UltimaSelecao", "Empresa")}
                                   End With
                               End Function)
        Assert.Equal(New Object() {2, True, False, "002-Comercial Serra Azul S.A.", True, "001/002", "002"}, r)
        Assert.Contains("Existem solicitações de benefícios!", UltimasMensagens())
        Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) AS V FROM SIS_TRILHA_AUDITORIA WHERE traCodUsuario = 'ADMIN' AND traCodEmpresa = '002' AND traTexto = 'Seleção da empresa 002'")))
    End Sub

    ''' <summary>USR05 sees only company 001; after choosing it the menus of his rights are on, Relatórios and
    ''' Opções (no right) are off; a company he may not use is refused by the company start.</summary>
    <Fact>
    Public Sub SelecaoDeEmpresa_UsuarioComMenosDireitos()
        Entra("USR05")
        Dim r As Object() = Ui(Function()
                                   With Telas.MDIBenef
                                       Seleciona("001")
                                       Return New Object() {.cbEmpresa.ListCount, .stBar.Panels(2).Text, .mnuCadastros.Enabled,
                                           .mnuCadOpc(0).Enabled, .mnuIndiv.Enabled, .Toolbar.Buttons("BENEF").Enabled,
                                           .mnuRelat.Enabled, .mnuOpcoes.Enabled}
                                   End With
                               End Function)
        Assert.Equal(New Object() {1, "001-Metalúrgica Horizonte Ltda", True, True, True, True, False, False}, r)
        Assert.False(Ui(Function()
                            HSIS.CodEmpresa = "002"
                            Return CR_f77IniciaEmpresa()
                        End Function))
        Assert.Contains("O usuário não tem acesso a esta empresa.", UltimasMensagens())
    End Sub

    ''' <summary>Sair asks; "No" keeps the module open; while locked it refuses without asking.</summary>
    <Fact>
    Public Sub Sair_PerguntaERecusaBloqueado()
        Respostas.Enqueue(MsgBoxResult.No)
        Dim aberto As Boolean = Ui(Function()
                                       Telas.MDIBenef.mnuArqOpc(6).PerformClick()
                                       Return Telas.MDIBenef.IsLoaded6 AndAlso HSIS.BDConexao IsNot Nothing
                                   End Function)
        Assert.True(aberto)
        Assert.Equal("Confirma o encerramento do módulo?", UltimasMensagens())

        Ui(Sub()
               Seleciona("001")
               Telas.MDIBenef.mnuArqOpc(3).PerformClick()
           End Sub)
        UltimasMensagens()
        Try
            aberto = Ui(Function()
                            Telas.MDIBenef.Toolbar.Buttons("SAI").Item.PerformClick()
                            Return Telas.MDIBenef.IsLoaded6
                        End Function)
            Assert.True(aberto)
            Assert.Equal("Desbloqueie o Módulo para encerrar!", UltimasMensagens())
        Finally
            Ui(Sub() Telas.MDIBenef.mnuArqOpc(3).PerformClick())
        End Try
        Assert.Equal("ATIVO", Ui(Function() Telas.MDIBenef.stBar.Panels(3).Text))
    End Sub

    ''' <summary>Sair answered "Yes" closes the MDI form and the connection (in a session of its own).</summary>
    <Fact>
    Public Sub Sair_ConfirmadoFechaOModulo()
        Assert.Equal("aberto||Confirma o encerramento do módulo?|fechado|sem conexão", EmNovaSessao(AddressOf Sai))
    End Sub

    Private Shared Function Sai() As String
        Telas.MDIBenef.mnuArqOpc(6).PerformClick()
        Return ""
    End Function

    ''' <summary>
    ''' Starts the program afresh behind the licence check, as Sub Main does, in an application domain of its own
    ''' (so the shared session stays open); once the MDI form is up, acao runs on its UI thread, then Sair is
    ''' clicked unless acao closed it. Gives "aberto|" acao's text "|" the messages shown "|" fechado/aberto "|"
    ''' sem conexão/conectado.
    ''' </summary>
    Friend Shared Function EmNovaSessao(ByVal acao As Func(Of String)) As String
        Dim d As AppDomain = AppDomain.CreateDomain("NovaSessao", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            d.SetData("acao", acao)
            d.DoCallBack(AddressOf NovaSessao)
            Return CStr(d.GetData("resultado"))
        Finally
            AppDomain.Unload(d)
        End Try
    End Function

    Private Shared Sub NovaSessao()
        Dim t As New Threading.Thread(AddressOf Principal)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
    End Sub

    Private Shared mResultado As String = ""

    Private Shared Sub Principal()
        PreparaTeste()
        VisualBasic6_Support.EnsureVB6LibraryInitialization()
        B_BEN.oOpcMgr = New CROpcMgr80.CRGerenciadorOpcoes
        HSIS.NroModulo = 2
        HSIS.NroChaveModKey = 120100002
        HSIS.VERSAO = App6.Major & "." & App6.Minor
        If CR_f77BuscaConfiguracao() AndAlso CR_f77AbreConexao(0, False, 0, False, "", "") AndAlso
           CR_f77Login(False, False, "") AndAlso CR_f77BootUp() Then
            AddHandler Application.Idle, AddressOf Aberto
            VBLibrary.VB6Methods.Load6(Telas.MDIBenef)
            mResultado &= "|" & UltimasMensagens() & "|" & If(Application.OpenForms.OfType(Of MDIBenef)().Any(), "aberto", "fechado") &
                "|" & If(HSIS.BDConexao Is Nothing, "sem conexão", "conectado")
        End If
        AppDomain.CurrentDomain.SetData("resultado", mResultado)
    End Sub

    Private Shared Sub Aberto(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Application.Idle, AddressOf Aberto
        mResultado = If(Telas.MDIBenef.Visible, "aberto", "fechado")
        UltimasMensagens()
        mResultado &= "|" & CType(AppDomain.CurrentDomain.GetData("acao"), Func(Of String))()
        If Telas.MDIBenef.IsLoaded6 Then Telas.MDIBenef.mnuArqOpc(6).PerformClick()
    End Sub

    ''' <summary>The privilege letters: level 0 passes everything; otherwise the right's letter must be there, a
    ''' refusal shown unless asked silently; "" denies every right.</summary>
    <Fact>
    Public Sub Regra_ChecagemDePrivilegio()
        Assert.True(Ui(Function() CR_f76ChecaUsrPriv("", crPTIncluir, 0)))
        Entra("USR05")
        Dim r As Boolean() = Ui(Function() New Boolean() {
            CR_f76ChecaUsrPriv("IAEC", crPTIncluir, 0), CR_f76ChecaUsrPriv("C", crPTConsultar, 0),
            CR_f76ChecaUsrPriv("C", crCrUpDeOK, 1), CR_f76ChecaUsrPriv("C", crCrUpDe, 1),
            CR_f76ChecaUsrPriv("", crCrUpDeOK, 1)})
        Assert.Equal(New Boolean() {True, True, True, False, False}, r)
        Assert.Equal("", UltimasMensagens())
        Assert.False(Ui(Function() CR_f76ChecaUsrPriv("C", crPTExcluir, 0)))
        Assert.Equal("Acesso não permitido para esta operação.", UltimasMensagens())
    End Sub

    ''' <summary>Dates and numbers typed in the screens' pt-BR form become SQL that MariaDB reads right; a blank
    ''' date is NULL.</summary>
    <Fact>
    Public Sub Regra_DatasENumerosParaSQL()
        Dim sql As String = Ui(Function() "SELECT CONCAT(" & CR_FormatData("15/03/2024", HSIS.BDClasse) & " = DATE '2024-03-15', '/', " &
                                          CR_FormatData(New Date(2024, 3, 15, 8, 30, 0), HSIS.BDClasse) & ", '/', " &
                                          CR_DesformatVlr("1.234,56") & " * 2, '/', " & CR_DesformatVlr(CDbl("0,5")) & ", '/', " &
                                          "COALESCE(" & CR_FormatData("", HSIS.BDClasse) & ", 'nula')) AS V")
        Assert.Equal("1/2024-03-15 08:30:00/2469.12/0.5/nula", CStr(Valor(sql)))
    End Sub

    ''' <summary>Competences as the screens' "####/##" boxes give them: yyyy/mm is valid; a month out of range,
    ''' a short or blank one is not.</summary>
    <Fact>
    Public Sub Regra_ValidacaoDeCompetencia()
        Dim r As Boolean() = Ui(Function() (From c In {"2024/03", "202412", "2024/13", "2024/00", "24/03", ""}
                                             Select oLib.CR_fValidaCompetencia(c) = RETCRIT).ToArray())
        Assert.Equal(New Boolean() {False, False, True, True, True, True}, r)
    End Sub
End Class
