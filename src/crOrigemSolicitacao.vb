''' <summary>
''' Origin of a benefit request (SOLICITACAO_BENEF.OrigemSolicitacao, o77SolicBenef): 0 is made
''' by HR, any other value comes from the employee portal.
''' </summary>
Public Enum crOrigemSolicitacao As Short
    crOrigemRH = 0
    crOrigemPortal = 1
End Enum
