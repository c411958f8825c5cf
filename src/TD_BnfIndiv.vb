''' <summary>
''' Codes and texts for a dependant's plan and band, plus a Prop-suffixed set of codes kept as
''' strings.
''' </summary>
Structure TD_BnfIndiv
    Dim NroDepend As Short
    Dim CodBenef As String
    Dim DenomBnf As String
    Dim CodPlano As String
    Dim DenomPln As String
    Dim CodFaixa As Short
    Dim TitFaixa As String
    Dim CodBnfProp As String
    Dim CodPlnProp As String
    Dim NroFaxProp As String
End Structure
