''' <summary>
''' Parameterised reads for the module's own data classes and screens: the "?" of pSQL are bound,
''' in order, to pValores (sent as text; the database converts them to the column's type).
''' </summary>
Friend Module B_Consulta
    Friend Function B_fConsulta(ByVal pCn As ADODB.Connection, ByVal pSQL As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
        Dim cmd As New ADODB.Command, i As Integer, sValor As String
        cmd.ActiveConnection = pCn
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = pSQL
        For i = 0 To UBound(pValores)
            sValor = pValores(i) & ""
            cmd.Parameters.Append(cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(sValor) + 1, sValor))
        Next
        B_fConsulta = cmd.Execute()
    End Function
End Module
