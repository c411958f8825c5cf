''' <summary>Issue 16 (J34-J35): Cadastros › Solicitações de Benefícios, opened as a user does: company 001, the menu.
''' Data: tests/data/i16.sql.</summary>
Public Class I16SolicitacoesTests
    Implements IDisposable

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("i16.sql")
        UltimasMensagens()
        Ui(Sub()
               With Telas.MDIBenef.cbEmpresa
                   If HSIS.CodEmpresa <> "001" Then .ListIndex = Enumerable.Range(0, .ListCount).First(Function(i) .List(i).StartsWith("001"))
               End With
               Telas.MDIBenef.mnuCadOpc(4).PerformClick()
           End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               For Each f As Form In Application.OpenForms.OfType(Of VBLibrary.VB6Form)().Where(Function(x) TypeOf x IsNot MDIBenef).ToList()
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
    End Sub

    Private Shared ReadOnly Property Tela As f77CadSolicBenef
        Get
            Return Telas.f77CadSolicBenef
        End Get
    End Property

    Private Shared Function Linha(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal r As Integer) As String
        Return String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.get_TextMatrix(r, c)))
    End Function

    <Fact>
    Public Sub Explora()
        Dim s As String = Ui(Function() String.Join(vbLf, Enumerable.Range(0, 5).Select(Function(r) Linha(Tela.grGrid, r))) & vbLf & Tela.Visible & " " & Tela.cbSelSituacao.ListIndex)
        Dim m As String = UltimasMensagens()
        Ui(Sub() Tela.grGrid.ClicaCelula(1, 0))
        UiInicia(Sub() Tela.cmdEfetiva.PerformClick())
        Threading.Thread.Sleep(3000)
        Dim s2 As String = Ui(Function() String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & ":" & f.Visible)))
        Dim ed As f77BenefOpcaoIndivEdita = Ui(Function() Aberta(Of f77BenefOpcaoIndivEdita)())
        Dim s3 As String = Ui(Function() ed.txCodPrest.Text & "/" & ed.txCodBenef.Text & "/" & ed.txCodPlano.Text & "/" & ed.lblBenef.Caption & "/" & ed.lblPlano.Caption & "/" & ed.cbFaixa.ListCount & "/" & ed.cbFaixa.ListIndex)
        UiInicia(Sub() ed.CRTBAR1.CR_ClicaBotao(6))
        Threading.Thread.Sleep(3000)
        Ui(Sub()
               With Aberta(Of f76BenefGeraHistorico)()
                   .txeDtOcorr.Text = "10/04/2024"
                   .cmdOK.PerformClick()
               End With
           End Sub)
        Threading.Thread.Sleep(2000)
        Dim s4 As String = Ui(Function() String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & ":" & f.Visible)))
        Dim m2 As String = UltimasMensagens()
        Dim db As String = Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', NroSolicitacao, Status, CodAprovador, DataAprovacao, TipoBeneficiario)) AS V FROM SOLICITACAO_BENEF") & ""
        Dim op As String = Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', bopCodPessoa, bopNroDependente, bopCodBeneficio, bopCodPlano, bopNroFaixa, bopTipoBeneficiario, bopEnquadramento)) AS V FROM BNF_OPCAO_PESSOA WHERE bopCodPessoa > 1600") & ""
        Throw New Exception(s & vbLf & m & vbLf & s2 & vbLf & s3 & vbLf & s4 & vbLf & m2 & vbLf & db & vbLf & op)
    End Sub
End Class
