''' <summary>
''' Wraps a single CodCargo string in its own structure type.
''' </summary>
Structure TD_CodCargo
    Dim CodCargo As String
End Structure
