Imports VBLibrary

''' <summary>
''' Error and message object (CR77Lib.oErr). CR_Msg shows a message of the catalogue below by its
''' number, CR_ExibeErros shows an error (catalogue number or runtime error with its text) and
''' CR_TrataErros shows a runtime error, writes it to the error log in HSIS.DiretorioTemp and offers
''' Abort/Retry/Ignore. All of them return the button pressed (MsgBoxResult: 4 Retry, 5 Ignore, 6 Yes).
''' </summary>
Friend Class CR77Erro
    ''' <summary>
    ''' Holds the static message form while one is on screen and is Nothing otherwise, so only one
    ''' such form is referenced at a time.
    ''' </summary>
    Private mfrmMsgFixa As Form

    Public Function CR_Msg(ByVal pNroMsg As Integer, ByVal pEstilo As Integer, ByVal pTitulo As String) As Short
        ' fTextoMsg gives text even for an unknown number, so the box is never empty. pEstilo is
        ' passed on unchanged as MsgBoxStyle bits.
        CR_Msg = CShort(VB6Methods.MsgBox6(fTextoMsg(pNroMsg), CType(pEstilo, MsgBoxStyle), pTitulo))
    End Function

    ''' <summary>
    ''' A catalogue number shows its text, with pDescricao on a second line; any other number is a
    ''' runtime error shown with pDescricao. pTipo (0 error, 1 check) does not change the text.
    ''' </summary>
    Public Function CR_ExibeErros(ByVal pCodErro As Integer, ByVal pDescricao As String, ByVal pEstilo As Integer, ByVal pOnde As String, Optional ByVal pTipo As Short = 0) As Short
        Dim sTexto As String
        ' fTextoCatalogo gives "" for any number not in the catalogue, and that empty result
        ' decides which of the two texts below is built.
        sTexto = fTextoCatalogo(pCodErro)
        If sTexto = "" Then
            ' For a number outside the catalogue, e.g. runtime error 13 with "Type mismatch", the
            ' box shows "Erro 13: Type mismatch". The description is shown here even when it is
            ' blank.
            sTexto = "Erro " & pCodErro & ": " & pDescricao
        ElseIf Trim(pDescricao & "") <> "" Then
            ' A catalogue text gets the caller's detail on a second line only when that detail is
            ' not blank, so no empty line is added.
            sTexto = sTexto & vbCrLf & pDescricao
        End If
        ' Only exactly 0 is replaced, by Critical (16), because 0 alone would be an OK box with no
        ' icon. Any other value is kept as given, even one without an icon.
        If pEstilo = 0 Then pEstilo = MsgBoxStyle.Critical
        ' pOnde becomes the box title, so callers pass where the failure happened, e.g. "Consulta:
        ' CPF".
        CR_ExibeErros = CShort(VB6Methods.MsgBox6(sTexto, CType(pEstilo, MsgBoxStyle), pOnde))
    End Function

    ''' <summary>
    ''' pEstilo 0 (eLog.No) shows Abort/Retry/Ignore: callers resume the failing statement on 4
    ''' and the next one on 5.
    ''' </summary>
    Public Function CR_TrataErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 0, Optional ByVal pOnde As String = "") As Short
        ' The log line is written before the box appears, so it is recorded whatever button the
        ' user then presses.
        sGravaLog(pCodErro, pDescricao, pOnde)
        ' 0 becomes AbortRetryIgnore (2) + Critical (16) = 18. A caller passing Critical alone, as
        ' CR77Auditoria does, gets an OK box and so never receives Retry (4) or Ignore (5).
        If pEstilo = 0 Then pEstilo = MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Critical
        ' Unlike CR_ExibeErros, the catalogue is not consulted: the number and description are
        ' shown as given, with the location on a second line and a fixed title.
        CR_TrataErros = CShort(VB6Methods.MsgBox6("Erro " & pCodErro & ": " & pDescricao & vbCrLf & pOnde, CType(pEstilo, MsgBoxStyle), "Erro"))
    End Function

    ''' <summary>
    ''' Shows a message that stays on screen while a long task runs, until CR_HideStaticMsg.
    ''' </summary>
    Public Sub CR_ShowStaticMsg(ByVal pTexto As String)
        ' Closing any earlier message first keeps the field pointing at the only open form;
        ' otherwise the old form would stay on screen with nothing left to close it.
        CR_HideStaticMsg("")
        mfrmMsgFixa = New Form
        With mfrmMsgFixa
            ' The tool window has no control box, so the user cannot close it; only
            ' CR_HideStaticMsg removes it.
            .FormBorderStyle = FormBorderStyle.FixedToolWindow
            .StartPosition = FormStartPosition.CenterScreen
            .ShowInTaskbar = False
            .TopMost = True
            .ControlBox = False
            .Size = New Size(360, 90)
            .Controls.Add(New Label With {.Text = pTexto, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            ' Show is modeless, so the caller goes on with its long task. Refresh paints the label
            ' at once, because that task may not let the form paint by itself.
            .Show()
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' pTexto is not used. The call does nothing when no message is shown, which lets
    ''' CR_ShowStaticMsg call it unconditionally.
    ''' </summary>
    Public Sub CR_HideStaticMsg(ByVal pTexto As String)
        If Not mfrmMsgFixa Is Nothing Then
            mfrmMsgFixa.Close()
            mfrmMsgFixa.Dispose()
            ' Clearing the field makes a second hide a no-op and lets the next show create a new
            ' form.
            mfrmMsgFixa = Nothing
        End If
    End Sub

    Private Sub sGravaLog(ByVal pCodErro As Integer, ByVal pDescricao As String, ByVal pOnde As String)
        ' Any failure while logging, such as a missing folder or a locked file, is ignored, so
        ' error handling never raises an error of its own here.
        On Error Resume Next
        ' When no temporary folder is set, nothing is logged and the message box is still shown.
        If Trim(CR77LibLogin.HSIS.DiretorioTemp & "") = "" Then Exit Sub
        ' The folder is joined straight to the file name, so DiretorioTemp must end with a path
        ' separator. Each call appends one line: time, user, [location], code - description.
        System.IO.File.AppendAllText(CR77LibLogin.HSIS.DiretorioTemp & "ERROS.LOG", Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & CR77LibLogin.HSIS.UsrNome & " [" & pOnde & "] " & pCodErro & " - " & pDescricao & vbCrLf)
    End Sub

    Private Function fTextoMsg(ByVal pNroMsg As Integer) As String
        fTextoMsg = fTextoCatalogo(pNroMsg)
        ' An unknown number still produces text that names the number.
        If fTextoMsg = "" Then fTextoMsg = "Mensagem " & pNroMsg & " não cadastrada."
    End Function

    ''' <summary>
    ''' Catalogue of the message numbers the module uses ("" when the number is not in it).
    ''' </summary>
    Private Function fTextoCatalogo(ByVal pNroMsg As Integer) As String
        ' Any number without a Case falls through to "". A new message needs a Case here before
        ' CR_Msg or CR_ExibeErros can show its text.
        Select Case pNroMsg
            Case 1 : Return "A tela tem uma operação em andamento. Deseja concluí-la pela barra de ferramentas?"
            Case 12 : Return "Confirma a exclusão?"
            Case 14 : Return "Denominação não informada."
            Case 15 : Return "Registro já cadastrado."
            Case 21 : Return "Mês inválido."
            Case 22 : Return "Data inválida ou não informada."
            Case 24 : Return "Valor não informado ou inválido."
            Case 30 : Return "Não foi possível obter a máscara de edição do CNPJ."
            Case 31 : Return "Não foi possível obter a máscara de edição do CEI."
            Case 32 : Return "Não foi possível obter a máscara de edição do CPF."
            Case 45 : Return "Registro não encontrado."
            Case 47 : Return "Código de rubrica inválido."
            Case 48 : Return "Código da rubrica não informado."
            Case 93 : Return "Rubrica não cadastrada."
            Case 120 : Return "Tabela não informada."
            Case 122 : Return "Tabela sem faixas cadastradas. Deseja incluir?"
            Case 123 : Return "Faixa fora de ordem: o limite superior deve ser maior que o da faixa anterior e menor que o da seguinte."
            Case 124 : Return "Número da faixa não informado."
            Case 125 : Return "Limite superior da faixa não informado."
            Case 130 : Return "Competência não informada ou inválida."
            Case 131 : Return "Folha de apropriação não informada."
            Case 162 : Return "Início de vigência não informado."
            Case 168 : Return "Valor inválido."
            Case 216 : Return "Não foi possível abrir o relatório."
            Case 217 : Return "Erro nas fórmulas do relatório."
            Case 218 : Return "Arquivo do relatório não encontrado."
            Case 219 : Return "Erro de acesso ao banco de dados pelo relatório."
            Case 238 : Return "A data final é anterior à data inicial."
            Case 267 : Return "Nenhuma folha selecionada."
            Case 272 : Return "Selecione somente uma folha."
            Case 283 : Return "A competência inicial é maior que a competência final."
            Case 289 : Return "Nenhum registro encontrado para a seleção."
            Case 324 : Return "As faixas decompostas não foram montadas."
            Case 361 : Return "Rubrica não informada."
            Case 380 : Return "Nenhum registro selecionado."
            Case 450 : Return "Lotação não informada."
            Case 475 : Return "Benefício não informado."
            Case 476 : Return "Plano não informado."
            Case 477 : Return "Idade inicial maior que a idade limite."
            Case 478 : Return "Tipo de beneficiário não informado."
            Case 479 : Return "O percentual deve estar entre 0 e 100."
            Case 482 : Return "Valor acima do limite permitido."
            Case 535 : Return "Competência inválida."
            Case 536 : Return "Não há alterações programadas para processar."
            Case 539 : Return "O benefício, plano e faixa propostos são iguais aos atuais."
            Case 540 : Return "Plano não cadastrado para o benefício e tipo de beneficiário."
            Case 541 : Return "A pessoa já possui este benefício e plano."
            Case 563 : Return "A pessoa está demitida. Deseja continuar?"
            Case 570 : Return "O benefício não está vinculado ao cargo da pessoa."
            Case 670 : Return "Número de pontos inválido."
            Case 671 : Return "Alteração programada já executada: não pode ser excluída."
            Case 725 : Return "Feche todas as telas abertas antes de trocar de empresa."
            Case 801 : Return "Arquivo de configuração não encontrado ou inválido."
            Case 802 : Return "Não foi possível conectar ao banco de dados."
            Case 803 : Return "Usuário não cadastrado, desabilitado ou sem acesso ao módulo."
            Case 804 : Return "Não foi encontrada licença válida para este módulo. A execução será encerrada."
            Case 805 : Return "O módulo já está em execução nesta estação."
            Case 806 : Return "Existe versão mais recente do programa cadastrada. Atualize o módulo."
            Case 807 : Return "O usuário não tem acesso a nenhuma empresa."
            Case 808 : Return "O usuário não tem acesso a esta empresa."
            Case 809 : Return "Confirma o encerramento do módulo?"
            Case 810 : Return "Acesso não permitido para esta operação."
            ' This text ends mid-sentence on purpose: CR_ExibeErros puts the caller's pDescricao
            ' on the next line, e.g. the name of the linked records from CR_fNaoPodeExcluir.
            Case 811 : Return "Exclusão não permitida: existem registros vinculados em"
            Case 1002 : Return "Banco de dados não informado."
            Case 1019 : Return "Erro na tradução do comando SQL."
            Case 1020 : Return "Tipo de banco de dados não informado."
            Case 1024 : Return "A chave do registro não foi pesquisada antes da gravação."
        End Select
        Return ""
    End Function
End Class

''' <summary>
''' Audit trail (CR77Lib.oAudit): CR_Registra writes one row of SIS_TRILHA_AUDITORIA for the
''' session user, company and station when the module has its trail on (HSIS.GeraTrilha).
''' </summary>
Friend Class CR77Auditoria
    ''' <summary>
    ''' Both fields start empty and go into each trail row as the company and user, so rows written
    ''' before callers set them carry empty strings.
    ''' </summary>
    Public CR_aCodEmpresa As String = ""
    Public CR_aUserID As String = ""

    Public Sub CR_Registra(ByVal pTexto As String)
        On Error GoTo Erro
        ' With the trail off, the method returns before touching the database.
        If Not CR77LibLogin.HSIS.GeraTrilha Then Exit Sub
        ' The time comes from the local clock. Left trims the text to 255 characters and leaves
        ' shorter text as it is.
        CR77Lib.CR_sExecutaSQL("INSERT INTO SIS_TRILHA_AUDITORIA (traDataHora, traNroModulo, traCodUsuario, traCodEmpresa, traNroEstacao, traNomeEstacao, traTexto) VALUES (?, ?, ?, ?, ?, ?, ?)",
            Now, CR77LibLogin.HSIS.NroModulo, CR_aUserID, CR_aCodEmpresa, CR77LibLogin.HSIS.NroEstacao, CR77LibLogin.HSIS.NomeEstacao & "", Left(pTexto, 255))
        Exit Sub
Erro:
        ' A failed insert goes through CR_TrataErros, so it is written to ERROS.LOG. With Critical
        ' passed, the box only offers OK and the result is ignored, so the audited operation goes
        ' on.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Trilha de Auditoria")
    End Sub
End Class

''' <summary>
''' Progress window (CR77Lib.oProgresso). CR_SetProgresso opens it on first use and updates the
''' text and percentage; it returns 1 once the user asked to stop (only when CR_iPermiteInterromper),
''' else 0. CR_Termina closes it.
''' </summary>
Friend Class CR77Progresso
    Public CR_iAtivaGlobal As Boolean
    ''' <summary>
    ''' This is read only when the window opens; changing it while the window is open neither adds
    ''' nor removes the button.
    ''' </summary>
    Public CR_iPermiteInterromper As Boolean
    ''' <summary>
    ''' Both titles are read on every CR_SetProgresso call, so they can change between steps.
    ''' </summary>
    Public CR_iTituloJanela As String = ""
    Public CR_iTituloProcesso As String = ""

    Private mfrmProg As Form
    Private mlblProcesso As Label
    Private mlblTexto As Label
    Private mBarra As ProgressBar
    ''' <summary>
    ''' Set by the Interromper button and cleared only when sAbre opens a new window.
    ''' </summary>
    Private mbInterrompido As Boolean

    Public Function CR_SetProgresso(ByVal pTexto As String, ByVal pPercentual As Single) As Short
        ' The window opens on the first call and again after CR_Termina, or after the form has
        ' been disposed some other way.
        If mfrmProg Is Nothing OrElse mfrmProg.IsDisposed Then sAbre()
        mfrmProg.Text = CR_iTituloJanela
        mlblProcesso.Text = CR_iTituloProcesso
        mlblTexto.Text = pTexto
        ' The value is clamped to the bar's 0 to 100 range: 120 gives 100, -5 gives 0, and 37.6
        ' rounds to 38.
        mBarra.Value = CInt(Math.Max(0, Math.Min(100, pPercentual)))
        mfrmProg.Refresh()
        ' DoEvents lets the window repaint and the Interromper click run inside the caller's loop.
        ' Without it the stop flag could not be set until the loop ended.
        Application.DoEvents()
        ' Once a stop is asked for, every later call returns 1 until the window is reopened.
        CR_SetProgresso = If(mbInterrompido, 1, 0)
    End Function

    Public Sub CR_Termina()
        If Not mfrmProg Is Nothing Then
            mfrmProg.Close()
            mfrmProg.Dispose()
            ' With the field cleared, the next CR_SetProgresso builds a new window and resets the
            ' stop flag.
            mfrmProg = Nothing
        End If
    End Sub

    Private Sub sAbre()
        Dim cmdInterromper As Button
        ' Reset here so a stop asked for in an earlier run does not end a new one.
        mbInterrompido = False
        mfrmProg = New Form With {.FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                  .ControlBox = False, .ShowInTaskbar = False, .TopMost = True, .ClientSize = New Size(400, 110)}
        mlblProcesso = New Label With {.Location = New Point(10, 8), .Size = New Size(380, 18)}
        mlblTexto = New Label With {.Location = New Point(10, 28), .Size = New Size(380, 18)}
        mBarra = New ProgressBar With {.Location = New Point(10, 50), .Size = New Size(380, 20), .Minimum = 0, .Maximum = 100}
        mfrmProg.Controls.AddRange(New Control() {mlblProcesso, mlblTexto, mBarra})
        If CR_iPermiteInterromper Then
            cmdInterromper = New Button With {.Text = "&Interromper", .Location = New Point(300, 78), .Size = New Size(90, 24)}
            ' The handler only sets the flag. The caller has to check the 1 returned by
            ' CR_SetProgresso and stop on its own.
            AddHandler cmdInterromper.Click, Sub() mbInterrompido = True
            mfrmProg.Controls.Add(cmdInterromper)
        End If
        ' The window is modeless, so the caller keeps running and drives it through
        ' CR_SetProgresso.
        mfrmProg.Show()
    End Sub
End Class
