''' <summary>
''' Pairs a MATRIC number and a name with a Short status code.
''' </summary>
Structure TD_CadPesStatus
    Dim MATRIC As Integer
    Dim Nome As String
    Dim Status As Short
End Structure
