' Stand-in for the maker's person selector CRSelMat80 (CRMATR and its enums), written from the callers.
Namespace CRSelMat80

    Public Enum crEnumTipoCadastro As Short
        CR_TODOS = 0
        crTCad0 = 0
        crTipoCadEmpresa = 0
        crTpCadDefault = 0
        ctMatricFuncional = 0
    End Enum

    Public Enum crEnumTipoPessoa As Short
        CR_BENEFICIARIO = 0
        crTPes0 = 0
        crTipoPessoaFisica = 0
        crTpPesDefault = 0
        ctPessoaFisica = 0
    End Enum

    Public Enum crEnumUltimaSituacao As Short
        CR_SINTETICA = 0
        crTodosUltimaSituacao = 0
        crUltSitDefault = 0
        crUSit0 = 0
        pesQualquer = 0
    End Enum

    ''' <summary>
    ''' Person selector: the registration number typed (Enter or leaving the box) is looked up in MATRICULA_EXTERNA of
    ''' CR_CodEmpresa; ValidaAntes may cancel first. A person found fills the CR_o* outputs (type of person = his
    ''' PESSOA_FUNC contract type, with its TIPO_PESSOA grouping and register kind; física when PESSOA_FISICA has him,
    ''' else 2) and raises Resposta(True);
    ''' an unknown number raises Erro (and Resposta(False) when a person was selected before). With CR_PermiteSelecao
    ''' a "..." button lists the company's people (through CRPLst80.PL, so PL.EscolhaAutomatica drives it in tests).
    ''' CR_fStartMATRIC sets the CR_DB*/CR_CodEmpresa/CR_Usr*/CR_TipoRestricao/CR_Candidato configuration.
    ''' </summary>
    Public Class CRMATR
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event Resposta(ByVal Status As Boolean)
        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)
        Public Event ValidaAntes(ByRef Cancela As Boolean)

        ' configuration
        Public CR_DBConexao As ADODB.Connection
        Public CR_DBClasse As Short
        Public CR_CodEmpresa As String = ""
        Public CR_UsrNome As String = ""
        Public CR_UsrNivel As Short
        Public CR_TipoRestricao As Short
        Public CR_TipoCadastro As crEnumTipoCadastro
        Public CR_TipoPessoa As crEnumTipoPessoa
        Public CR_UltimaSituacao As crEnumUltimaSituacao
        Public CR_Candidato As Boolean
        ' the person chosen
        Public CR_oCodPessoa As Integer
        Public CR_oMatricula As Integer
        Public CR_oNomePessoa As String = ""
        Public CR_oCodAgrupMatr As String = ""
        Public CR_oNroFilial As Short
        Public CR_oUltimaSituacao As String = ""
        Public CR_oTpPessoaCodigo As String = ""
        Public CR_oTpPessoaFisica As Short
        Public CR_oTpPessoaCadastro As Short
        Public AutoRedraw As Boolean
        Public BackStyle As VBLibrary.VB6BackStyleConstants
        Public ScaleMode As VBLibrary.VBRUN.ScaleModeConstants

        Private ReadOnly txt As New TextBox With {.Location = New Point(72, 6), .Width = 80, .MaxLength = 9}
        Private ReadOnly lblNome As New Label With {.Location = New Point(160, 9), .AutoSize = True}
        Private ReadOnly cmdLista As New Button With {.Text = "...", .Location = New Point(0, 5), .Size = New Size(24, 22), .Visible = False}
        Private ReadOnly pl As New CRPLst80.PL
        Private mBuscado As String = ""

        Public Sub New()
            Controls.Add(New Label With {.Text = "Matrícula:", .Location = New Point(4, 9), .AutoSize = True})
            Controls.AddRange(New Control() {txt, lblNome, cmdLista})
            AddHandler txt.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : CR_Busca(txt.Text)
            AddHandler txt.Leave, Sub() If Trim(txt.Text) <> mBuscado Then CR_Busca(txt.Text)
            AddHandler cmdLista.Click, Sub() Lista()
            AddHandler pl.Change, Sub(i, ok) If ok Then CR_Busca(pl.Retorno1)
            AddHandler pl.TrapError, Sub(t, c, d, o) RaiseEvent Erro(c, d, o, t)
            AddHandler Resize, Sub() cmdLista.Left = txt.Right + 4
            lblNome.Left = txt.Right + 34
            Size = New Size(414, 34)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property CR_PermiteSelecao As Boolean
            Get
                Return cmdLista.Visible
            End Get
            Set(ByVal value As Boolean)
                cmdLista.Visible = value
            End Set
        End Property

        ''' <summary>True locks the selector (no entry).</summary>
        Public Property CR_iBloqueado As Boolean
            Get
                Return Not txt.Enabled
            End Get
            Set(ByVal value As Boolean)
                txt.Enabled = Not value : cmdLista.Enabled = Not value
            End Set
        End Property

        ''' <summary>Clears the entry and the person, as if the user cleared it: Resposta(False) when a person was held.</summary>
        Public Sub CR_Reset()
            Dim havia As Boolean = CR_oCodPessoa <> 0
            Limpa()
            If havia Then RaiseEvent Resposta(False)
        End Sub

        Private Sub Limpa()
            txt.Text = "" : lblNome.Text = "" : mBuscado = ""
            CR_oCodPessoa = 0 : CR_oMatricula = 0 : CR_oNomePessoa = "" : CR_oCodAgrupMatr = "" : CR_oNroFilial = 0
            CR_oUltimaSituacao = "" : CR_oTpPessoaCodigo = "" : CR_oTpPessoaFisica = 0 : CR_oTpPessoaCadastro = 0
        End Sub

        ''' <summary>Selects the person by code, as if his number had been typed.</summary>
        Public Sub CR_SetPessoa(ByVal pCodPessoa As Integer)
            Procura("mteCodPessoa", pCodPessoa, CStr(pCodPessoa))
        End Sub

        ''' <summary>Looks up a registration number (what Enter in the box does).</summary>
        Public Sub CR_Busca(ByVal pMatricula As String)
            Dim cancela As Boolean
            pMatricula = Trim(pMatricula & "")
            RaiseEvent ValidaAntes(cancela)
            If cancela Then Exit Sub
            If pMatricula = "" Then
                CR_Reset()
            ElseIf Not IsNumeric(pMatricula) Then
                RaiseEvent Erro(45, "Matrícula inválida: " & pMatricula, "Seleção de Matrícula", 1)
            Else
                Procura("mteNroMatrExterno", CInt(pMatricula), pMatricula)
            End If
        End Sub

        ' The company's people this user may see (candidates only when CR_Candidato).
        Private Function Filtro(ByRef pValores As List(Of Object)) As String
            Dim s As String = " WHERE mteCodEmpresa = ?"
            pValores = New List(Of Object) From {CR_CodEmpresa}
            If Not CR_Candidato Then s &= " AND (mteCandidato = 0 OR mteCandidato IS NULL)"
            If CR_UsrNivel <> 0 AndAlso (CR_TipoRestricao = 1 OrElse CR_TipoRestricao = 3) Then
                s &= " AND mteNroFilial IN (SELECT ufiNroFilial FROM SIS_USUARIO_FILIAL WHERE ufiCodUsuario = ? AND ufiCodEmpresa = ?)"
                pValores.AddRange({CR_UsrNome, CR_CodEmpresa})
            End If
            If CR_UsrNivel <> 0 AndAlso (CR_TipoRestricao = 2 OrElse CR_TipoRestricao = 3) Then
                s &= " AND mteCodPessoa IN (SELECT pfuCodPessoa FROM PESSOA_FUNC, SIS_USUARIO_LOTACAO WHERE pfuCodLotacao = ulcCodLotacao AND ulcCodUsuario = ? AND ulcCodEmpresa = ?)"
                pValores.AddRange({CR_UsrNome, CR_CodEmpresa})
            End If
            Return s
        End Function

        Private Sub Procura(ByVal pCampo As String, ByVal pValor As Integer, ByVal pTexto As String)
            Dim havia As Boolean = CR_oCodPessoa <> 0
            Try
                Dim valores As List(Of Object) = Nothing
                Dim sql As String = "SELECT mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteNroFilial, mteUltSituacao, mteTipoPessoa, tpeCodAgrupMatr," &
                    " tpeCadNorRed, pfiCodPessoa FROM MATRICULA_EXTERNA LEFT JOIN PESSOA_FUNC ON pfuCodPessoa = mteCodPessoa" &
                    " LEFT JOIN TIPO_PESSOA ON tpeCodTipo = mteTipoPessoa LEFT JOIN PESSOA_FISICA ON pfiCodPessoa = mteCodPessoa" &
                    Filtro(valores) & " AND " & pCampo & " = ? ORDER BY mteCodPessoa"
                valores.Add(pValor)
                Dim rs As ADODB.Recordset = CRLib80.CRBD.Executa(CR_DBConexao, sql, valores.ToArray)
                If rs.EOF Then
                    rs.Close()
                    Limpa()
                    txt.Text = pTexto : mBuscado = pTexto
                    RaiseEvent Erro(45, "Matrícula não encontrada: " & pTexto, "Seleção de Matrícula", 1)
                    If havia Then RaiseEvent Resposta(False)
                    Exit Sub
                End If
                CR_oCodPessoa = CInt(rs.Fields("mteCodPessoa").Value)
                CR_oMatricula = CInt(0 & CRLib80.CRBD.Texto(rs.Fields("mteNroMatrExterno").Value))
                CR_oNomePessoa = Trim(CRLib80.CRBD.Texto(rs.Fields("mteNomeExtenso").Value))
                CR_oNroFilial = CShort(0 & CRLib80.CRBD.Texto(rs.Fields("mteNroFilial").Value))
                CR_oUltimaSituacao = Trim(CRLib80.CRBD.Texto(rs.Fields("mteUltSituacao").Value))
                CR_oTpPessoaCodigo = Trim(CRLib80.CRBD.Texto(rs.Fields("mteTipoPessoa").Value))
                CR_oCodAgrupMatr = Trim(CRLib80.CRBD.Texto(rs.Fields("tpeCodAgrupMatr").Value))
                CR_oTpPessoaCadastro = CShort(0 & CRLib80.CRBD.Texto(rs.Fields("tpeCadNorRed").Value))
                CR_oTpPessoaFisica = CShort(If(IsDBNull(rs.Fields("pfiCodPessoa").Value), 2, 1))
                rs.Close()
                txt.Text = CStr(CR_oMatricula) : mBuscado = txt.Text
                lblNome.Text = CR_oNomePessoa
            Catch ex As Exception
                RaiseEvent Erro(If(Err.Number <> 0, Err.Number, 5), ex.Message, "Seleção de Matrícula", 0)
                Exit Sub
            End Try
            RaiseEvent Resposta(True)
        End Sub

        Private Sub Lista()
            Dim valores As List(Of Object) = Nothing
            pl.DBConexao = CR_DBConexao
            pl.Tipo = CRPLst80.crEnumTipoPickList.crTabela
            pl.Titulo = "Matrículas"
            pl.TituloCol1 = "Matrícula" : pl.TituloCol2 = "Nome"
            pl.Campo1 = "mteNroMatrExterno" : pl.Campo2 = "mteNomeExtenso"
            pl.Sql = "MATRICULA_EXTERNA" & Filtro(valores)
            pl.ValoresSql = valores.ToArray
            pl.SqlOrdCod = "mteNroMatrExterno" : pl.SqlOrdAlfa = "mteNomeExtenso"
            pl.Ativa()
        End Sub
    End Class
End Namespace
