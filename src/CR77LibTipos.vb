''' <summary>Retorno codes of the data classes.</summary>
Enum eRetorno
    Sucesso = 0
    NenhumRegistro = 1
    ErrExterno = 2
    BDNaoInf = 2
    RegistroJaInclusoOutraRot = 15
    RegistroInexistente = 45
End Enum

''' <summary>Database classes, as HSIS.BDClasse.</summary>
Enum eDBTbFormat
    eORACLE = 1
    eSQLServer = 2
End Enum

''' <summary>Save modes: iAUTOINSERCAO inserts a missing row and updates an existing one.</summary>
Enum eModo
    iINSERCAO = 1
    iAUTOINSERCAO = 3
End Enum

''' <summary>Integration types of the payroll detail lines (o77FichaFinDetBenef.TipoInterno).</summary>
Enum eIntegracao
    mnuItensBoletim = 1
End Enum

''' <summary>Third argument of oErr.CR_TrataErros: No = default style, nothing else asked.</summary>
Enum eLog
    No = 0
End Enum

''' <summary>Branch/department restriction of the user in a company (SIS_USUARIO_EMPRESA).</summary>
Enum crEnumTipoRestricao
    crRestrNenhuma = 0
    crRestrFilial = 1
    crRestrLotacao = 2
    crRestrFilialLotacao = 3
End Enum

''' <summary>Rights checked by f77TabFaixas (CR_f76ChecaUsrPriv).</summary>
Enum PrivAcesso
    pInclui = CRSegMgr80.crEnumPrivilegios.crPrivInclui
    pExclusao = CRSegMgr80.crEnumPrivilegios.crPrivExclui
    pImprime = CRSegMgr80.crEnumPrivilegios.prvImpressao
End Enum

''' <summary>
''' Constants of the access check and the screens (see CR_f76ChecaUsrPriv).
''' </summary>
Module CR77LibTipos
    Public Const MSGBOX_ICON_STOP As Integer = 16
    ''' <summary>Any right (I, A, E, C or P).</summary>
    Public Const crCrUpDeOK As Integer = 101
    ''' <summary>Any of inclusão, alteração and exclusão.</summary>
    Public Const crCrUpDe As Integer = 100
    Public Const crPTConsultar As Integer = CRSegMgr80.crEnumPrivilegios.crPrivConsulta
    Public Const crPTIncluir As Integer = CRSegMgr80.crEnumPrivilegios.crPrivInclui
    Public Const crPTExcluir As Integer = CRSegMgr80.crEnumPrivilegios.crPrivExclui
    Public Const crPTImprimir As Integer = CRSegMgr80.crEnumPrivilegios.prvImpressao
    Public Const priv_Inclusao As Integer = CRSegMgr80.crEnumPrivilegios.crPrivInclui
    Public Const priv_Exclusao As Integer = CRSegMgr80.crEnumPrivilegios.crPrivExclui
    Public Const ePrivExcluir As Integer = CRSegMgr80.crEnumPrivilegios.crPrivExclui
    ''' <summary>Toolbar button LIMPA (CR_ClicaBotao).</summary>
    Public Const eBotLimpar As Integer = CRToolBar80.crEnumTBBotoes.crBotaoLimpar
    ''' <summary>Invalid result of oLib.CR_fValidaCompetencia.</summary>
    Public Const RETCRIT As Integer = CRLib80.crEnumValCompetencia.crCompetenciaInvalida
End Module
