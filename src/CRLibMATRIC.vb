Module CRLibMatric
    ''' <summary>
    ''' A module field is one shared record for the whole application.
    ''' </summary>
    Public MATRIC As TD_SelMatric

    ''' <summary>
    ''' Sets the person selector up from MATRIC and the session (connection, company, user and his
    ''' restriction) and clears it for a new choice. False, after showing the error, when it fails.
    ''' </summary>
    Public Function CR_fStartMATRIC(ByVal pCtl As CRSelMat80.CRMATR) As Boolean
        On Error GoTo Erro
        With pCtl
            .CR_DBConexao = HSIS.BDConexao
            .CR_DBClasse = HSIS.BDClasse
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_UsrNome = HSIS.UsrNome
            .CR_UsrNivel = HSIS.UsrNivel
            .CR_TipoRestricao = CR77Lib.oModObj.CR_TipoRestricao
            .CR_TipoCadastro = MATRIC.Cadastro
            .CR_TipoPessoa = MATRIC.Pessoa
            .CR_UltimaSituacao = MATRIC.Situacao
            .CR_Candidato = MATRIC.Candidato
            .CR_PermiteSelecao = MATRIC.PermiteSelecao
            .CR_Reset()
        End With
        Return True
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Seleção de Matrícula", 0)
        Return False
    End Function
End Module
