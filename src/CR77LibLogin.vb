''' <summary>
''' Session of the module: HSIS (connection, user, company, folders), the login data the command
''' line gave (HConexLoginAtivo) and the login and licence steps of the start.
''' </summary>
Module CR77LibLogin
    Public HSIS As TD_Sistema
    Public HConexLoginAtivo As TD_ConexLoginAtivo
    Public gsCommand As String = ""
    Public oLogin As CRLgnMgr80.CRGerenciadorLogin

    ''' <summary>
    ''' Signs the session user in: the user of the command line, pUsuario when given, or
    ''' UsuarioPadrao of the settings. His level, privileges and lock settings for this module come
    ''' from SIS_USUARIO and SIS_USUARIO_MODULO; an unknown or disabled user, or one without access
    ''' to the module, is refused.
    ''' </summary>
    Public Function CR_f77Login(ByVal pPedeSenha As Boolean, ByVal pSilencioso As Boolean, ByVal pUsuario As String) As Boolean
        Dim sUsuario As String, rs As ADODB.Recordset
        On Error GoTo Erro
        sUsuario = Trim(HConexLoginAtivo.UserID & "")
        If pUsuario <> "" Then sUsuario = pUsuario
        If sUsuario = "" Then sUsuario = CR77LibConfig.CR_fConfig("UsuarioPadrao")
        rs = CR77Lib.CR_fConsulta("SELECT usuCodUsuario, usuTempoInatividade, usuRestricaoHorario, umoNivel, umoNomeNivel, umoPrivilegioNivel" &
            " FROM SIS_USUARIO, SIS_USUARIO_MODULO WHERE usuCodUsuario = ? AND usuHabilitado = 1" &
            " AND umoCodUsuario = usuCodUsuario AND umoNroModulo = ?", sUsuario, HSIS.NroModulo)
        If rs.EOF Then
            rs.Close()
            If Not pSilencioso Then CR77Lib.oErr.CR_ExibeErros(803, sUsuario, MsgBoxStyle.Critical, "Login", 1)
            Return False
        End If
        With HSIS
            .UsrNome = rs.Fields("usuCodUsuario").Value & ""
            .UsrNivel = CShort(rs.Fields("umoNivel").Value)
            .UsrNomeNivel = rs.Fields("umoNomeNivel").Value & ""
            .UsrPrivilegioNivel = rs.Fields("umoPrivilegioNivel").Value & ""
        End With
        CR77Lib.I_TempoMaxInatividade = CShort(0 & rs.Fields("usuTempoInatividade").Value)
        CR77Lib.I_RestricaoHorario = CShort(0 & rs.Fields("usuRestricaoHorario").Value)
        CR77Lib.I_PrivCad = HSIS.UsrPrivilegioNivel
        rs.Close()
        CRSegMgr80.CRSegMgr.CR_Conexao = HSIS.BDConexao
        CRSegMgr80.CRSegMgr.CR_NroModulo = HSIS.NroModulo
        CRSegMgr80.CRSegMgr.CR_UserID = HSIS.UsrNome
        CRSegMgr80.CRSegMgr.CR_UserNivel = HSIS.UsrNivel
        oLogin = New CRLgnMgr80.CRGerenciadorLogin
        Return True
Erro:
        If Not pSilencioso Then CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Login", 0)
        Return False
    End Function

    ''' <summary>
    ''' The licence of the module (key HSIS.NroChaveModKey) cannot be validated on this
    ''' installation: the refusal is shown and the start ends here.
    ''' </summary>
    Public Function CR_f77VerificaLicenca(ByVal pOpcao As Short, ByVal pModo As Short) As Boolean
        CR77Lib.oErr.CR_ExibeErros(804, "Chave do módulo: " & HSIS.NroChaveModKey, MsgBoxStyle.Critical, "Licença", 1)
        Return False
    End Function
End Module
