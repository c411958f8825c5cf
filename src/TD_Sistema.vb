''' <summary>
''' Session and connection context of the module (CR77LibLogin.HSIS). BDClasse is the SQL dialect
''' the code emits (1 on this database). DiretorioRoot and DiretorioTemp end with a separator.
''' UsrNivel 0 skips every access check; UsrPrivilegioNivel is the user's default privilege string.
''' </summary>
Public Structure TD_Sistema
    Dim BDClasse As Short
    Dim BDConexao As ADODB.Connection
    Dim BDMetodo As Short
    Dim CodEmpresa As String
    Dim NomeEmpresa As String
    Dim CustomID As String
    Dim DiretorioRoot As String
    Dim DiretorioTemp As String
    Dim GeraTrilha As Boolean
    Dim MostraTituloTBar As Boolean
    Dim NomeEstacao As String
    Dim NroChaveModKey As Integer
    Dim NroEstacao As Short
    Dim NroModulo As Short
    Dim UsrNivel As Short
    Dim UsrNome As String
    Dim UsrNomeNivel As String
    Dim UsrPrivilegioNivel As String
    Dim VERSAO As String
End Structure
