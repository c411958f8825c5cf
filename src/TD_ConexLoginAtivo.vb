''' <summary>
''' Login snapshot: data source, station number, user, level and company code.
''' </summary>
Public Structure TD_ConexLoginAtivo
    Dim FonteDados As String
    Dim NroEstacao As Short
    Dim UserID As String
    Dim UsrNivel As Short
    Dim CodEmpresa As String
End Structure
