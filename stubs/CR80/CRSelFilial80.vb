' Stand-in for the maker's branch selector CRSelFilial80 (CRFILIAL), written from the callers.
Namespace CRSelFilial80

    Public Enum crEnumFilialModoCarga As Short
        crFilialTodas = 0
        crFilialRestritas = 1   ' only the user's branches when his restriction is by branch (1 or 3)
    End Enum

    ''' <summary>
    ''' A combo of the enabled branches (FILIAL) of CR_CodEmpresa, "nnnn - name". Choosing one raises Resposta(True)
    ''' with CR_NroFilial; the selection message item raises Resposta(False); a failure raises Erro.
    ''' </summary>
    Public Class CRFILIAL
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event Resposta(ByVal pModo As Boolean)
        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short)

        Public CR_DBConexao As ADODB.Connection
        Public CR_DBClasse As Short
        Public CR_CodEmpresa As String = ""
        Public CR_UsrNome As String = ""
        Public CR_UsrNivel As Short
        Public CR_TipoRestricao As Short
        Public CR_ModoDeCarga As crEnumFilialModoCarga
        Public CR_IncluiTODAS As Boolean
        Public CR_IncluiMsgSelecao As Boolean
        Private mNroFilial As Short
        Private ReadOnly cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}
        Private ReadOnly mNros As New List(Of Short)   ' per item; -1 = the selection message

        Public Sub New()
            Controls.Add(cb)
            AddHandler cb.SelectedIndexChanged, Sub() Escolhe()
        End Sub

        Public ReadOnly Property CR_NroFilial As Short
            Get
                Return mNroFilial
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Loads the branches; without the message item the first one is chosen.</summary>
        Public Sub CR_Carrega()
            Try
                cb.Items.Clear() : mNros.Clear() : mNroFilial = 0
                If CR_IncluiMsgSelecao Then cb.Items.Add("<Selecione a filial>") : mNros.Add(-1)
                If CR_IncluiTODAS Then cb.Items.Add("0000 - TODAS") : mNros.Add(0)
                Dim sql As String = "SELECT filNroFilial, filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? AND (filHabilitado = 0 OR filHabilitado IS NULL)"
                Dim valores() As Object = {CR_CodEmpresa}
                If CR_ModoDeCarga = crEnumFilialModoCarga.crFilialRestritas AndAlso CR_UsrNivel <> 0 AndAlso (CR_TipoRestricao = 1 OrElse CR_TipoRestricao = 3) Then
                    sql &= " AND filNroFilial IN (SELECT ufiNroFilial FROM SIS_USUARIO_FILIAL WHERE ufiCodUsuario = ? AND ufiCodEmpresa = ?)"
                    valores = New Object() {CR_CodEmpresa, CR_UsrNome, CR_CodEmpresa}
                End If
                Dim rs As ADODB.Recordset = CRLib80.CRBD.Executa(CR_DBConexao, sql & " ORDER BY filNroFilial", valores)
                Do Until rs.EOF
                    Dim n As Short = CShort(rs.Fields("filNroFilial").Value)
                    cb.Items.Add(Format(n, "0000") & " - " & CRLib80.CRBD.Texto(rs.Fields("filNomeFilial").Value)) : mNros.Add(n)
                    rs.MoveNext()
                Loop
                rs.Close()
                If cb.Items.Count > 0 Then cb.SelectedIndex = 0
            Catch ex As Exception
                RaiseEvent Erro(If(Err.Number <> 0, Err.Number, 5), ex.Message, "CRFILIAL.CR_Carrega", 0)
            End Try
        End Sub

        Private Sub Escolhe()
            If cb.SelectedIndex < 0 Then Exit Sub
            Dim n As Short = mNros(cb.SelectedIndex)
            mNroFilial = Math.Max(n, 0S)
            RaiseEvent Resposta(n >= 0)
        End Sub
    End Class
End Namespace
