''' <summary>
''' Groups bop-prefixed plan fields and dep-prefixed fields for one dependant number; both dates are
''' typed Object.
''' </summary>
Structure TD_Beneficiarios
    Dim bopNroDependente As Short
    Dim bopCodPlano As String
    Dim bopNroFaixa As Short
    Dim bopEnquadramento As Short
    Dim bopDataInclusaoBenef As Object
    Dim depTipoBeneficiario As String
    Dim depDataNascDep As Object
    Dim depCPF As String
    Dim depExcluido As Short
End Structure
