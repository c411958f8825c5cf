' Edits or inserts one value band of a benefit plan for a beneficiary type, using the shared
' o76BenefPlanoValor object. Form_Load reads P_ModoOperacao to choose a mode. Edit mode loads the
' row through MontaSet. In insert mode the type comes from the picklist, and PL1_Change feeds
' txTpBenef_Change, which fetches the next band number. The value, age, points and band Change
' handlers set the edited toolbar state unless lfLoading is set, and QueryUnload checks the Save
' button before closing. Save validates the fields, calls Salva, audits success and reports the
' outcome through B_BEN.P_CodRetorno.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Friend Class f77BenefPlanoFaixaEdita
	Inherits VBLibrary.VB6Form
	
    ''' <summary>
    ''' One instance serves loading, the next-band lookup and saving; each caller sets the key
    ''' properties it needs just before its call.
    ''' </summary>
    Private oPlnVlr As o76BenefPlanoValor = New o76BenefPlanoValor
    ' variavel de caráter de modo de tela
    Private lfLoading As Boolean
    ''' <summary>
    ''' Passed to Salva and used to pick the Inclui/Edita text of the audit entry.
    ''' </summary>
    Private lfModoEdicao As Short           ' 0 - edita / 1 - inclui
	
    Private Sub cmdPlst_Click() Handles cmdPlst.Click
        '************************************************************
        'LIBERA PICKLIST : Tipos de Beneficiários                   *
        '************************************************************
        Me.MousePointer = 11
        '------- variaveis sql --------
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLTipoCarac
        PL1.Titulo = "Tipos de Beneficiários"
        PL1.Sql = "TIPBENEF"
        ' The chosen code and description come back through PL1_Change.
        PL1.Ativa()
    End Sub
	
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim lfNumero As Double
        Dim lfErros As Short
        Dim With_1 As o76BenefPlanoValor
        ' Any runtime error below, such as a CShort overflow when an age is above 32767, jumps to
        ' the handler, which shows it and restores the pointer.
        On Error GoTo CRTBAR1_Clica_err

        Select Case button.Key
            Case "SAI"

                VB6Methods.Unload6(Me)
                Exit Sub
            Case "SALVA"
                ' verifica dados digitados
                ' codigo da faixa
                If Trim(txTpBenef.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(478, 16, "Crítica")
                    cmdPlst.SetFocus()
                    Exit Sub
                End If
                ' valor da faixa
                If Trim(txValor.Text) = "" Then
                    txValor.Text = CStr(0)
                End If
                If Not VB6Methods.IsNumeric6(txValor.Text) Then
                    Call CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txValor.SetFocus()
                    Exit Sub
                End If
                ' idade inicial
                If Trim(txIdadeInicial.Text) = "" Then
                    txIdadeInicial.Text = CStr(0)
                End If
                If Not VB6Methods.IsNumeric6(txIdadeInicial.Text) Then
                    Call CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txIdadeInicial.SetFocus()
                    Exit Sub
                End If
                ' idade limite
                If Trim(txIdadeLimite.Text) = "" Then
                    txIdadeLimite.Text = CStr(0)
                End If
                If Not VB6Methods.IsNumeric6(txIdadeLimite.Text) Then
                    Call CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txIdadeLimite.SetFocus()
                    Exit Sub
                End If
                ' verifica coerencia idade inicial e limite
                If Val(txIdadeLimite.Text) <> 0 And Val(txIdadeLimite.Text) < Val(txIdadeInicial.Text) Then
                    Call CR77Lib.oErr.CR_Msg(477, 16, "Crítica")
                    txIdadeLimite.SetFocus()
                    Exit Sub
                End If
                ' parte da empresa
                If Trim(txPercEmp.Text) = "" Then
                    txPercEmp.Text = CStr(0)
                End If
                If Not VB6Methods.IsNumeric6(txPercEmp.Text) Then
                    Call CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txPercEmp.SetFocus()
                    Exit Sub
                End If
                ' verifica range de parte da empresa
                lfNumero = CDbl(txPercEmp.Text)
                ' Bounds are inclusive: 0 and 100 pass, while -1 or 100.5 fail.
                If (lfNumero < 0 Or lfNumero > 100) Then
                    Call CR77Lib.oErr.CR_Msg(479, 16, "Crítica")
                    txPercEmp.SetFocus()
                    Exit Sub
                End If
                ' parcela
                If Trim(txNroPontos.Text) = "" Then
                    txNroPontos.Text = CStr(0)
                End If
                If Not VB6Methods.IsNumeric6(txNroPontos.Text) Then
                    Call CR77Lib.oErr.CR_Msg(670, 16, "Crítica")
                    txNroPontos.SetFocus()
                    Exit Sub
                End If
                ' Negative counts get the same message as non-numeric text; the KeyPress handler
                ' already blocks separators, so only whole numbers reach this point.
                If CShort(txNroPontos.Text) < 0 Then
                    Call CR77Lib.oErr.CR_Msg(670, 16, "Crítica")
                    txNroPontos.SetFocus()
                    Exit Sub
                End If

                ' tudo ok -> inclui
                Me.MousePointer = 11
                ' NroFaixa comes from the text box, which is filled at load in edit mode or by
                ' txTpBenef_Change in insert mode.
                With_1 = oPlnVlr
                With_1.CodEmpresa = CR77Lib.P_EmpBenef
                With_1.CodBeneficio = B_BEN.P_besCodigo
                With_1.CodPlano = B_BEN.P_plnCodigo
                With_1.TipoBeneficiario = txTpBenef.Text
                With_1.NroFaixa = CShort(txNroFaixa.Text)
                With_1.VALOR = CDbl(txValor.Text)
                With_1.IdadeInicial = CShort(txIdadeInicial.Text)
                With_1.IdadeLimite = CShort(txIdadeLimite.Text)
                With_1.PercEmpresa = CSng(txPercEmp.Text)
                With_1.NroPontos = CShort(txNroPontos.Text)
                With_1.Salva(lfModoEdicao)
                ' Only a zero Retorno counts as success; then an audit entry with mode, benefit,
                ' plan, type and band is written and the flag is set.
                If With_1.Retorno = 0 Then
                    Call CR77Lib.oAudit.CR_Registra("Faixa de Pl. de Benef./" & If(lfModoEdicao = 1, "Inclui/", "Edita/") & "Bnf.:" & B_BEN.P_besCodigo & "/Plano:" & B_BEN.P_plnCodigo & "/fx.:" & txTpBenef.Text & "/" & txNroFaixa.Text)
                    B_BEN.P_CodRetorno = True
                Else
                    B_BEN.P_CodRetorno = False
                End If
                ' após inclusão -> re-inicializa tela
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBNovo)
                Exit Sub
            Case "CANCELA"

                ' Returns the toolbar to the same state string used at load; field values are not
                ' restored.
                CRTBAR1.CR_SetBarra("00022")
        End Select
CRTBAR1_Clica_fim:
        Me.MousePointer = 0
        Exit Sub

CRTBAR1_Clica_err:
        ' Execution then resumes at the label that resets the pointer to the default.
        lfErros = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume CRTBAR1_Clica_fim
    End Sub
	
	
    Private Sub Form_Load() Handles Me.Load
        '           INICIALIZAÇÃO DO FORM
        Call CR77Lib.setaHelpContextID(Me)
        Call CR77LibView.CR_s76CenterForm(Me)
        '   toolbar
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00022")
        lblTpBenef.Caption = ""
        oPlnVlr.BD = CR77LibLogin.HSIS.BDConexao
        ' Set before any text box is filled, so the Change handlers ignore these assignments.
        lfLoading = True
        P_CodRetorno = False
        stBar.Width = Me.Width / 15 - 1
        '   confirmação da faixa pelo titulo
        stBar.Panels.Item(1).Text = P_plnCodigo
        stBar.Panels.Item(2).Text = P_plnDenom
        ' se tem pontos -> libera o campo
        If B_BEN.P_bnfPontosPorFaixa = 0 Then
            txNroPontos.Enabled = True
        Else
            txNroPontos.Text = CStr(0)
            txNroPontos.Enabled = False
        End If
        ' verifica modo da tela
        If P_ModoOperacao = 0 Then
            lblTitulo.Caption = "Edita Faixa de Valor do Plano"
            stBar.Panels.Item(3).Text = "Edição"
            cmdPlst.Enabled = False
            lfModoEdicao = 0
            ' carrega tipo de dependente
            txTpBenef.Text = CStr(P_plnTpBeneficiario)
            lblTpBenef.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("TIPBENEF", txTpBenef.Text)
            ' carrega número da faixa
            txNroFaixa.Text = CStr(P_plnNroFaixa)
            ' preenche dados do plano nos campos
            With oPlnVlr
                .CodEmpresa = CR77Lib.P_EmpBenef
                .CodBeneficio = P_besCodigo
                .CodPlano = P_plnCodigo
                .TipoBeneficiario = txTpBenef.Text
                .NroFaixa = CShort(txNroFaixa.Text)
                ' MontaSet(2) reads the row for the key set just above, and Retorno tells whether
                ' it was found.
                Call .MontaSet(2)
                ' When the row is not found, the value fields stay blank and are disabled.
                If .Retorno = 0 Then
                    ' Values are shown with five decimals, the same formats the LostFocus handlers
                    ' apply.
                    txValor.Text = VB6Methods.Format6(.VALOR, "#,##0.00000", 0, 0)
                    txIdadeInicial.Text = CStr(.IdadeInicial)
                    txIdadeLimite.Text = CStr(.IdadeLimite)
                    txPercEmp.Text = VB6Methods.Format6(.PercEmpresa, "##0.00000", 0, 0)
                    txNroPontos.Text = CStr(.NroPontos)
                Else
                    txValor.Enabled = False
                    txIdadeInicial.Enabled = False
                    txIdadeLimite.Enabled = False
                    txPercEmp.Enabled = False
                    txNroPontos.Enabled = False
                End If
            End With
        Else
            lblTitulo.Caption = "Inclui Faixa de Valor do Plano"
            stBar.Panels.Item(3).Text = "Inclusão"
            cmdPlst.Enabled = True
            lfModoEdicao = 1
            ' Value and ages start blank and become 0 on save if left that way.
            txValor.Text = ""
            txIdadeInicial.Text = ""
            txIdadeLimite.Text = ""
            txPercEmp.Text = CStr(0)
            txNroPontos.Text = CStr(0)
        End If
        lfLoading = False
    End Sub
	
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        ' The question is asked only while Save is active: on yes the close is cancelled and the
        ' save handler runs, and on no the form closes with P_CodRetorno false.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) Then
            If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = vbYes Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
            Else
                P_CodRetorno = False
            End If
        End If
    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

    End Sub
	
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A false Status leaves the fields untouched; setting txTpBenef here fires
        ' txTpBenef_Change, which fetches the next band number.
        If Status Then
            txTpBenef.Text = PL1.Retorno1
            lblTpBenef.Caption = PL1.Retorno2
        End If
        Me.MousePointer = 0
    End Sub
	
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Also resets the hourglass set by the picklist button.
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = 0
    End Sub
	
    Private Sub txIdadeInicial_Change() Handles txIdadeInicial.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
	
    Private Sub txIdadeInicial_KeyPress(ByRef KeyAscii As Short) Handles txIdadeInicial.KeyPress
        ' Enter is swallowed in this and the other numeric fields.
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
    End Sub
	
    Private Sub txIdadeLimite_Change() Handles txIdadeLimite.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
	
    Private Sub txIdadeLimite_KeyPress(ByRef KeyAscii As Short) Handles txIdadeLimite.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
    End Sub
	
    Private Sub txNroFaixa_Change() Handles txNroFaixa.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
	
    Private Sub txNroPontos_Change() Handles txNroPontos.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
	
    Private Sub txNroPontos_KeyPress(ByRef KeyAscii As Short) Handles txNroPontos.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        ' Both '.' and ',' are dropped, so the points field takes whole numbers only.
        If KeyAscii = 46 Or KeyAscii = 44 Then
            KeyAscii = 0
        End If
    End Sub
	
    Private Sub txPercEmp_Change() Handles txPercEmp.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
	
    Private Sub txPercEmp_KeyPress(ByRef KeyAscii As Short) Handles txPercEmp.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        ' A typed '.' becomes ',', so a comma is the decimal separator in this field whichever key
        ' is pressed.
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub
	
    Private Sub txPercEmp_LostFocus() Handles txPercEmp.LostFocus
        ' Reformats the entry to five decimals whenever focus leaves.
        txPercEmp.Text = VB6Methods.Format6(txPercEmp.Text, "##0.00000", 0, 0)
    End Sub
	
    Private Sub txTpBenef_Change() Handles txTpBenef.Change
        Dim lfNroFaixa As Short

        If Not lfLoading Then
            ' Clearing the band number fires txNroFaixa_Change, which sets the edited toolbar
            ' state before the lookup.
            txNroFaixa.Text = ""
            ' Busca o número de Faixa Seguinte para este Tipo de Dependente
            With oPlnVlr
                .CodEmpresa = CR77Lib.P_EmpBenef
                .CodBeneficio = P_besCodigo
                .CodPlano = P_plnCodigo
                .TipoBeneficiario = txTpBenef.Text
                ' Asks the object for the next band number for the company, benefit, plan and type
                ' set above.
                lfNroFaixa = .GetProximaFaixa
            End With
            ' A result of 0 or less leaves the band number blank and puts the toolbar back in the
            ' state set at load.
            If lfNroFaixa > 0 Then
                txNroFaixa.Text = CStr(lfNroFaixa)
            Else
                CRTBAR1.CR_SetBarra("00022")
            End If
        End If
    End Sub
	
    Private Sub txValor_Change() Handles txValor.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
	
    Private Sub txValor_KeyPress(ByRef KeyAscii As Short) Handles txValor.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub
	
    Private Sub txValor_LostFocus() Handles txValor.LostFocus
        txValor.Text = VB6Methods.Format6(txValor.Text, "#,##0.00000", 0, 0)
    End Sub
End Class
