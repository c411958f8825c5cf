Imports VBLibrary

''' <summary>
''' The MDI form of the module and what the screens do with it: centring, background image, help
''' and the closing confirmation.
''' </summary>
Module CR77LibView
    Public FMDI As MDIBenef
    ''' <summary>Screen the MDI form is on (0 or 1), kept by MDIBenef.GetPosMonitor.</summary>
    Public FMDINroTela As Short

    Private msImgFundo As String

    Public Sub CR_s76SetMDI(ByVal pMDI As MDIBenef)
        FMDI = pMDI
    End Sub

    ''' <summary>
    ''' Centres an MDI child in the MDI client area, any other form on the MDI form's screen.
    ''' </summary>
    Public Sub CR_s76CenterForm(ByVal pForm As Form)
        Dim rArea As Rectangle, cliente As MdiClient
        pForm.StartPosition = FormStartPosition.Manual
        If pForm.IsMdiChild Then
            cliente = pForm.MdiParent.Controls.OfType(Of MdiClient)().FirstOrDefault()
            rArea = If(cliente Is Nothing, pForm.MdiParent.ClientRectangle, cliente.ClientRectangle)
        Else
            rArea = Screen.AllScreens(If(FMDINroTela < Screen.AllScreens.Length, FMDINroTela, 0)).WorkingArea
        End If
        pForm.Location = New Point(rArea.Left + Math.Max(0, (rArea.Width - pForm.Width) \ 2), rArea.Top + Math.Max(0, (rArea.Height - pForm.Height) \ 2))
    End Sub

    ''' <summary>
    ''' Background of the MDI client area: BIN\FUNDO_&lt;customID&gt;.JPG under HSIS.DiretorioRoot, else
    ''' BIN\FUNDO.JPG; none when neither exists.
    ''' </summary>
    Public Sub CR_s76SetaImgFundo(ByVal pCustomID As String)
        Dim sArquivo As String, cliente As MdiClient
        On Error Resume Next
        If FMDI Is Nothing Then Exit Sub
        sArquivo = HSIS.DiretorioRoot & "BIN\FUNDO_" & pCustomID & ".JPG"
        If pCustomID = "" Or Not System.IO.File.Exists(sArquivo) Then sArquivo = HSIS.DiretorioRoot & "BIN\FUNDO.JPG"
        If sArquivo = msImgFundo Or Not System.IO.File.Exists(sArquivo) Then Exit Sub
        cliente = FMDI.Controls.OfType(Of MdiClient)().FirstOrDefault()
        If cliente Is Nothing Then Exit Sub
        cliente.BackgroundImage = Image.FromFile(sArquivo)
        cliente.BackgroundImageLayout = ImageLayout.Center
        msImgFundo = sArquivo
    End Sub

    ''' <summary>
    ''' True (-1) when a window titled pTitulo is already open, in this program or another one.
    ''' </summary>
    Public Function CR_f76Executando(ByVal pTitulo As String) As Short
        Dim frm As Form, p As Process
        For Each frm In Application.OpenForms
            If InStr(frm.Text, pTitulo, CompareMethod.Text) > 0 Then Return -1
        Next
        For Each p In Process.GetProcesses()
            Try
                If InStr(p.MainWindowTitle & "", pTitulo, CompareMethod.Text) > 0 Then Return -1
            Catch
            End Try
        Next
        Return 0
    End Function

    ''' <summary>Help file of the module: AJUDA\&lt;file&gt; under HSIS.DiretorioRoot.</summary>
    Public Function CR_f76SetCaminhoAjuda(ByVal pArquivo As String) As String
        Return HSIS.DiretorioRoot & "AJUDA\" & pArquivo
    End Function

    ''' <summary>
    ''' Opens the help file with the program the system has for it; a missing file or viewer is
    ''' reported as an error.
    ''' </summary>
    Public Sub CR_s77ObtemAjuda(ByVal pArquivo As String)
        On Error GoTo Erro
        If Not System.IO.File.Exists(pArquivo) Then Err.Raise(53, , "Arquivo de ajuda não encontrado: " & pArquivo)
        Process.Start(pArquivo)
        Exit Sub
Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Ajuda", 0)
    End Sub

    ''' <summary>
    ''' Asks before the module closes: 0 closes (the toolbar-titles choice is kept in the registry
    ''' manager), -1 keeps it open.
    ''' </summary>
    Public Function CR_f76ConfirmaEncerramento() As Short
        If CR77Lib.oErr.CR_Msg(809, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Encerramento") <> MsgBoxResult.Yes Then Return -1
        CR77Lib.oRegistry.CR_GravaValor("Opcoes", "MostraTituloTBar", IIf(HSIS.MostraTituloTBar, "1", "0"))
        Return 0
    End Function
End Module
