''' <summary>
''' Error record: numeric code, description, CRLib80 error type and location text.
''' </summary>
Structure TD_Erro
    Dim Codigo As Integer
    Dim Descricao As String
    Dim Tipo As CRLib80.crEnumTipoErro
    Dim Onde As String
End Structure
