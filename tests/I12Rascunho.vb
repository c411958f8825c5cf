Public Class I12Rascunho
    <Fact>
    Public Sub Diag()
        Sessao.Inicia()
        Sessao.Recarrega("i12.sql")
        Ui(Sub()
               With Telas.MDIBenef.cbEmpresa
                   For i As Integer = 0 To .ListCount - 1
                       If .List(i).StartsWith("002") AndAlso .ListIndex <> i Then .ListIndex = i
                   Next
               End With
           End Sub)
        Dim r As String = Ui(Function()
                                 Telas.MDIBenef.mnuCadOpc(0).PerformClick()
                                 With Aberta(Of f77BenefCadGuiaNovo)()
                                     .TVBenef.ClicaNo(.TVBenef.Nodes("B12AM"))
                                     .SSTab1.Tab = 2
                                     .cmdGeraBenef.PerformClick()
                                 End With
                                 Dim f = Aberta(Of f77DecompBenefESocial)()
                                 Dim s = "count=" & f.lstDados(0).ListCount & " sel0=" & f.lstDados(0).SelCount
                                 f.CRMATR1.CR_Busca("122")
                                 s &= " cod=" & f.CRMATR1.CR_oCodPessoa & " sel=" & f.lstDados(0).SelCount & " emp=" & f.CRMATR1.CR_CodEmpresa
                                 Return s
                             End Function)
        Throw New Exception(r & " | " & UltimasMensagens())
    End Sub
End Class
