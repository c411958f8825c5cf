' Stand-in for the maker's pseudo-SQL translator CRSql80 (CRSql), written from the callers' notation.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace CRSql80

    ''' <summary>
    ''' Turns the portable notation into SQL for this database: $[text] quoted text (quotes doubled), %n integer,
    ''' #x number (culture decimal comma or point) with '.', @date (dd/mm/yyyy, optional time) as an ISO literal,
    ''' and drops the outer-join marker NULL after a comparison inside ON (a=b NULL).
    ''' </summary>
    Public Class CRSql
        Private mGerado As String = ""
        Private mMsgErro As String = ""

        Private Shared ReadOnly rxInteiro As New Regex("\G[+-]?\d+")
        Private Shared ReadOnly rxNumero As New Regex("\G([+-]?\d+)(?:[.,](\d+))?(?:([eE][+-]?\d+))?")
        Private Shared ReadOnly rxData As New Regex("\G\s*(\d{1,4}[/.-]\d{1,2}[/.-]\d{1,4}(?:\s+\d{1,2}:\d{2}(?::\d{2})?)?)")
        Private Shared ReadOnly Clausulas As String() = {"SELECT", "FROM", "WHERE", "ON", "SET", "VALUES", "ORDER", "GROUP", "HAVING", "JOIN"}
        Private Shared ReadOnly Palavras As String() = {"IS", "NOT", "AND", "OR", "SET", "VALUES", "SELECT", "WHERE", "ON", "THEN", "ELSE", "WHEN", "IN", "LIKE", "AS", "BY", "DEFAULT", "BETWEEN"}

        Public ReadOnly Property CR_SQLGerado As String
            Get
                Return mGerado
            End Get
        End Property

        Public ReadOnly Property CR_MsgErro As String
            Get
                Return mMsgErro
            End Get
        End Property

        Public Function CR_Traduz(ByVal pSql As String, Optional ByVal pExibe As Boolean = False) As Boolean
            Dim s As String = pSql & "", sb As New StringBuilder, i As Integer = 0
            Dim clausula As String = "", anterior As String = ""   ' last clause keyword; last word (or symbol) written
            mMsgErro = ""
            mGerado = s
            Try
                Do While i < s.Length
                    Dim c As Char = s(i)
                    If c = "'"c Then                                       ' literal already quoted: copied as it is
                        Dim j As Integer = i + 1
                        Do While j < s.Length
                            If s(j) = "'"c Then
                                If j + 1 < s.Length AndAlso s(j + 1) = "'"c Then j += 1 Else Exit Do
                            End If
                            j += 1
                        Loop
                        If j >= s.Length Then Throw New FormatException("Literal sem aspa final na posição " & i + 1)
                        sb.Append(s, i, j - i + 1) : i = j + 1 : anterior = "'"
                    ElseIf c = "$"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "["c Then
                        Dim j As Integer = s.IndexOf("]"c, i + 2)
                        If j < 0 Then Throw New FormatException("Marcador $[ sem ] na posição " & i + 1)
                        sb.Append("'").Append(s.Substring(i + 2, j - i - 2).Replace("'", "''")).Append("'")
                        i = j + 1 : anterior = "'"
                    ElseIf c = "%"c Then
                        Dim m As Match = rxInteiro.Match(s, i + 1)
                        If Not m.Success Then Throw New FormatException("Valor inteiro inválido após % na posição " & i + 1)
                        sb.Append(m.Value.TrimStart("+"c)) : i = m.Index + m.Length : anterior = "0"
                    ElseIf c = "#"c Then
                        Dim m As Match = rxNumero.Match(s, i + 1)
                        If Not m.Success Then Throw New FormatException("Valor numérico inválido após # na posição " & i + 1)
                        sb.Append(m.Groups(1).Value.TrimStart("+"c))
                        If m.Groups(2).Success Then sb.Append("."c).Append(m.Groups(2).Value)
                        If m.Groups(3).Success Then sb.Append(m.Groups(3).Value)
                        i = m.Index + m.Length : anterior = "0"
                    ElseIf c = "@"c Then
                        Dim m As Match = rxData.Match(s, i + 1), d As Date
                        If Not m.Success OrElse Not CRLib80.CRLib.LeData(m.Groups(1).Value, d) Then Throw New FormatException("Data inválida após @ na posição " & i + 1)
                        sb.Append(CRLib80.CRLib.LiteralData(d)) : i = m.Index + m.Length : anterior = "0"
                    ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                        Dim j As Integer = i
                        Do While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "."c)
                            j += 1
                        Loop
                        Dim w As String = s.Substring(i, j - i), u As String = w.ToUpperInvariant
                        ' a=b NULL inside ON marks an outer join: the LEFT JOIN already says it
                        Dim marcador As Boolean = u = "NULL" AndAlso clausula = "ON" AndAlso anterior <> "" AndAlso
                            Char.IsLetter(anterior(0)) AndAlso Array.IndexOf(Palavras, anterior.ToUpperInvariant) < 0
                        If Not marcador Then sb.Append(w)
                        If Array.IndexOf(Clausulas, u) >= 0 Then clausula = u
                        anterior = If(marcador, "", w) : i = j
                    Else
                        sb.Append(c)
                        If Not Char.IsWhiteSpace(c) Then anterior = c
                        i += 1
                    End If
                Loop
                mGerado = sb.ToString
                Return True
            Catch ex As Exception
                mMsgErro = "CRSql: " & ex.Message
                Return False
            End Try
        End Function
    End Class
End Namespace
