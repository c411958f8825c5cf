Public Class I10Debug
    <Fact>
    Public Sub Z_Estado()
        Dim t As New I10HistPlanosTests()
        Dim s As String = Ui(Function()
                                 Dim g = Telas.f77BenefCadGuiaNovo
                                 Dim n As Integer = 0
                                 AddHandler g.cmdGerPlanoHist.Click, Sub() n += 1
                                 g.txeCompet.Text = ""
                                 g.cmdGerPlanoHist.PerformClick()
                                 Return n & " " & UltimasMensagens() & " " & g.txeCompet.Text & " " & VBLibrary.VB6Methods.MsgBoxHook.Method.Name
                             End Function)
        Throw New Exception(s)
    End Sub
End Class
