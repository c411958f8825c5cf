' Stand-in for the maker's registry manager CRRegMgr80: values kept in a plain file in the user's folder, not the Windows registry.
Namespace CRRegMgr80

    Public Enum crEnumTipoHKEY As Short
        CR_HKEY_CURRENT_USER = 1
    End Enum

    ''' <summary>
    ''' Values under CR_HKEY\CR_PermanentKey\CR_SubKey\section, one "path=value" line each, in
    ''' &lt;user application data&gt;/CRRegMgr80/registro.txt (Arquivo may point elsewhere).
    ''' </summary>
    Public Class CRGerenciadorRegistro
        Public Shared Arquivo As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "CRRegMgr80", "registro.txt")
        Public CR_HKEY As crEnumTipoHKEY = crEnumTipoHKEY.CR_HKEY_CURRENT_USER
        Public CR_PermanentKey As String = ""
        Public CR_SubKey As String = ""

        Private Function Chave(ByVal pSecao As String, ByVal pChave As String) As String
            Return CR_HKEY.ToString & "\" & CR_PermanentKey & "\" & CR_SubKey & "\" & pSecao & "\" & pChave & "="
        End Function

        ''' <summary>Saves a value; 0 when saved, 1 on failure.</summary>
        Public Function CR_GravaValor(ByVal pSecao As String, ByVal pChave As String, ByVal pValor As String) As Short
            Try
                Dim k As String = Chave(pSecao, pChave)
                Dim linhas As New List(Of String)
                If IO.File.Exists(Arquivo) Then linhas.AddRange(IO.File.ReadAllLines(Arquivo))
                linhas.RemoveAll(Function(l) l.StartsWith(k, StringComparison.OrdinalIgnoreCase))
                linhas.Add(k & Replace(Replace(pValor & "", vbCr, " "), vbLf, " "))
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Arquivo))
                IO.File.WriteAllLines(Arquivo, linhas)
                Return 0
            Catch
                Return 1
            End Try
        End Function

        ''' <summary>Reads a value; pPadrao when it was never saved.</summary>
        Public Function CR_LeValor(ByVal pSecao As String, ByVal pChave As String, Optional ByVal pPadrao As String = "") As String
            Dim k As String = Chave(pSecao, pChave)
            If IO.File.Exists(Arquivo) Then
                For Each l As String In IO.File.ReadAllLines(Arquivo)
                    If l.StartsWith(k, StringComparison.OrdinalIgnoreCase) Then Return l.Substring(k.Length)
                Next
            End If
            Return pPadrao
        End Function
    End Class
End Namespace
