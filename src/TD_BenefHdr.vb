''' <summary>
''' Pairs a CdBenef code string with a Short Ender value.
''' </summary>
Structure TD_BenefHdr
    Dim CdBenef As String
    Dim Ender As Short
End Structure
