''' <summary>
''' Benefit picked in the programming screens (B_Beneficio). Retorno is True once a row was chosen.
''' </summary>
Structure TD_ProgBenef
    Dim Compet As Integer
    Dim NroBeneficiario As Short
    Dim TipoRegistro As Short
    Dim CodBeneficio As String
    Dim CodPlano As String
    Dim DenomBenef As String
    Dim DenomPlano As String
    Dim TipoBeneficiario As String
    Dim NroFaixa As Short
    Dim Enquadramento As Short
    Dim ValorFaixa As Double
    Dim Retorno As Boolean
End Structure
