Imports VBLibrary

''' <summary>
''' Start chain of the module after the login (CR_f77BootUp, CR_f77Inicializa, the version check,
''' the companies of the user), the company start and the customizations menu.
''' </summary>
Partial Module CR77Lib
    Public oSegMgr As CRSegMgr80.CRSegMgr
    Public oCalend As CRCalUnv80.CRCalendario
    Public oRegistry As CRRegMgr80.CRGerenciadorRegistro
    ''' <summary>Modules of the suite by number (SIS_MODULO).</summary>
    Public CR_vModulo(CT_NROMODULOS) As TD_Modulo

    Private mCustomizacoes As New List(Of Integer)

    ''' <summary>
    ''' Creates the session objects, sends the report requests to HSIS.DiretorioTemp, reads the
    ''' toolbar-titles choice from the registry manager, reads SIS_MODULO into CR_vModulo and turns
    ''' the audit trail on as the module's row says.
    ''' </summary>
    Public Function CR_f77BootUp() As Boolean
        Dim rs As ADODB.Recordset, n As Short
        On Error GoTo Erro
        oModObj = New CR77ModObj
        oAudit = New CR77Auditoria
        oAudit.CR_aUserID = UCase(HSIS.UsrNome)
        oProgresso = New CR77Progresso
        oFAD = New CR77FAD
        oSQL = New CRSql80.CRSql
        oSegMgr = New CRSegMgr80.CRSegMgr
        oCalend = New CRCalUnv80.CRCalendario
        CRRelMgr80.CRGerenciadorRelatorios.DiretorioSaida = HSIS.DiretorioTemp
        oRegistry = New CRRegMgr80.CRGerenciadorRegistro
        With oRegistry
            .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.CR_HKEY_CURRENT_USER
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Mitadex\" & HSIS.VERSAO
            HSIS.MostraTituloTBar = (.CR_LeValor("Opcoes", "MostraTituloTBar", "1") = "1")
        End With

        rs = CR_fConsulta("SELECT modNroModulo, modNome, modGeraTrilha FROM SIS_MODULO ORDER BY modNroModulo")
        Do While Not rs.EOF
            n = CShort(rs.Fields("modNroModulo").Value)
            If n >= 0 And n <= UBound(CR_vModulo) Then
                CR_vModulo(n).NroModulo = n
                CR_vModulo(n).Nome = rs.Fields("modNome").Value & ""
                CR_vModulo(n).GeraTrilha = (Val(rs.Fields("modGeraTrilha").Value & "") = 1)
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        HSIS.GeraTrilha = CR_vModulo(HSIS.NroModulo).GeraTrilha
        Return True
Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Inicialização", 0)
        Return False
    End Function

    ''' <summary>
    ''' Refuses a second copy on the station and starts the idle / restricted-hours lock timer of
    ''' the MDI form when the user has either.
    ''' </summary>
    Public Function CR_f77Inicializa(ByVal pPrevInstance As Boolean, ByVal pComando As String, ByVal pNroModulo As Short) As Boolean
        If pPrevInstance Then
            oErr.CR_ExibeErros(805, "", MsgBoxStyle.Critical, "Inicialização", 1)
            Return False
        End If
        I_ModBloqInatRestAcesso = False
        If I_TempoMaxInatividade > 0 Or I_RestricaoHorario = 1 Then
            FMDI.Timer1.Interval = 1000
            FMDI.Timer1.Enabled = True
        End If
        Return True
    End Function

    ''' <summary>
    ''' Compares the program's version with the one SIS_VERSAO_PROGRAMA holds for it: 0 equal, 1
    ''' registered now (first run or newer program), 2 a newer version is registered (the module must
    ''' be updated), -1 the table could not be read.
    ''' </summary>
    Public Function CR_f77VerificaAtualizacao() As Short
        Dim oVersao As New o76VersaoPrograma, sExe As String
        sExe = System.Reflection.Assembly.GetExecutingAssembly().Location
        With oVersao
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .NomePrograma = "ADMBEN"
            .MontaSet()
            If .Retorno = 2 Then Return -1
            If .Retorno = 0 Then
                If fNroVersao(.VERSAO) = fNroVersao(HSIS.VERSAO) Then Return 0
                If fNroVersao(.VERSAO) > fNroVersao(HSIS.VERSAO) Then
                    oErr.CR_ExibeErros(806, "Versão cadastrada: " & .VERSAO & " - em uso: " & HSIS.VERSAO, MsgBoxStyle.Critical, "Atualização", 1)
                    Return 2
                End If
            End If
            .NomePrograma = "ADMBEN"
            .VERSAO = HSIS.VERSAO
            .Tamanho = CInt(FileLen(sExe))
            .DataHora = Format(FileDateTime(sExe), "dd/MM/yyyy HH:mm:ss")
            .Salva()
            Return IIf(.Retorno = 0, 1, -1)
        End With
    End Function

    Private Function fNroVersao(ByVal pVersao As String) As Double
        Dim vPartes() As String = Split(pVersao & ".0", ".")
        Return Val(vPartes(0)) * 100000 + Val(vPartes(1))
    End Function

    ''' <summary>
    ''' Fills the MDI company selector with "code - name" of the companies the user may use
    ''' (every company at level 0). False, with a message, when there is none.
    ''' </summary>
    Public Function CR_f76CarregaEmpresasUsuario() As Boolean
        Dim rs As ADODB.Recordset
        On Error GoTo Erro
        If HSIS.UsrNivel = 0 Then
            rs = CR_fConsulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA ORDER BY empCodEmpresa")
        Else
            rs = CR_fConsulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA, SIS_USUARIO_EMPRESA" &
                " WHERE uemCodUsuario = ? AND uemCodEmpresa = empCodEmpresa ORDER BY empCodEmpresa", HSIS.UsrNome)
        End If
        FMDI.cbEmpresa.Clear()
        Do While Not rs.EOF
            FMDI.cbEmpresa.AddItem(rs.Fields("empCodEmpresa").Value & " - " & rs.Fields("empRazaoSocial").Value, -1)
            rs.MoveNext()
        Loop
        rs.Close()
        If FMDI.cbEmpresa.ListCount = 0 Then
            oErr.CR_ExibeErros(807, HSIS.UsrNome, MsgBoxStyle.Critical, "Empresas", 1)
            Return False
        End If
        Return True
Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Empresas", 0)
        Return False
    End Function

    ''' <summary>
    ''' Starts HSIS.CodEmpresa: checks the user may use it and sets P_Emp*, the companies owning the
    ''' shared tables (EMPRESA_DESCRITOR; the company itself where no owner is set).
    ''' </summary>
    Public Function CR_f77IniciaEmpresa() As Boolean
        Dim rs As ADODB.Recordset, sEmp As String
        On Error GoTo Erro
        sEmp = HSIS.CodEmpresa
        If HSIS.UsrNivel <> 0 Then
            rs = CR_fConsulta("SELECT uemCodEmpresa FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = ? AND uemCodEmpresa = ?", HSIS.UsrNome, sEmp)
            If rs.EOF Then
                rs.Close()
                oErr.CR_ExibeErros(808, sEmp, MsgBoxStyle.Critical, "Empresa", 1)
                Return False
            End If
            rs.Close()
        End If
        P_EmpBenef = sEmp : P_EmpCargo = sEmp : P_EmpLotac = sEmp
        P_EmpPrest = sEmp : P_EmpRubrica = sEmp : P_EmpTpFolha = sEmp
        rs = CR_fConsulta("SELECT * FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = ?", sEmp)
        If Not rs.EOF Then
            P_EmpBenef = fDono(rs, "dcrCodEmpBenef", sEmp)
            P_EmpCargo = fDono(rs, "dcrCodEmpCargo", sEmp)
            P_EmpLotac = fDono(rs, "dcrCodEmpLotac", sEmp)
            P_EmpPrest = fDono(rs, "dcrCodEmpPrest", sEmp)
            P_EmpRubrica = fDono(rs, "dcrCodEmpRubrica", sEmp)
            P_EmpTpFolha = fDono(rs, "dcrCodEmpTpFolha", sEmp)
        End If
        rs.Close()
        oAudit.CR_aCodEmpresa = sEmp
        oAudit.CR_Registra("Seleção da empresa " & sEmp)
        Return True
Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Empresa", 0)
        Return False
    End Function

    Private Function fDono(ByVal rs As ADODB.Recordset, ByVal pCampo As String, ByVal pPadrao As String) As String
        fDono = Trim(rs.Fields(pCampo).Value & "")
        If fDono = "" Then fDono = pPadrao
    End Function

    ''' <summary>
    ''' Puts the customizations of the module (SIS_CUSTOMIZACAO, for every customer or for
    ''' HSIS.CustomID) in the Customização menu, the code in each item's Tag. Returns how many.
    ''' </summary>
    Public Function CR_f77CarregaCustomizacoes() As Short
        Dim rs As ADODB.Recordset, n As Short
        On Error GoTo Erro
        rs = CR_fConsulta("SELECT cusCodigo, cusDescricao FROM SIS_CUSTOMIZACAO WHERE cusNroModulo = ?" &
            " AND (cusCustomID = '' OR cusCustomID = ?) ORDER BY cusCodigo", HSIS.NroModulo, HSIS.CustomID & "")
        Do While Not rs.EOF
            If n > 0 Then FMDI.mnuCustomOpc.Load(n)
            With FMDI.mnuCustomOpc(n)
                .Caption = rs.Fields("cusDescricao").Value & ""
                .Tag = rs.Fields("cusCodigo").Value & ""
                .Enabled = True
                .Visible = True
            End With
            n = n + 1
            rs.MoveNext()
        Loop
        rs.Close()
        If n = 0 Then FMDI.mnuCustomOpc(0).Enabled = False
        Return n
Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Customizações", 0)
        Return n
    End Function

    ''' <summary>Runs the program of customization pCodigo of the module.</summary>
    Public Sub CR_s77ExecutaCustomizacao(ByVal pNroModulo As Short, ByVal pCodigo As String)
        Dim rs As ADODB.Recordset, sComando As String = ""
        On Error GoTo Erro
        rs = CR_fConsulta("SELECT cusComando FROM SIS_CUSTOMIZACAO WHERE cusNroModulo = ? AND cusCodigo = ?", pNroModulo, pCodigo & "")
        If Not rs.EOF Then sComando = rs.Fields("cusComando").Value & ""
        rs.Close()
        If sComando = "" Then Err.Raise(5, , "Customização não cadastrada: " & pCodigo)
        mCustomizacoes.Add(Shell(sComando, AppWinStyle.NormalFocus))
        oAudit.CR_Registra("Customização " & pCodigo)
        Exit Sub
Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Customização", 0)
    End Sub

    ''' <summary>Ends the customization programs this session started that still run.</summary>
    Public Sub CR_s77FechaCustomizacoes()
        Dim id As Integer
        For Each id In mCustomizacoes
            Try
                With Process.GetProcessById(id)
                    If Not .HasExited Then .Kill()
                End With
            Catch
            End Try
        Next
        mCustomizacoes.Clear()
    End Sub
End Module
