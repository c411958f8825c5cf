''' <summary>
''' One system resource of the module and the user's privilege string for it (B_Rec).
''' </summary>
Structure TD_Recurso
    Dim CodRecurso As String
    Dim Privilegio As String
End Structure
