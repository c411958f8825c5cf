''' <summary>
''' One factor with its description, weight, grade number, points and two Short values.
''' </summary>
Structure TD_FatorGrau
    Dim CdFator As String 'CHAR
    Dim DescFator As String 'CHAR
    Dim Peso As Short
    Dim NroGrau As Short
    Dim Pontos As Short
    Dim Exige As Short
    Dim Reqs As Short
End Structure
