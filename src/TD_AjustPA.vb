''' <summary>
''' Holds a numbered entry's date, both as parts and as text, plus a status.
''' </summary>
Structure TD_AjustPA
    Dim NrGeral As Integer
    Dim Ano As Short
    Dim Mes As Short
    Dim Dia As Short
    Dim Data As String
    Dim status As Short
End Structure
