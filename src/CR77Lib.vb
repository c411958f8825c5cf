Imports VBLibrary

''' <summary>
''' Shared services of the module: the session objects (oErr, oLib, oModObj, oAudit, oSQL,
''' oProgresso, oFAD), the owners of the shared tables (P_Emp*), the access check and the helpers
''' the screens call. CR77Lib.Inicializacao.vb holds the start chain.
''' </summary>
Partial Module CR77Lib
    Public oErr As New CR77Erro
    Public oLib As New CRLib80.CRLib
    Public oModObj As CR77ModObj
    Public oAudit As CR77Auditoria
    Public oSQL As CRSql80.CRSql
    Public oProgresso As CR77Progresso
    Public oFAD As CR77FAD

    ' Company that owns each shared table for the selected company (CR_f77IniciaEmpresa).
    Public P_EmpBenef As String = ""
    Public P_EmpCargo As String = ""
    Public P_EmpLotac As String = ""
    Public P_EmpPrest As String = ""
    Public P_EmpRubrica As String = ""
    Public P_EmpTpFolha As String = ""
    ''' <summary>1 = the person lookup of the import ignores the registration number.</summary>
    Public P_InsNumMatr As Short

    ''' <summary>Open generation screens; the idle lock holds its login prompt while above 0.</summary>
    Public I_ProcGeracaoAtivo As Short
    Public I_PrivCad As String = ""
    ' Idle and restricted-hours lock of the MDI form (Timer1).
    Public I_ModBloqInatRestAcesso As Boolean
    Public I_RestricaoHorario As Short
    Public I_TempoMaxInatividade As Short
    Public I_TempoAnterior As Integer
    Public I_dArgRet As Date

    Public CR_oRegConexao As TD_ConexaoAtiva

    Private mPosicoes As New Dictionary(Of String, Point)

    ''' <summary>
    ''' Privilege strings hold one letter per right: I inclusão, A alteração, E exclusão,
    ''' C consulta, P impressão/execução; "" denies everything. HSIS.UsrNivel 0 skips the check.
    ''' crCrUpDeOK asks for any right, crCrUpDe for any of I, A and E. With pSemMsg 0 a refusal is
    ''' shown to the user.
    ''' </summary>
    Public Function CR_f76ChecaUsrPriv(ByVal pPrivilegio As String, ByVal pTipo As Integer, Optional ByVal pSemMsg As Short = 0) As Boolean
        Dim sLetras As String, i As Integer
        If CR77LibLogin.HSIS.UsrNivel = 0 Then Return True
        sLetras = fLetrasPrivilegio(pTipo)
        For i = 1 To Len(sLetras)
            If InStr(UCase(pPrivilegio & ""), Mid(sLetras, i, 1)) > 0 Then Return True
        Next
        If pSemMsg = 0 Then oErr.CR_Msg(810, MsgBoxStyle.Critical, "Acesso")
        Return False
    End Function

    Private Function fLetrasPrivilegio(ByVal pTipo As Integer) As String
        Select Case pTipo
            Case crCrUpDeOK : Return "IAECP"
            Case crCrUpDe : Return "IAE"
            Case CRSegMgr80.crEnumPrivilegios.crPrivInclui : Return "I"
            Case CRSegMgr80.crEnumPrivilegios.crPrivAlteracao : Return "A"
            Case CRSegMgr80.crEnumPrivilegios.crPrivExclui : Return "E"
            Case CRSegMgr80.crEnumPrivilegios.crPrivConsulta : Return "C"
            Case CRSegMgr80.crEnumPrivilegios.prvImpressao : Return "P"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Full name of a report file in the RPT folder under HSIS.DiretorioRoot: "rbbees" gives
    ''' ...RPT\rbbees.rpt; with pLiteral the code is already a file name.
    ''' </summary>
    Public Function CR_f76MontaNomeExterno(ByVal pCodigo As String, Optional ByVal pLiteral As Boolean = False, Optional ByVal pOpcao As Short = 0) As String
        CR_f76MontaNomeExterno = CR77LibLogin.HSIS.DiretorioRoot & "RPT\" & pCodigo & If(pLiteral, "", ".rpt")
    End Function

    ''' <summary>
    ''' Text of a payroll characteristic for the grids (0 Normal, 1 Complementar, 2 Diferença);
    ''' CR_fCaracFolhaNum is its inverse and must stay in step. The payroll type does not change it.
    ''' </summary>
    Public Function CR_fCaracFolhaLit(ByVal pCaracFolha As Short, ByVal pTipoFolha As Short) As String
        Select Case pCaracFolha
            Case 0 : Return "Normal"
            Case 1 : Return "Complementar"
            Case 2 : Return "Diferença"
        End Select
        Return CStr(pCaracFolha)
    End Function

    Public Function CR_fCaracFolhaNum(ByVal pTexto As String, ByVal pTipoFolha As Short) As Short
        Dim i As Short
        For i = 0 To 2
            If UCase(Trim(pTexto & "")) = UCase(CR_fCaracFolhaLit(i, pTipoFolha)) Then Return i
        Next
        Return CShort(Val(pTexto & ""))
    End Function

    ''' <summary>
    ''' Report-formula fragment that keeps the user to his branches (SIS_USUARIO_FILIAL) and
    ''' departments (SIS_USUARIO_LOTACAO) of the company: " AND {field} in [...]", or "" when
    ''' unrestricted.
    ''' </summary>
    Public Function CR_GetSqlRelRestricao(ByVal pCodEmpresa As String, ByVal pCampoFilial As String, ByVal pCampoLotacao As String, ByVal pTipo As crEnumTipoRestricao) As String
        Dim sRet As String = "", sLista As String, rs As ADODB.Recordset
        If CR77LibLogin.HSIS.UsrNivel = 0 Then Return ""
        If pTipo = crEnumTipoRestricao.crRestrFilial Or pTipo = crEnumTipoRestricao.crRestrFilialLotacao Then
            sLista = ""
            rs = CR_fConsulta("SELECT ufiNroFilial FROM SIS_USUARIO_FILIAL WHERE ufiCodUsuario = ? AND ufiCodEmpresa = ? ORDER BY ufiNroFilial", CR77LibLogin.HSIS.UsrNome, pCodEmpresa)
            Do While Not rs.EOF
                sLista = sLista & IIf(sLista = "", "", ",") & rs.Fields("ufiNroFilial").Value
                rs.MoveNext()
            Loop
            rs.Close()
            sRet = sRet & " AND " & pCampoFilial & " in [" & IIf(sLista = "", "-1", sLista) & "]"
        End If
        If pTipo = crEnumTipoRestricao.crRestrLotacao Or pTipo = crEnumTipoRestricao.crRestrFilialLotacao Then
            sLista = ""
            rs = CR_fConsulta("SELECT ulcCodLotacao FROM SIS_USUARIO_LOTACAO WHERE ulcCodUsuario = ? AND ulcCodEmpresa = ? ORDER BY ulcCodLotacao", CR77LibLogin.HSIS.UsrNome, pCodEmpresa)
            Do While Not rs.EOF
                sLista = sLista & IIf(sLista = "", "", ",") & "'" & Replace(rs.Fields("ulcCodLotacao").Value & "", "'", "''") & "'"
                rs.MoveNext()
            Loop
            rs.Close()
            sRet = sRet & " AND " & pCampoLotacao & " in [" & IIf(sLista = "", "''", sLista) & "]"
        End If
        Return sRet
    End Function

    Public Sub CR_s77ExibeMsg(ByVal pErro As ErrObject, ByVal pTitulo As String)
        oErr.CR_ExibeErros(pErro.Number, pErro.Description, MsgBoxStyle.Critical, pTitulo, 0)
    End Sub

    ''' <summary>
    ''' Mode 1 (unload) keeps the form's position; mode 0 (load) puts it back there, or centres it
    ''' the first time.
    ''' </summary>
    Public Sub CR_s77SetLeftPos(ByVal pForm As Form, ByVal pModo As Short)
        If pModo = 1 Then
            mPosicoes(pForm.Name) = pForm.Location
        ElseIf mPosicoes.ContainsKey(pForm.Name) Then
            pForm.StartPosition = FormStartPosition.Manual
            pForm.Location = mPosicoes(pForm.Name)
        Else
            CR77LibView.CR_s76CenterForm(pForm)
        End If
    End Sub

    ''' <summary>
    ''' F1 on the form opens the module help (CR_s77ObtemAjuda with App6.HelpFile).
    ''' </summary>
    Public Sub setaHelpContextID(ByVal pForm As Form)
        RemoveHandler pForm.HelpRequested, AddressOf sPedeAjuda
        AddHandler pForm.HelpRequested, AddressOf sPedeAjuda
    End Sub

    Private Sub sPedeAjuda(ByVal sender As Object, ByVal e As HelpEventArgs)
        e.Handled = True
        CR77LibView.CR_s77ObtemAjuda(App6.HelpFile)
    End Sub

    ''' <summary>Mode 1 hides the static message; any other mode shows pTexto in it.</summary>
    Public Sub CR_sExibeMsg(ByVal pModo As Short, ByVal pTexto As String)
        If pModo = 1 Then
            oErr.CR_HideStaticMsg(pTexto)
        Else
            oErr.CR_ShowStaticMsg(pTexto)
        End If
    End Sub

    ''' <summary>
    ''' Mode 2 starts the progress window titled pTitulo; the other modes update it. Returns 1 when
    ''' the user asked to stop.
    ''' </summary>
    Public Function CR_fSetProgresso(ByVal pTitulo As String, ByVal pModo As Short, ByVal pMsg1 As String, ByVal pMsg2 As String, ByVal pPercentual As Short) As Short
        With oProgresso
            If pModo = 2 Then
                .CR_Termina()
                .CR_iAtivaGlobal = False
                .CR_iPermiteInterromper = False
            End If
            .CR_iTituloJanela = pTitulo
            .CR_iTituloProcesso = pMsg1
            CR_fSetProgresso = .CR_SetProgresso(pMsg2, pPercentual)
        End With
    End Function

    Public Sub CR_sResetProgresso()
        oProgresso.CR_Termina()
    End Sub

    ' Unqualified forms of oErr/oLib members, called by the classes that import CR77Lib.oErr and
    ' CR77Lib.oLib.
    Public Function CR_TrataErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 0, Optional ByVal pOnde As String = "") As Short
        Return oErr.CR_TrataErros(pCodErro, pDescricao, pEstilo, pOnde)
    End Function

    Public Function CR_FormatData(ByVal pData As Object, ByVal pTipoBanco As Short) As String
        Return oLib.CR_FormatData(pData, pTipoBanco)
    End Function

    Public Function CR_FormatDataEdit(ByVal pData As Object, ByVal pTipoBanco As Short, Optional ByVal pFormato As String = "") As String
        Return oLib.CR_FormatDataEdit(pData, pTipoBanco, pFormato)
    End Function

    Public Function CR_fCheckTexto(ByVal pTexto As String) As String
        Return oLib.CR_fCheckTexto(pTexto)
    End Function

    Public Function CR_DesformatVlr(ByVal pValor As Object) As String
        Return oLib.CR_DesformatVlr(pValor)
    End Function

    Public Function CR_fFormataValor(ByVal pValor As Object) As Double
        Return oLib.CR_fFormataValor(pValor)
    End Function

    ''' <summary>
    ''' Runs a SELECT on HSIS.BDConexao with its values as parameters ("?" in order).
    ''' </summary>
    Friend Function CR_fConsulta(ByVal pSQL As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
        Return fComando(pSQL, pValores).Execute()
    End Function

    Friend Sub CR_sExecutaSQL(ByVal pSQL As String, ByVal ParamArray pValores() As Object)
        fComando(pSQL, pValores).Execute()
    End Sub

    ''' <summary>
    ''' Values go as text: dates as yyyy-MM-dd HH:mm:ss, numbers with a decimal point, Booleans 0/1.
    ''' </summary>
    Private Function fComando(ByVal pSQL As String, ByVal pValores() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command, i As Integer, sValor As String
        cmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = pSQL
        For i = 0 To UBound(pValores)
            If TypeOf pValores(i) Is Date Then
                sValor = CDate(pValores(i)).ToString("yyyy-MM-dd HH:mm:ss")
            ElseIf TypeOf pValores(i) Is Boolean Then
                sValor = IIf(pValores(i), "1", "0")
            Else
                sValor = Convert.ToString(pValores(i), Globalization.CultureInfo.InvariantCulture)
            End If
            cmd.Parameters.Append(cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(sValor) + 1, sValor))
        Next
        Return cmd
    End Function
End Module
