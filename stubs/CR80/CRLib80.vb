' Stand-in for the maker's library CRLib80 (CRBiblioteca, CRLib formatting for SQL, crEnum*), written from the callers.
Imports System.Globalization

Namespace CRLib80

    Public Enum crEnumTipoErro As Short
        crErroSistema = 0
        crErroCritica = 1
    End Enum

    ''' <summary>Result of CR_fValidaCompetencia: 0 valid, anything else invalid.</summary>
    Public Enum crEnumValCompetencia As Short
        crOK = 0
        VALCOMP_OK = 0
        crValCompetenciaOK = 0
        NoError = 0
        crCompetenciaInvalida = 1
    End Enum

    Public Class CRBiblioteca
        ''' <summary>The text of a mask box without its literals (the mask's ClipText).</summary>
        Public Shared Function GetTextBoxValue(ByVal mask As VBLibrary.VB6MaskEdBox) As String
            Return mask.ClipText
        End Function
    End Class

    ''' <summary>Value formatting for SQL text (the type of oLib). Dates come out as ISO literals, numbers with '.'.</summary>
    Public Class CRLib

        ' Dates arrive as Date or as text: in the current culture (the program's is pt-BR: dd/mm/yyyy, maybe with a time), or dd/mm/yyyy, or ISO.
        Friend Shared Function LeData(ByVal v As Object, ByRef d As Date) As Boolean
            If v Is Nothing OrElse IsDBNull(v) Then Return False
            If TypeOf v Is Date Then d = CDate(v) : Return True
            Dim s As String = Trim(CStr(v))
            If s = "" Then Return False
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            Dim formatos() As String = {"d/M/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy H:mm", "yyyy-M-d", "yyyy-M-d H:mm:ss", "ddMMyyyy"}
            Return Date.TryParseExact(s, formatos, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        Friend Shared Function LiteralData(ByVal d As Date) As String
            If d.TimeOfDay = TimeSpan.Zero Then Return "'" & d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "'"
            Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>Date literal for WHERE/SET/VALUES; a blank or invalid date gives NULL.</summary>
        Public Function CR_FormatData(ByVal pData As Object, Optional ByVal pTipoBanco As Short = 1) As String
            Dim d As Date
            If Not LeData(pData, d) Then Return "NULL"
            Return LiteralData(d)
        End Function

        Public Function CR_fFormatData(ByVal pData As Object, Optional ByVal pTipoBanco As Short = 1) As String
            Return CR_FormatData(pData, pTipoBanco)
        End Function

        Public Function CR_FormatDataEdit(ByVal pData As Object, Optional ByVal pTipoBanco As Short = 1, Optional ByVal pFormato As String = "") As String
            Return CR_FormatData(pData, pTipoBanco)
        End Function

        Public Function CR_fFormatDataEdit(ByVal pData As Object, Optional ByVal pTipoBanco As Short = 1, Optional ByVal pFormato As String = "") As String
            Return CR_FormatData(pData, pTipoBanco)
        End Function

        ''' <summary>Text for inside '...': quotes doubled.</summary>
        Public Function CR_fCheckTexto(ByVal pTexto As Object) As String
            Return Replace(pTexto & "", "'", "''")
        End Function

        ''' <summary>Number (or number text in the current culture) as an SQL literal with '.' decimals.</summary>
        Public Function CR_DesformatVlr(ByVal pValor As Object) As String
            If pValor Is Nothing OrElse IsDBNull(pValor) Then Return "0"
            If TypeOf pValor Is String AndAlso Trim(CStr(pValor)) = "" Then Return "0"
            Return CDec(pValor).ToString(CultureInfo.InvariantCulture)
        End Function

        Public Function CR_fDesformatVlr(ByVal pValor As Object) As String
            Return CR_DesformatVlr(pValor)
        End Function

        ''' <summary>A number read from the database; NULL gives 0.</summary>
        Public Function CR_fFormataValor(ByVal pValor As Object) As Double
            If pValor Is Nothing OrElse IsDBNull(pValor) Then Return 0
            If TypeOf pValor Is String AndAlso Trim(CStr(pValor)) = "" Then Return 0
            Return CDbl(pValor)
        End Function

        Public Function CR_fTrunca(ByVal pValor As Double, ByVal pCasas As Short) As Double
            Dim f As Decimal = CDec(10 ^ pCasas)
            Return CDbl(Math.Truncate(CDec(pValor) * f) / f)
        End Function

        Public Function CR_fUltimoDiaMes(ByVal pMes As Short, ByVal pAno As Short) As Short
            Return CShort(Date.DaysInMonth(pAno, pMes))
        End Function

        ''' <summary>The value right-aligned in pTamanho characters, padded on the left with pCaracter.</summary>
        Public Function CR_fAjustaDireita(ByVal pValor As Object, ByVal pTamanho As Short, ByVal pCaracter As String) As String
            Dim s As String = pValor & ""
            If s.Length >= pTamanho Then Return s
            Return New String(If(pCaracter = "", " "c, pCaracter(0)), pTamanho - s.Length) & s
        End Function

        ''' <summary>A competence yyyymm (literals such as "/" ignored): 0 when valid.</summary>
        Public Function CR_fValidaCompetencia(ByVal pCompetencia As String) As crEnumValCompetencia
            Dim s As String = ""
            For Each c As Char In pCompetencia & ""
                If Char.IsDigit(c) Then s &= c
            Next
            If s.Length <> 6 Then Return crEnumValCompetencia.crCompetenciaInvalida
            Dim ano As Integer = CInt(s.Substring(0, 4)), mes As Integer = CInt(s.Substring(4, 2))
            If ano < 1900 OrElse mes < 1 OrElse mes > 12 Then Return crEnumValCompetencia.crCompetenciaInvalida
            Return crEnumValCompetencia.crOK
        End Function
    End Class

    ''' <summary>Parameterised SQL for the CR*80 stand-ins' own statements.</summary>
    Friend Module CRBD
        Function Executa(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object) As ADODB.Recordset
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            cmd.CommandText = sql
            For i As Integer = 0 To valores.Length - 1
                Dim s As String = valores(i) & ""
                cmd.Parameters.Append(cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), valores(i)))
            Next
            Return cmd.Execute()
        End Function

        ''' <summary>A field as text: NULL gives "", a date gives dd/mm/yyyy.</summary>
        Function Texto(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If TypeOf v Is Date Then
                Dim d As Date = CDate(v)
                Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "dd/MM/yyyy", "dd/MM/yyyy HH:mm:ss"), CultureInfo.InvariantCulture)
            End If
            Return CStr(v)
        End Function

        ''' <summary>Backslash paths of the callers on this system's separator.</summary>
        Function Caminho(ByVal s As String) As String
            If IO.Path.DirectorySeparatorChar = "/"c Then Return Replace(s, "\", "/")
            Return s
        End Function
    End Module
End Namespace
