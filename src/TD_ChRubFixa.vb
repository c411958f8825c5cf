''' <summary>
''' Identifies a Rubrica entry by order and start date, scoped by several code fields and carrying
''' two Short counts; DataIni is typed Object.
''' </summary>
Structure TD_ChRubFixa
    Dim Ordem As Short '(02/02)
    Dim DataIni As Object
    Dim Rubrica As Short
    Dim Empresa As String
    Dim Filial As Short
    Dim CodPess As Integer
    Dim Cargo As String '(06/06) (05/05)
    Dim Sindic As String
    Dim LOTACAO As String
    Dim NroVezes As Short '02/02
    Dim NroDesc As Short  '02/06
End Structure
