''' <summary>
''' How the person selector is started by CRLibMatric.CR_fStartMATRIC (CRLibMatric.MATRIC).
''' </summary>
Structure TD_SelMatric
    Dim Cadastro As CRSelMat80.crEnumTipoCadastro
    Dim Pessoa As CRSelMat80.crEnumTipoPessoa
    Dim Situacao As CRSelMat80.crEnumUltimaSituacao
    Dim PermiteSelecao As Boolean
    Dim Candidato As Boolean
End Structure
