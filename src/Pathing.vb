' Converts a path on a mapped drive letter into its UNC form by asking the Windows networking API
' for the drive's remote name and appending the rest of the path; any other path is returned
' unchanged.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Module Pathing

    <DllImport("mpr.dll", EntryPoint:="WNetGetConnection", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Public Function WNetGetConnection(<MarshalAs(UnmanagedType.LPTStr)> ByVal localName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal remoteName As StringBuilder, ByRef length As Integer) As Integer
    End Function

    Public Function GetUNCPath2(ByVal originalPath As String) As String
        Dim sb As StringBuilder
        sb = New StringBuilder(512)
        Dim size As Integer = sb.Capacity

        If originalPath.Length >= 2 AndAlso originalPath(1) = ":"c Then
            Dim c As Char = originalPath(0)
            If (c >= "a"c AndAlso c <= "z"c) OrElse _
                (c >= "A"c AndAlso c <= "Z"c) Then

                ' Only the drive prefix, such as "Z:", is queried; a non-zero result leaves the
                ' original path as the return value.
                Dim error1 As Integer = WNetGetConnection(originalPath.Substring(0, 2), sb, size)
                If error1 = 0 Then
                    Dim dir As DirectoryInfo = New DirectoryInfo(originalPath)
                    ' For "Z:\docs\a.txt" the root "Z:\" is stripped, leaving "docs\a.txt" to join
                    ' onto the remote name.
                    Dim relativePath As String = Path.GetFullPath(originalPath).Substring(Path.GetPathRoot(originalPath).Length)
                    Return Path.Combine(sb.ToString().Trim(), relativePath)
                End If
            End If
        End If

        Return originalPath
    End Function

End Module
