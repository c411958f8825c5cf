''' <summary>
''' Settings of the installation and the database connection. The settings come from AdmBen.ini
''' beside the program (Chave=Valor lines, ";" comments).
''' </summary>
Module CR77LibConfig
    Public oCmdDialog As New ClsCommonDialog

    ''' <summary>Settings read by CR_f77BuscaConfiguracao, by key (case-insensitive).</summary>
    Friend gConfig As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Friend Function CR_fConfig(ByVal pChave As String, Optional ByVal pPadrao As String = "") As String
        If gConfig.ContainsKey(pChave) AndAlso gConfig(pChave) <> "" Then Return gConfig(pChave)
        Return pPadrao
    End Function

    ''' <summary>
    ''' Reads AdmBen.ini and sets HSIS.CustomID and the folders: DiretorioRoot
    ''' defaults to the program's folder and DiretorioTemp to an AdmBen folder under the system
    ''' temp, made if missing. Both end with "\", as the code appends file names to them.
    ''' </summary>
    Public Function CR_f77BuscaConfiguracao() As Boolean
        Dim sArquivo As String, sLinha As String, iPos As Integer
        On Error GoTo Erro
        sArquivo = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AdmBen.ini")
        gConfig.Clear()
        For Each sLinha In System.IO.File.ReadAllLines(sArquivo)
            sLinha = Trim(sLinha)
            iPos = InStr(sLinha, "=")
            If iPos > 1 And Left(sLinha, 1) <> ";" Then
                gConfig(Trim(Left(sLinha, iPos - 1))) = Trim(Mid(sLinha, iPos + 1))
            End If
        Next
        With CR77LibLogin.HSIS
            .CustomID = CR_fConfig("CustomID")
            .DiretorioRoot = fPasta(CR_fConfig("DiretorioRoot", AppDomain.CurrentDomain.BaseDirectory))
            .DiretorioTemp = fPasta(CR_fConfig("DiretorioTemp", System.IO.Path.Combine(System.IO.Path.GetTempPath(), "AdmBen")))
            System.IO.Directory.CreateDirectory(Left(.DiretorioTemp, Len(.DiretorioTemp) - 1))
            .NomeEstacao = Environment.MachineName
        End With
        Return True
Erro:
        CR77Lib.oErr.CR_ExibeErros(801, Err.Description, MsgBoxStyle.Critical, "Configuração", 1)
        Return False
    End Function

    Private Function fPasta(ByVal pPasta As String) As String
        If Right(pPasta, 1) = "\" Or Right(pPasta, 1) = "/" Then pPasta = Left(pPasta, Len(pPasta) - 1)
        Return pPasta & "\"
    End Function

    ''' <summary>
    ''' Opens HSIS.BDConexao on the server of the settings. The data source of the command line, when
    ''' given, names the database (BancoDados otherwise); pUsuario/pSenha, when given, replace the
    ''' settings' account and pTempo (seconds) the connect timeout. With pSilencioso a failure shows
    ''' no message.
    ''' </summary>
    Public Function CR_f77AbreConexao(ByVal pNroConexao As Short, ByVal pExclusiva As Boolean, ByVal pTempo As Short, ByVal pSilencioso As Boolean, ByVal pUsuario As String, ByVal pSenha As String) As Boolean
        Dim sBanco As String
        On Error GoTo Erro
        sBanco = IIf(Trim(CR77LibLogin.HConexLoginAtivo.FonteDados & "") <> "", Trim(CR77LibLogin.HConexLoginAtivo.FonteDados & ""), CR_fConfig("BancoDados", "admben"))
        With CR77Lib.CR_oRegConexao
            .Servidor = CR_fConfig("Servidor", "127.0.0.1")
            .FonteDados = sBanco
            .UserID = IIf(pUsuario <> "", pUsuario, CR_fConfig("Usuario"))
            .UserPWD = IIf(pUsuario <> "", pSenha, CR_fConfig("Senha"))
            CR77LibLogin.HSIS.BDClasse = CShort(CR_fConfig("BDClasse", "1"))
            .TipoBD = CR77LibLogin.HSIS.BDClasse
            .Ativo = False
            CR77LibLogin.HSIS.BDConexao = New ADODB.Connection
            CR77LibLogin.HSIS.BDConexao.Open("Server=" & .Servidor & ";Port=" & CR_fConfig("Porta", "3306") & ";Database=" & sBanco &
                ";User ID=" & .UserID & ";Password=" & .UserPWD & IIf(pTempo > 0, ";Connection Timeout=" & pTempo, ""))
            .Ativo = True
        End With
        CR77LibLogin.HSIS.NroEstacao = CR77LibLogin.HConexLoginAtivo.NroEstacao
        Return True
Erro:
        If Not pSilencioso Then CR77Lib.oErr.CR_ExibeErros(802, Err.Description, MsgBoxStyle.Critical, "Conexão", 1)
        Return False
    End Function
End Module
