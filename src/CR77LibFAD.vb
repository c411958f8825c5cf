''' <summary>
''' Parameters and options of the suite (CR77Lib.oFAD): global/company/branch parameters
''' (SIS_PARAMETRO_GEF), module options (SIS_OPCAO_MODULO) and the registration grouping of a person
''' type (TIPO_PESSOA). Each returns 0 when found and 1 when not, leaving the output empty.
''' </summary>
Friend Class CR77FAD
    ''' <summary>Parameter pNroParametro at level pNivel (0 global, 1 company, 2 branch).</summary>
    Public Function CR_fGetParamGEF(ByVal pNivel As Short, ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pNroParametro As Short, ByRef pValor As String) As Short
        Return fLe(pValor, "SELECT pgeValor FROM SIS_PARAMETRO_GEF WHERE pgeNivel = ? AND pgeCodEmpresa = ? AND pgeNroFilial = ? AND pgeNroParametro = ?",
            pNivel, IIf(pNivel >= 1, pCodEmpresa & "", ""), IIf(pNivel = 2, pNroFilial, 0), pNroParametro)
    End Function

    Public Function CR_fGetOpcaoModulo(ByVal pNroModulo As Short, ByVal pNroOpcao As Short, ByRef pValor As String) As Short
        Return fLe(pValor, "SELECT opmValor FROM SIS_OPCAO_MODULO WHERE opmNroModulo = ? AND opmNroOpcao = ?", pNroModulo, pNroOpcao)
    End Function

    Public Function CR_fGetAgrupMatricula(ByVal pTipoPessoa As String, ByRef pCodAgrup As String) As Short
        Return fLe(pCodAgrup, "SELECT tpeCodAgrupMatr FROM TIPO_PESSOA WHERE tpeCodTipo = ?", pTipoPessoa & "")
    End Function

    Private Function fLe(ByRef pValor As String, ByVal pSQL As String, ByVal ParamArray pValores() As Object) As Short
        Dim rs As ADODB.Recordset
        On Error GoTo Erro
        pValor = ""
        fLe = 1
        rs = CR77Lib.CR_fConsulta(pSQL, pValores)
        If Not rs.EOF Then
            pValor = Trim(rs.Fields(0).Value & "")
            fLe = 0
        End If
        rs.Close()
        Exit Function
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Parâmetros", 0)
        Return 1
    End Function
End Class
