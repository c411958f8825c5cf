''' <summary>
''' Module options read from oOpcMgr by B_sCarregaOpcoes (B_Opcoes).
''' </summary>
Structure TD_OpcaoModulo
    Dim BenefPorCargo As Boolean
    Dim EditaPontos As Boolean
    Dim GeraHistorico As Boolean
End Structure
