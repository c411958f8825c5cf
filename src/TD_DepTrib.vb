''' <summary>
''' Two Short counts, NroIR and NroSF, kept together.
''' </summary>
Structure TD_DepTrib
    Dim NroIR As Short
    Dim NroSF As Short
End Structure
