Public Class I10Debug
    <Fact>
    Public Sub Z_Estado()
        Sessao.Inicia()
        Dim s As String = Ui(Function() String.Join(" ; ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & ":" & f.Enabled & ":" & f.Visible & ":" & f.Modal)))
        Throw New Exception(s)
    End Sub
End Class
