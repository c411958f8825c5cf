''' <summary>
''' A CodLot string with a CodResp number, a Filial and a CodAgrup code.
''' </summary>
Structure TD_CodLotac
    Dim CodLot As String
    Dim CodResp As Integer
    Dim Filial As Short
    Dim CodAgrup As String
End Structure
