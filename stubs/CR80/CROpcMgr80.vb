' Stand-in for the maker's module-options manager CROpcMgr80 (CRGerenciadorOpcoes), written from the callers.
Namespace CROpcMgr80

    ''' <summary>
    ''' The module's options: values in SIS_OPCAO_MODULO (value "0" = off), descriptions and defaults in
    ''' SIS_OPCAO_DESCRICAO; CR_Exibe lists them with check boxes and saves the changes.
    ''' </summary>
    Public Class CRGerenciadorOpcoes
        ''' <summary>Tests: when set, answers instead of the dialog (gets descriptions and states, returns the new states or Nothing to cancel).</summary>
        Public Shared EscolhaAutomatica As Func(Of String(), Boolean(), Boolean())

        Public CR_Conexao As ADODB.Connection
        Public CR_NroModulo As Short
        Public CR_NomeModulo As String = ""
        Public CR_ClasseBD As Short
        Public CR_UserNivel As Short
        Public CR_NomeComputador As String = ""
        Public CR_UserID As String = ""
        Public CR_AuditAtiva As Boolean
        Public CR_MostraTitulo As Boolean
        Private ReadOnly mNros As New List(Of Integer), mDescr As New List(Of String), mValores As New List(Of String)

        ''' <summary>Reads the module's options (a described option never saved has its default); False when they cannot be read.</summary>
        Public Function CR_Inicializa() As Boolean
            Try
                mNros.Clear() : mDescr.Clear() : mValores.Clear()
                Dim rs As ADODB.Recordset = CRLib80.CRBD.Executa(CR_Conexao,
                    "SELECT odeNroOpcao, odeDescricao, odeValorPadrao FROM SIS_OPCAO_DESCRICAO WHERE odeNroModulo = ? ORDER BY odeNroOpcao", CR_NroModulo)
                Do Until rs.EOF
                    mNros.Add(CInt(rs.Fields("odeNroOpcao").Value))
                    mDescr.Add(CRLib80.CRBD.Texto(rs.Fields("odeDescricao").Value))
                    mValores.Add(Trim(CRLib80.CRBD.Texto(rs.Fields("odeValorPadrao").Value)))
                    rs.MoveNext()
                Loop
                rs.Close()
                rs = CRLib80.CRBD.Executa(CR_Conexao, "SELECT opmNroOpcao, opmValor FROM SIS_OPCAO_MODULO WHERE opmNroModulo = ?", CR_NroModulo)
                Do Until rs.EOF
                    Dim n As Integer = CInt(rs.Fields("opmNroOpcao").Value), i As Integer = mNros.IndexOf(n)
                    If i < 0 Then mNros.Add(n) : mDescr.Add("Opção " & n) : mValores.Add("") : i = mNros.Count - 1
                    mValores(i) = Trim(CRLib80.CRBD.Texto(rs.Fields("opmValor").Value))
                    rs.MoveNext()
                Loop
                rs.Close()
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>The value of option pNro ("" when the module has no such option).</summary>
        Public Function CR_GetValorOpcao(ByVal pNro As Integer) As String
            Dim i As Integer = mNros.IndexOf(pNro)
            Return If(i < 0, "", mValores(i))
        End Function

        ''' <summary>Shows the options with check boxes (checked = value other than "0") and saves what changed ("1"/"0").</summary>
        Public Sub CR_Exibe()
            Dim atual(mNros.Count - 1) As Boolean, novos() As Boolean = Nothing
            For i As Integer = 0 To mNros.Count - 1
                atual(i) = mValores(i) <> "0"
            Next
            If EscolhaAutomatica IsNot Nothing Then
                novos = EscolhaAutomatica(mDescr.ToArray, atual)
            Else
                Using f As New Form With {.Text = "Opções - " & CR_NomeModulo, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False,
                                          .MinimizeBox = False, .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(420, 260)}
                    Dim lista As New CheckedListBox With {.Location = New Point(8, 8), .Size = New Size(404, 210), .CheckOnClick = True}
                    For i As Integer = 0 To mNros.Count - 1
                        lista.Items.Add(mDescr(i), atual(i))
                    Next
                    Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(250, 226)}
                    Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(335, 226)}
                    f.Controls.AddRange(New Control() {lista, ok, cancela})
                    f.AcceptButton = ok : f.CancelButton = cancela
                    If f.ShowDialog() = DialogResult.OK Then
                        ReDim novos(mNros.Count - 1)
                        For i As Integer = 0 To mNros.Count - 1
                            novos(i) = lista.GetItemChecked(i)
                        Next
                    End If
                End Using
            End If
            If novos Is Nothing Then Exit Sub
            For i As Integer = 0 To Math.Min(novos.Length, mNros.Count) - 1
                If novos(i) <> atual(i) Then
                    mValores(i) = If(novos(i), "1", "0")
                    CRLib80.CRBD.Executa(CR_Conexao, "DELETE FROM SIS_OPCAO_MODULO WHERE opmNroModulo = ? AND opmNroOpcao = ?", CR_NroModulo, mNros(i))
                    CRLib80.CRBD.Executa(CR_Conexao, "INSERT INTO SIS_OPCAO_MODULO (opmNroModulo, opmNroOpcao, opmValor) VALUES (?, ?, ?)", CR_NroModulo, mNros(i), mValores(i))
                End If
            Next
        End Sub
    End Class
End Namespace
