' Stand-in for the maker's summary/log manager CRResMgr80 (CRGerenciadorResumos), written from the callers.
Namespace CRResMgr80

    Public Enum crEnumRESNomeArquivo As Short
        crNomeManual = 0    ' <dir><CR_NomeArquivo><station 4 digits>.TXT
        crMesAtual = 1      ' <dir><CR_NomeArquivo><yyyymm><station 4 digits>.TXT
    End Enum

    ''' <summary>A text log of a process: lines appended to a file, shown in a window on request.</summary>
    Public Class CRGerenciadorResumos
        ''' <summary>Tests: True shows the summary window without waiting for it to close.</summary>
        Public Shared NaoBloqueia As Boolean
        Public CR_DirTemp As String = ""
        Public CR_Formato As crEnumRESNomeArquivo = crEnumRESNomeArquivo.crNomeManual
        Public CR_NomeArquivo As String = ""
        Public CR_NroEstacao As Short
        Public CR_Titulo As String = ""
        Private mIniciado As Boolean

        ''' <summary>The full name of the log file.</summary>
        Public ReadOnly Property CR_Arquivo As String
            Get
                Dim dir As String = CRLib80.CRBD.Caminho(CR_DirTemp & "")
                If dir <> "" AndAlso Not dir.EndsWith(IO.Path.DirectorySeparatorChar) Then dir &= IO.Path.DirectorySeparatorChar
                Dim nome As String = CR_NomeArquivo
                If CR_Formato = crEnumRESNomeArquivo.crMesAtual Then nome &= Format(Now, "yyyyMM")
                Return dir & nome & Right("0000" & CR_NroEstacao, 4) & ".TXT"
            End Get
        End Property

        ''' <summary>Appends a line; the first line of each run starts the file anew, after the title.</summary>
        Public Sub CR_GravaTexto(ByVal pTexto As String)
            If Not mIniciado Then
                IO.File.WriteAllText(CR_Arquivo, If(CR_Titulo <> "", CR_Titulo & " - " & Format(Now, "dd/MM/yyyy HH:mm:ss") & vbCrLf, ""))
                mIniciado = True
            End If
            IO.File.AppendAllText(CR_Arquivo, pTexto & vbCrLf)
        End Sub

        Public Sub CR_ExibeResumo(Optional ByVal pModal As Boolean = True)
            Dim texto As String = If(IO.File.Exists(CR_Arquivo), IO.File.ReadAllText(CR_Arquivo), "")
            Dim f As New Form With {.Text = If(CR_Titulo <> "", CR_Titulo, CR_NomeArquivo), .Size = New Size(640, 420), .StartPosition = FormStartPosition.CenterScreen}
            f.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
                                             .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9), .Text = texto})
            If pModal AndAlso Not NaoBloqueia Then f.ShowDialog() : f.Dispose() Else f.Show()
        End Sub
    End Class
End Namespace
