''' <summary>
''' One band row keyed by plan, TpBenef and band number, holding a value, limits, a percentage and a
''' link.
''' </summary>
Structure TD_BnfFaixas
    Dim CdPlano As String
    Dim TpBenef As String
    Dim NFaixa As Short
    Dim VALOR As Double
    Dim IdInicio As Short
    Dim IdLimite As Short
    Dim IdAnoMes As Short
    Dim PercEmp As Single
    Dim Rlink As Short
End Structure
