Imports CRToolBar80.crEnumTBBotoes
Public Class I10Debug
    <Fact>
    Public Sub Z_Estado()
        Dim t As New I10HistPlanosTests()
        Ui(Sub() Telas.f77BenefCadGuiaNovo.List2.ListIndex = 0)
        UiInicia(Sub() Telas.f77BenefCadGuiaNovo.cmdEditaPlanoHist.PerformClick())
        Espera(Function() Aberta(Of f77BenefPlanosHist)() IsNot Nothing)
        Ui(Sub() Aberta(Of f77BenefPlanosHist)().TWPlanos.ClicaNo(Aberta(Of f77BenefPlanosHist)().TWPlanos.Nodes("P10B")))
        CRPLst80.PL.EscolhaAutomatica = Function(pl, l) l.FindIndex(Function(x) x(0) = "1")
        UiInicia(Sub() Aberta(Of f77BenefPlanosHist)().cmdIncFaixa.PerformClick())
        Espera(Function() Aberta(Of f77BenefPlanoHistFaixaEdita)() IsNot Nothing)
        Dim f = Ui(Function() Aberta(Of f77BenefPlanoHistFaixaEdita)())
        Ui(Sub()
               f.cmdPlst.PerformClick()
               f.txValor.Text = "1.210,5"
           End Sub)
        UiInicia(Sub() f.CRTBAR1.CR_ClicaBotao(BOTAO_GRAVAR))
        Threading.Thread.Sleep(4000)
        Dim w As String = Ui(Function() "ok")
        Dim s As String = String.Join(" ; ", Application.OpenForms.Cast(Of Form)().Select(Function(x) x.Name & ":" & x.Visible & ":" & x.Modal & ":" & x.Text))
        Throw New Exception(s & " msgs=" & UltimasMensagens() & " db=" & Sessao.Mensagens.Count)
    End Sub
End Class
