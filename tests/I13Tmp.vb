Public Class I13TmpTests
    <Fact>
    Public Sub Tmp()
        Dim t As New I13FichaBenefTests()
        Ui(Sub()
               Dim f = Telas.f77ManutFichaBenef
               f.txeAnoRef.Text = "2023"
               GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txeAnoRef, New Object() {EventArgs.Empty})
               f.CRMATR1.CR_Busca("1301")
               f.grGrid.ClicaCelula(1, 0)
               Dim b As New Drawing.Bitmap(DirectCast(f, Control).Width, DirectCast(f, Control).Height)
               f.DrawToBitmap(b, New Drawing.Rectangle(0, 0, DirectCast(f, Control).Width, DirectCast(f, Control).Height))
               Dim m As New Drawing.Bitmap(b, b.Width, b.Height) : m.Save("/tmp/i13ficha.png")
           End Sub)
        UiInicia(Sub() Telas.f77ManutFichaBenef.cmdReembCopart.PerformClick())
        Espera(Function() If(Aberta(Of f77ManutFichaBenefCore)()?.Visible, False))
        Ui(Sub()
               Dim c = Aberta(Of f77ManutFichaBenefCore)()
               c.grGrid.ClicaCelula(1, 0)
               Dim b As New Drawing.Bitmap(DirectCast(c, Control).Width, DirectCast(c, Control).Height)
               c.DrawToBitmap(b, New Drawing.Rectangle(0, 0, DirectCast(c, Control).Width, DirectCast(c, Control).Height))
               Dim m As New Drawing.Bitmap(b, b.Width, b.Height) : m.Save("/tmp/i13core.png")
           End Sub)
        t.Dispose()
    End Sub
End Class
