''' <summary>
''' Settings of a database connection: server, path, data source, user credentials and Short-coded
''' options for method, provider and security, plus an Ativo flag.
''' </summary>
Public Structure TD_ConexaoAtiva
    Dim Ativo As Boolean
    Dim DSNDefault As Short
    Dim FonteDados As String
    Dim Metodo As Short
    Dim OleDBNET As Short
    Dim PathBD As String
    Dim PersistSecInfo As Short
    Dim ProtIntSec As Short
    Dim Servidor As String
    Dim TipoBD As Short
    Dim Trusted As Boolean
    Dim UserID As String
    Dim UserPWD As String
    Dim UseSPAppRole As Short
End Structure
