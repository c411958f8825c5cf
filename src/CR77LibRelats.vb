''' <summary>
''' Prepares a report manager's preview window before a report is shown. It resets the manager and
''' clears sub-reports, then sets the window title and turns on the group tree, print setup and
''' search buttons.
''' </summary>
Module CR77LibRelats
    Sub CR_s77SetRPreviewDim(ByRef pRpt As CRRelMgr80.CRGerenciadorRelatorios, ByVal pTitulo As String)
        ' With Resume Next, a Nothing pRpt skips the reset, and each property set that fails is
        ' passed over, so the sub never raises.
        On Error Resume Next
        If Not IsNothing(pRpt) Then

            pRpt.Reset()
            pRpt.ClearSubRelatorios()
        End If

        pRpt.WindowTitle = "###" & HSIS.BDClasse & HSIS.BDMetodo & HSIS.BDConexao.ConnectionString

        If VBLibrary.VB6Methods.Dir6(HSIS.DiretorioRoot & "BIN\LOADING.GIF", FileAttribute.Normal) <> "" Then
            pRpt.WindowTitle = "@@@" & HSIS.DiretorioRoot & "BIN\LOADING.GIF"
        End If

        If pTitulo = "" Then
            pRpt.WindowTitle = "Imagem do Relatório"
        Else
            pRpt.WindowTitle = pTitulo
        End If

        pRpt.WindowShowGroupTree = True
        pRpt.WindowShowPrintSetupBtn = True
        pRpt.WindowShowSearchBtn = True

    End Sub
End Module
