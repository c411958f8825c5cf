''' <summary>The start (J1), company selection (J2) and exit (J6).</summary>
Public Class I05InicioTests

    <Fact>
    Public Sub Inicio_ParaNaRecusaDaLicenca()
        PreparaTeste()
        UltimasMensagens()
        B_Main.Main()
        Assert.Contains("licen", UltimasMensagens().ToLower())
        Assert.True(HSIS.BDConexao IsNot Nothing AndAlso HSIS.BDConexao.State = 1)
        Assert.Empty(Application.OpenForms.OfType(Of MDIBenef)())
    End Sub

    <Fact>
    Public Sub Inicio_AtrasDaLicenca_AbreMDIComEmpresas()
        Inicia()
        Dim itens As Integer = Ui(Function() Telas.MDIBenef.cbEmpresa.ListCount)
        Assert.True(itens >= 2)
    End Sub
End Class
