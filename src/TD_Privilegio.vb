''' <summary>
''' Privilege strings of the benefit resources (B_Priv), filled by B_fVerificaAcesso and checked
''' with CR_f76ChecaUsrPriv.
''' </summary>
Structure TD_Privilegio
    Dim CadBenef As String
    Dim PlanBenef As String
    Dim OpcIndiv As String
    Dim ProgGbl As String
    Dim AltProg As String
    Dim TabFxBen As String
End Structure
