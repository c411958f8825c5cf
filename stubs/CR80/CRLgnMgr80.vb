' Stand-in for the maker's sign-in service CRLgnMgr80 (CRPerfil and the type of oLogin): it accepts the user it is given
' once he confirms the prompt (no password is checked).
Namespace CRLgnMgr80

    Public Class CRPerfil
        Public CR_UserID As String = ""
        Public CR_UserNivel As Short
        Public CR_UserNomeNivel As String = ""
        Public CR_UserPrivilegioNivel As String = ""
    End Class

    ''' <summary>
    ''' Internal re-logins of the session (the module lock): the user is asked through MsgBox6 (OK/Cancel, no password);
    ''' the profile of the enabled user for the module comes from SIS_USUARIO/SIS_USUARIO_MODULO through the session
    ''' data of CRSegMgr80.CRSegMgr.
    ''' </summary>
    Public Class CRGerenciadorLogin
        Private mPerguntando As Boolean

        ''' <summary>No password is kept here: the change is accepted for a user known to the module.</summary>
        Public Function CR_TrocaSenha(ByVal pUsuario As String) As Boolean
            Return Perfil(pUsuario) IsNot Nothing
        End Function

        ''' <summary>Asks the user to unlock: OK gives his profile, Cancel gives Nothing; while the prompt is open a
        ''' further call gives Nothing at once.</summary>
        Public Function CR_LoginInterno(ByVal pUsuario As String) As CRPerfil
            If mPerguntando Then Return Nothing
            mPerguntando = True
            Try
                If VBLibrary.VB6Methods.MsgBox6("Módulo bloqueado. Desbloquear para o usuário " & pUsuario & "?",
                        MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Desbloqueio do Módulo") <> MsgBoxResult.Ok Then Return Nothing
            Finally
                mPerguntando = False
            End Try
            Return Perfil(pUsuario)
        End Function

        ''' <summary>The user's profile, or Nothing when he is unknown, disabled or has no access to the module.</summary>
        Private Function Perfil(ByVal pUsuario As String) As CRPerfil
            Dim rs As ADODB.Recordset = CRLib80.CRBD.Executa(CRSegMgr80.CRSegMgr.CR_Conexao,
                "SELECT usuCodUsuario, umoNivel, umoNomeNivel, umoPrivilegioNivel FROM SIS_USUARIO, SIS_USUARIO_MODULO" &
                " WHERE usuCodUsuario = ? AND usuHabilitado = 1 AND umoCodUsuario = usuCodUsuario AND umoNroModulo = ?",
                pUsuario, CRSegMgr80.CRSegMgr.CR_NroModulo)
            Dim p As CRPerfil = Nothing
            If Not rs.EOF Then
                p = New CRPerfil With {.CR_UserID = CRLib80.CRBD.Texto(rs.Fields("usuCodUsuario").Value),
                                       .CR_UserNivel = CShort(0 & CRLib80.CRBD.Texto(rs.Fields("umoNivel").Value)),
                                       .CR_UserNomeNivel = CRLib80.CRBD.Texto(rs.Fields("umoNomeNivel").Value),
                                       .CR_UserPrivilegioNivel = CRLib80.CRBD.Texto(rs.Fields("umoPrivilegioNivel").Value)}
                CRSegMgr80.CRSegMgr.CR_UserID = p.CR_UserID
                CRSegMgr80.CRSegMgr.CR_UserNivel = p.CR_UserNivel
            End If
            rs.Close()
            Return p
        End Function

        Public Function CR_LoginInternoFlexivel(ByVal pUsuario As String) As CRPerfil
            Return CR_LoginInterno(pUsuario)
        End Function
    End Class
End Namespace
