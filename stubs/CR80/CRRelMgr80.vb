' Stand-in for the maker's report manager CRRelMgr80: renders nothing; writes what it was handed to a text file and shows it.
Namespace CRRelMgr80

    Public Enum crExpDestinationType As Short
        crEDestinationDisk = 1
    End Enum

    Public Enum crExpFormatType As Short
        crEFCommaSepValues = 5
    End Enum

    Public Class CRSubRelatorio
        Public Nome As String = ""
        Public SeletionFormula As String = ""
    End Class

    ''' <summary>
    ''' Action/Exporta write the report request (file, selection, formulas by slot, sub-reports, destination) to
    ''' DiretorioSaida\RELnnnn.TXT and show it. The pseudo-titles "###…" and "@@@…" are ignored.
    ''' </summary>
    Public Class CRGerenciadorRelatorios
        ''' <summary>Where requests are written; the start chain sets it from HSIS.DiretorioTemp.</summary>
        Public Shared DiretorioSaida As String = IO.Path.GetTempPath()
        ''' <summary>Tests: True writes the file without showing it.</summary>
        Public Shared NaoExibe As Boolean
        ''' <summary>The file written by the last Action/Exporta.</summary>
        Public Shared UltimoArquivo As String = ""

        Public SelectionFormula As String = ""
        Public ReportFileName As String = ""
        Public Destination As crExpDestinationType
        Public PrintFileName As String = ""
        Public PrintFormatType As crExpFormatType
        Public WindowShowGroupTree As Boolean
        Public WindowShowPrintSetupBtn As Boolean
        Public WindowShowSearchBtn As Boolean
        Public CodErro As Integer
        Public MsgErro As String = ""
        Private mTitulo As String = ""
        Private mServidor As String = "", mUsuario As String = ""
        Private ReadOnly mFormulas As New SortedDictionary(Of Integer, String)
        Private ReadOnly mSubs As New List(Of CRSubRelatorio)

        Public Property WindowTitle As String
            Get
                Return mTitulo
            End Get
            Set(ByVal value As String)
                value = value & ""
                If Not (value.StartsWith("###") OrElse value.StartsWith("@@@")) Then mTitulo = value
            End Set
        End Property

        Public Sub LogOnServer(ByVal pFonte As String, ByVal pUsuario As String, ByVal pSenha As String)
            mServidor = pFonte : mUsuario = pUsuario
        End Sub

        ''' <summary>Formula "name= value" in a slot; without a slot, the next free one.</summary>
        Public Sub SetFormula(ByVal pFormula As String, Optional ByVal pSlot As Short = -1)
            If pSlot < 0 Then pSlot = CShort(If(mFormulas.Count = 0, 0, mFormulas.Keys.Max + 1))
            mFormulas(pSlot) = pFormula
        End Sub

        Public Sub AddSubRelatorio(ByVal pSub As CRSubRelatorio)
            mSubs.Add(pSub)
        End Sub

        Public Sub ClearSubRelatorios()
            mSubs.Clear()
        End Sub

        Public Sub Reset()
            SelectionFormula = "" : ReportFileName = "" : PrintFileName = "" : mTitulo = ""
            Destination = 0 : PrintFormatType = 0 : CodErro = 0 : MsgErro = ""
            mFormulas.Clear() : mSubs.Clear()
        End Sub

        Public Function Action(Optional ByVal pOpcao As Short = 1) As Boolean
            Return Grava("Impressão/visualização (" & pOpcao & ")")
        End Function

        Public Function Exporta(Optional ByVal pExibe As Boolean = False) As Boolean
            Return Grava("Exportação para " & PrintFileName & " (formato " & PrintFormatType.ToString & ")")
        End Function

        Private Function Grava(ByVal pPedido As String) As Boolean
            Try
                Dim t As New Text.StringBuilder
                t.AppendLine("Relatório: " & ReportFileName).AppendLine("Título: " & mTitulo).AppendLine("Pedido: " & pPedido)
                t.AppendLine("Servidor: " & mServidor & " / usuário: " & mUsuario)
                If Destination <> 0 Then t.AppendLine("Destino: " & Destination.ToString & " " & PrintFileName)
                t.AppendLine("Fórmula de seleção: " & SelectionFormula)
                For Each f As KeyValuePair(Of Integer, String) In mFormulas
                    t.AppendLine("Fórmula " & f.Key & ": " & f.Value)
                Next
                For Each s As CRSubRelatorio In mSubs
                    t.AppendLine("Sub-relatório " & s.Nome & ": " & s.SeletionFormula)
                Next
                Dim dir As String = CRLib80.CRBD.Caminho(DiretorioSaida)
                IO.Directory.CreateDirectory(dir)
                Dim n As Integer = 1
                Do While IO.File.Exists(IO.Path.Combine(dir, "REL" & Format(n, "0000") & ".TXT"))
                    n += 1
                Loop
                UltimoArquivo = IO.Path.Combine(dir, "REL" & Format(n, "0000") & ".TXT")
                IO.File.WriteAllText(UltimoArquivo, t.ToString)
                If Not NaoExibe Then
                    Dim fr As New Form With {.Text = If(mTitulo <> "", mTitulo, ReportFileName), .Size = New Size(700, 450), .StartPosition = FormStartPosition.CenterScreen}
                    fr.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Text = t.ToString})
                    fr.Show()
                End If
                CodErro = 0 : MsgErro = ""
                Return True
            Catch ex As Exception
                CodErro = Err.Number : MsgErro = ex.Message
                Return False
            End Try
        End Function
    End Class
End Namespace
