' Stand-in for the maker's security manager CRSegMgr80 (RecursoSistema, CRSegMgr, crEnumPrivilegios), written from the callers.
Namespace CRSegMgr80

    ''' <summary>
    ''' The rights a privilege string grants (one letter each: C consulta, I inclusão, A alteração, E exclusão,
    ''' P impressão/execução; CR_f76ChecaUsrPriv looks for the letter). The spellings of one right share a value.
    ''' </summary>
    Public Enum crEnumPrivilegios As Short
        crPrivConsulta = 1
        crArquivosIncluir = 2
        CRINCLUSAO = 2
        crPrivInclui = 2
        crPrivInc = 2
        prvInclusao = 2
        crEscrita = 3
        crPrivAlteracao = 3
        cruPrivEditar = 3
        prvAlter = 3
        prvGravacao = 3
        crArquivosExcluir = 4
        crExcluir = 4
        CREXCLUSAO = 4
        crPrivExclui = 4
        crPrivExc = 4
        prvDelete = 4
        prvExclusao = 4
        prvImpressao = 5
        ExecuPrv = 5
    End Enum

    ''' <summary>
    ''' The session's security data (the type of oSegMgr). The start chain sets the Shared CR_Conexao, CR_NroModulo,
    ''' CR_UserID and CR_UserNivel once; the login manager updates the user when another one signs in.
    ''' </summary>
    Public Class CRSegMgr
        Public Shared CR_Conexao As ADODB.Connection
        Public Shared CR_NroModulo As Short
        Public Shared CR_UserID As String = ""
        Public Shared CR_UserNivel As Short
        Private mRestricao As Short

        ''' <summary>The restriction found by the last CR_TipoRestricao.</summary>
        Public ReadOnly Property CR_Restricao As Short
            Get
                Return mRestricao
            End Get
        End Property

        ''' <summary>The user's restriction in the company (SIS_USUARIO_EMPRESA): 0 none, 1 branches, 2 departments, 3 both; level 0 has none.</summary>
        Public Function CR_TipoRestricao(ByVal pCodEmpresa As String) As Short
            mRestricao = 0
            If CR_UserNivel <> 0 Then
                Dim rs As ADODB.Recordset = CRLib80.CRBD.Executa(CR_Conexao,
                    "SELECT uemTipoRestricao FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = ? AND uemCodEmpresa = ?", CR_UserID, pCodEmpresa)
                If Not rs.EOF Then mRestricao = CShort(0 & CRLib80.CRBD.Texto(rs.Fields("uemTipoRestricao").Value))
                rs.Close()
            End If
            Return mRestricao
        End Function
    End Class

    ''' <summary>
    ''' Walks the user's resources of a module (SIS_USUARIO_RECURSO). Retorno 0 = a row is current, 1 = no more,
    ''' 2 = the user has no access to the module (no SIS_USUARIO_MODULO row), 3 = the lookup failed.
    ''' </summary>
    Public Class RecursoSistema
        Public NroModulo As Short
        Public CodUsuario As String = ""
        Public CustomID As String = ""
        Public Retorno As Short = 1
        Public ItemID As String = ""
        Public PrivilegioIndividual As String = ""
        Private mRs As ADODB.Recordset

        Public Sub BuscaRecurso(ByVal pTipo As Short)
            Try
                mRs = CRLib80.CRBD.Executa(CRSegMgr.CR_Conexao, "SELECT umoNivel FROM SIS_USUARIO_MODULO WHERE umoCodUsuario = ? AND umoNroModulo = ?", CodUsuario, NroModulo)
                If mRs.EOF Then Retorno = 2 : Exit Sub
                mRs.Close()
                mRs = CRLib80.CRBD.Executa(CRSegMgr.CR_Conexao, "SELECT ureCodRecurso, urePrivilegio FROM SIS_USUARIO_RECURSO" &
                    " WHERE ureCodUsuario = ? AND ureNroModulo = ? ORDER BY ureCodRecurso", CodUsuario, NroModulo)
                LeLinha()
            Catch
                Retorno = 3
            End Try
        End Sub

        Public Sub BuscaProximo(ByVal pTipo As Short)
            If Retorno <> 0 Then Exit Sub
            mRs.MoveNext()
            LeLinha()
        End Sub

        Private Sub LeLinha()
            If mRs.EOF Then
                Retorno = 1 : ItemID = "" : PrivilegioIndividual = ""
            Else
                Retorno = 0
                ItemID = Trim(CRLib80.CRBD.Texto(mRs.Fields("ureCodRecurso").Value))
                PrivilegioIndividual = Trim(CRLib80.CRBD.Texto(mRs.Fields("urePrivilegio").Value))
            End If
        End Sub
    End Class
End Namespace
