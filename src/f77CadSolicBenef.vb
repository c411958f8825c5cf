' Lists benefit requests for the logged-in company in a grid and lets the user approve the
' selected one through a benefit-option editor. Requests are loaded into oCadSolic by status and
' an optional date range, and each one is written to one grid row. Column 9 is hidden and holds
' the request number, which every row action reads back to reload that request. Approval has two
' steps: cmdEfetiva_Click fills and opens the editor, and the editor's Selecao event calls
' Efetiva, which saves the request as status 1. While fLoading is True, the change handlers leave
' the toolbar state alone.
Imports VBLibrary
Imports CRCnxMgr80.CRConexaoMgr
Imports CRCnxMgr80.CRConexaoMgr.HSISConfigConn

Imports VB = Microsoft.VisualBasic

Partial Friend Class f77CadSolicBenef
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Editor form used for approval. Its Selecao event is the only path in this form that leads to
    ''' saving a request (Efetiva).
    ''' </summary>
    Public WithEvents of77Benef As New AdmBen.f77BenefOpcaoIndivEdita
    ''' <summary>
    ''' Loader shared by every load in the form. Carrega with number 0 returns the list filtered by
    ''' SelSituacao, DataIni and DataFim, which sCarregaGrade sets first. A nonzero number loads a
    ''' single request, read through Item(1).
    ''' </summary>
    Private oCadSolic As New AdmBen.o77CadSolicBenef
    ''' <summary>
    ''' The current request. It is also the loop variable in sCarregaGrade, so after the grid loads
    ''' it holds the last listed request, and sCarregaObjeto reloads that one.
    ''' </summary>
    Private oSolic As New AdmBen.o77SolicBenef
    ''' <summary>
    ''' Filled from CR77Lib.I_PrivCad just before the write-privilege check in cmdEfetiva_Click.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Privilege indicator passed to the SALVA and IMPRIME checks in CRTBAR1_Clicado.
    ''' </summary>
    Dim sUsrPrivInd As String = ""
    ''' <summary>
    ''' True while data is being pushed into controls, so that change and click handlers do not
    ''' switch the toolbar into edit mode.
    ''' </summary>
    Private fLoading As Boolean
    Private fInclusao As Boolean
    ''' <summary>
    ''' Set in Exibe. If it is True after a non-empty load, sCarregaGrade opens the last request in
    ''' edit mode and then clears the flag, so this happens on the first load only.
    ''' </summary>
    Private fModoExibe As Boolean
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Requester and approver codes are copied from the request in sCarregaObjeto. sLimpaTela
    ''' resets only the approver code.
    ''' </summary>
    Private lCodPessoaRequisitante As Integer
	Private lCodPessoaBENEF As Integer
	Private lCodPessoaAprovador As Integer
    Dim fModoSelecao As Boolean

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    ''' <summary>
    ''' Order matters here: sMontaTela must add the combo items before ListIndex is set. Selection
    ''' mode starts on index 1 ("Aprovada") and normal mode starts on index 0 ("Aberta"). The grid
    ''' is then loaded with that filter before the form is shown.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        fModoSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("2222220")
        fModoExibe = ModoSelecao
        sMontaTela()

        If ModoSelecao Then
            cbSelSituacao.ListIndex = 1
        Else
            cbSelSituacao.ListIndex = 0
        End If

        sCarregaGrade()

        Show(0, Nothing)
    End Sub

    ''' <summary>
    ''' Builds the ten-column header row and fills the status combo. The column order must match the
    ''' order in which sCarregaGrade writes cells.
    ''' </summary>
    Private Sub sMontaTela()
        ' **********************************************
        ' Montagem da Tela
        ' **********************************************

        Dim grid As VBLibrary.VB6MSFlexGrid
        grid = grGrid

        ' Column 9 is the last column (Cols - 1). Every handler that needs the row's request
        ' number reads this column.
        grid.Cols = 10


        grid.Row = 0
        grid.Col = 0
        grid.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(0, 1200)
        grid.Text = "Solicitação"

        grid.Col = 1
        grid.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(1, 1200)
        grid.Text = "Data Inclusão"

        grid.Col = 2
        grid.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(2, 3700)
        grid.Text = "Colaborador"

        grid.Col = 3
        grid.set_FixedAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(3, 1200)
        grid.Text = "Situação"

        grid.Col = 4
        grid.set_FixedAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(4, 1100)
        grid.Text = "Dependente"

        grid.Col = 5
        grid.set_FixedAlignment(5, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(5, 2500)
        grid.Text = "Benefício"

        grid.Col = 6
        grid.set_FixedAlignment(6, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(6, 1500)
        grid.Text = "Origem Solicitação"

        grid.Col = 7
        grid.set_FixedAlignment(7, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(7, 3700)
        grid.Text = "Aprovador"

        grid.Col = 8
        grid.set_FixedAlignment(8, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grid.set_ColWidth(8, 1690)
        grid.Text = "Data Ação Aprovador"

        grid.Col = 9
        grid.set_FixedAlignment(9, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        ' Width 0 hides the request-number column, but its text is still read as the row key.
        grid.set_ColWidth(9, 0) 'provisoriamente não exibido
        grid.Text = " "

        cbSelSituacao.AddItem("Aberta", -1)
        cbSelSituacao.AddItem("Aprovada", -1)
        cbSelSituacao.AddItem("Não Aprovada", -1)
        cbSelSituacao.AddItem("Todos", -1)


    End Sub
    Private Sub cbSituacao_Click()
        If fLoading = False Then
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub

    ''' <summary>
    ''' Checks the date filter and then reloads. Each filled date must parse, both dates or neither
    ''' must be given, and the end must not be before the start. For example, a start of 10/05 and
    ''' an end of 01/05 gives DateDiff -9, so message 238 is shown and focus returns to the start
    ''' date.
    ''' </summary>
    Public Sub cmdBusca_Click() Handles cmdBusca.Click

        If CRLib80.CRBiblioteca.GetTextBoxValue(mskDataIni(0)) <> "" Then
            If Not VB6Methods.IsDate6(mskDataIni(0).FormattedText) Then
                oErr.CR_Msg(22, 16, "Crítica")
                mskDataIni(0).SetFocus()
                Exit Sub
            End If
        End If

        If CRLib80.CRBiblioteca.GetTextBoxValue(mskDataFim(0)) <> "" Then
            If Not VB6Methods.IsDate6(mskDataFim(0).FormattedText) Then
                oErr.CR_Msg(22, 16, "Crítica")
                mskDataFim(0).SetFocus()
                Exit Sub
            End If
        End If

        If CRLib80.CRBiblioteca.GetTextBoxValue(mskDataIni(0)) <> "" And CRLib80.CRBiblioteca.GetTextBoxValue(mskDataFim(0)) = "" Then
            oErr.CR_Msg(22, 16, "Crítica")
            mskDataFim(0).SetFocus()
            Exit Sub
        End If

        If CRLib80.CRBiblioteca.GetTextBoxValue(mskDataIni(0)) = "" And CRLib80.CRBiblioteca.GetTextBoxValue(mskDataFim(0)) <> "" Then
            oErr.CR_Msg(22, 16, "Crítica")
            mskDataIni(0).SetFocus()
            Exit Sub
        End If

        ' The earlier checks already rejected one-sided ranges, so both dates are filled when this
        ' runs.
        If CRLib80.CRBiblioteca.GetTextBoxValue(mskDataIni(0)) <> "" Or CRLib80.CRBiblioteca.GetTextBoxValue(mskDataFim(0)) <> "" Then
            If VB6VariantMethods.DateDiff6("d", mskDataIni(0).FormattedText, mskDataFim(0).FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                oErr.CR_Msg(238, 16, "Crítica")
                mskDataIni(0).SetFocus()
                Exit Sub
            End If
        End If

        sCarregaGrade()
    End Sub
    ''' <summary>
    ''' Reads the request number from the hidden column of the current row, loads that request and
    ''' prepares the editor. The status and type set here stay in memory only; nothing is saved
    ''' until the editor raises Selecao and Efetiva runs. grGrid_Click disables this button for rows
    ''' with an empty key, so CShort does not receive blank text from a click.
    ''' </summary>
    Private Sub cmdEfetiva_Click() Handles cmdEfetiva.Click
        grGrid.Col = grGrid.Cols - 1
        oCadSolic.Carrega(CR77LibLogin.HSIS.CodEmpresa, CShort(grGrid.Text))
        If Not (oCadSolic.SolicBENEFs Is Nothing) Then
            oSolic = oCadSolic.Item(1)
            With oSolic
                .Status = 1 'Atualiza a Solicitação como Aprovada

                ' Default beneficiary type: dependent number 0 gives "1" (holder), and any other
                ' number gives "2". For example, NroDependente 2 with an empty type becomes "2".
                If .TipoBeneficiario = "" Then
                    If .NroDependente = 0 Then
                        .TipoBeneficiario = "1" 'titular
                    Else
                        .TipoBeneficiario = "2" 'dependente
                    End If
                End If
            End With
        End If
        lsUsrPrivInd = CR77Lib.I_PrivCad
        P_UsrPrivInd = lsUsrPrivInd
        ' Without write privilege the method returns before the editor is touched. The request
        ' loaded above is then not used.
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvGravacao, 0) Then
            Exit Sub
        End If

        P_opcCodPessoa = oSolic.CodPessoa
        Call CR77Lib.oModObj.CR_fGetNomePessoa(oSolic.CodPessoa)
        P_opcNroBeneficiario = oSolic.NroDependente
        If oSolic.NroDependente = 0 Then
            P_opcNomeBenef = CR77Lib.oModObj.CR_retNomePessoa & ""
        Else
            P_opcNomeBenef = CR77Lib.oModObj.CR_fGetNomeDependente(oSolic.CodPessoa, oSolic.NroDependente) & ""
        End If
        P_opcDescrTpBenef = CR77Lib.oModObj.CR_fGetDescrCarac("TIPBENEF", VB6SpecialMethods.ByVal6(oSolic.TipoBeneficiario))
        P_opcTipoBeneficiario = oSolic.TipoBeneficiario

        ' Unload disposes the editor: the next request gets a new one.
        If of77Benef.IsDisposed Then of77Benef = New AdmBen.f77BenefOpcaoIndivEdita
        VB6Methods.Load6(of77Benef)
        With of77Benef
            ' The editor is filled and shown only when a name was found for the person. Otherwise
            ' it is loaded but left untouched.
            If Trim(CR77Lib.oModObj.CR_retNomePessoa) <> "" Then
                ' Puts the editor into new-record mode before its fields are set. The provider
                ' code comes from CR_fGetCodPrestador, which returns "" when the benefit has no
                ' enabled match.
                .CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotaoNovo)
                .txCodPrest.Text = CR_fGetCodPrestador(CR77Lib.P_EmpBenef, oSolic.CodBeneficio) & ""
                .txCodBenef.Text = oSolic.CodBeneficio & ""
                .txCodPlano.Text = oSolic.CodPLano & ""

                .chkEnquadramento.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked

                .Exibe(True, CR77Lib.oModObj.CR_retMatricula)
                .txCodPrest.SetFocus()
                ' Calls the provider field's key handler directly, so the editor reacts to the
                ' code as if it had been typed.
                .p_txCodPrest_KeyPress()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns the provider code of an enabled benefit (bnfHabilitado 0 or null) for the given
    ''' company and benefit. It returns "" when no row matches or when any error occurs. The error
    ''' path sets "" and resumes at L0, so the recordset is closed on both paths.
    ''' </summary>
    Public Function CR_fGetCodPrestador(ByVal pEmp As String, ByVal pCodBenef As Object) As String
        '-- pega cod prestador se o benef tipo ''0'-plano default''
        Dim lsQuery As String = ""
        Dim rsPesq As ADODB.Recordset
        Dim loConn As ADODB.Connection
        Dim loCmd As ADODB.Command
        Dim lsCodBenef As String

        On Error GoTo L1

        lsQuery = "SELECT bnfCodPrestador FROM BENEFICIO "
        lsQuery = lsQuery & " WHERE bnfCodEmpresa = ?"
        lsQuery = lsQuery & " AND bnfCodbeneficio = ?"
        lsQuery = lsQuery & " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"

        loConn = CR77LibLogin.HSIS.BDConexao  'abre conexão e executa query
        lsCodBenef = pCodBenef & ""
        loCmd = New ADODB.Command
        loCmd.ActiveConnection = loConn
        loCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        loCmd.CommandText = lsQuery
        ' The ? markers are positional, so the company parameter must be appended before the
        ' benefit parameter. Each size is the text length plus one.
        loCmd.Parameters.Append(loCmd.CreateParameter("pEmp", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(pEmp) + 1, pEmp & ""))
        loCmd.Parameters.Append(loCmd.CreateParameter("pCodBenef", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(lsCodBenef) + 1, lsCodBenef))
        rsPesq = loCmd.Execute()
        If rsPesq.EOF Then
            CR_fGetCodPrestador = ""
        Else
            CR_fGetCodPrestador = rsPesq("bnfCodPrestador").Value
        End If

L0:
        If Not rsPesq Is Nothing Then
            rsPesq.Close()
        End If
        rsPesq = Nothing
        Exit Function
L1:
        CR_fGetCodPrestador = ""
        Resume L0

    End Function

    ''' <summary>
    ''' True from the editor saves the approval. False only shows a message, and the request stays
    ''' unchanged in the database.
    ''' </summary>
    Private Sub of77Benef_Selecao(ByVal bEfetiva As Boolean) Handles of77Benef.Selecao

        If bEfetiva Then
            Call Efetiva()
        Else
            VB6Methods.MsgBox6("Não efetivou a solicitação!", MsgBoxStyle.OkOnly, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Reloads the request from the grid's current row instead of reusing oSolic, so it relies on
    ''' the user not having moved to another row while the editor was open. It applies the same
    ''' status and type defaults as cmdEfetiva_Click, then saves with Edita.
    ''' </summary>
    Private Sub Efetiva()
        grGrid.Col = grGrid.Cols - 1
        oCadSolic.Carrega(CR77LibLogin.HSIS.CodEmpresa, CShort(grGrid.Text))
        If Not (oCadSolic.SolicBENEFs Is Nothing) Then
            oSolic = oCadSolic.Item(1)
            With oSolic
                .Status = 1 'Atualiza a Solicitação como Aprovada

                If .TipoBeneficiario = "" Then
                    If .NroDependente = 0 Then
                        .TipoBeneficiario = "1" 'titular
                    Else
                        .TipoBeneficiario = "2" 'dependente
                    End If
                End If
            End With
        End If
        oCadSolic.Edita(oSolic)
    End Sub

    ''' <summary>
    ''' Dispatches on the button key. Any error shows one message, and every path reaches [Finally],
    ''' which restores the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Select Case Button.Key
            Case "SAI" 'Fechar listagem e libera da memoria
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "EXCLUI"
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvGravacao, 0) Then Exit Sub
            ' Cancel returns to the list tab, disables the edit tab, clears state and reloads the
            ' grid, so any edits are dropped.
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("1222220")
                SSTab1.Tab = 0
                SSTab1.set_TabCaption(1, "...")           'Exibe descrição da tab
                SSTab1.set_TabEnabled(1, False)           'Desabilita tab de Inclusão
                fInclusao = False
                Call sLimpaTela()
                sCarregaGrade()
            ' Printing checks the print privilege and then only yields to pending UI events.
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvImpressao, 0) Then Exit Sub

                VB6Methods.DoEvents6()

        End Select
[Finally]:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call CR77Lib.CR_s77ExibeMsg(Err, "Operação")
        Resume [Finally]
        Resume
    End Sub

    ''' <summary>
    ''' Reloads oSolic by its own number and keeps the requester and approver codes. fLoading is set
    ''' during the load, and [Finally] resets it on both success and error.
    ''' </summary>
    Private Sub sCarregaObjeto()
        On Error GoTo TrataErro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        With oCadSolic
            Call .Carrega(CR77LibLogin.HSIS.CodEmpresa, CInt(oSolic.NroSolicitacao))
            If Not (.SolicBENEFs Is Nothing) Then
                oSolic = .Item(1)

                With oSolic
                    Dim lsOrigim As String
                    lsOrigim = .OrigemSolicitacao
                    '--- quem fez a solicitação ---
                    lCodPessoaRequisitante = .CodSolicitante
                    '--- quem aprovou a solicitação ---
                    lCodPessoaAprovador = .CodAprovador
                End With

            End If
        End With

[Finally]:
        fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call CR77Lib.CR_s77ExibeMsg(Err, "Busca Dados")
        Resume [Finally]
        Resume

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the current filter. Rows are first pre-sized to fill the visible
    ''' height and added one at a time when there are more requests. Blank pre-sized rows have an
    ''' empty key column, which grGrid_Click uses to disable approval.
    ''' </summary>
    Private Sub sCarregaGrade()
        Dim liLinha As Short
        On Error GoTo TrataErro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With grGrid
            .Rows = 1
            ' Setting Rows to 1 clears old data first. Height / 230 then sizes the empty rows; for
            ' example, a height of 4600 gives 20 rows: the header plus 19 blank rows.
            .Rows = .Height / 230

        End With
        Dim liCont As Short
        liCont = 0
        With oCadSolic

            .SelSituacao = cbSelSituacao.ListIndex

            ' A date that does not parse is sent as "", so a half-typed date does not filter; it
            ' is simply dropped.
            If VB6Methods.IsDate6(mskDataIni(0).FormattedText) Then
                .DataIni = mskDataIni(0).FormattedText
            Else
                .DataIni = ""
            End If

            If VB6Methods.IsDate6(mskDataFim(0).FormattedText) Then
                .DataFim = mskDataFim(0).FormattedText
            Else
                .DataFim = ""
            End If


            .Carrega(CR77LibLogin.HSIS.CodEmpresa, 0)
            For Each oSolic In .SolicBENEFs

                liCont = liCont + 1
                With grGrid
                    ' Grows the grid when the requests exceed the pre-sized rows. For example, the
                    ' 20th request on a 20-row grid raises Rows to 21.
                    If liCont > .Rows - 1 Then
                        .Rows = liCont + 1
                    End If
                    .Row = liCont
                    .Col = 0
                    .CellAlignment = 4

                    .Text = oSolic.NroSolicitacao

                    .Col = 1
                    .CellAlignment = 4

                    .Text = VB6Methods.Format6(oSolic.DataInclusao, "dd/mm/yyyy", 0, 0)

                    .Col = 2
                    .CellAlignment = 4
                    .Text = ""
                    If Not oSolic.CodPessoa = 0 Then
                        'busca matricula e nome do colaborador
                        Call CR77Lib.oModObj.CR_fGetNomePessoa(oSolic.CodPessoa)
                        If Trim(CR77Lib.oModObj.CR_retNomePessoa) <> "" Then
                            .Text = CR77Lib.oModObj.CR_retMatricula & "-" & CR77Lib.oModObj.CR_retNomePessoa
                        End If
                    End If

                    .Col = 3
                    .CellAlignment = 4

                    ' Status is used directly as a combo index, so it must be within 0 to 3.
                    .Text = cbSelSituacao.List(oSolic.Status)

                    .Col = 4
                    .CellAlignment = 4

                    ' Dependent number 0 means the holder. Any other number is shown with the
                    ' dependent's name.
                    If oSolic.NroDependente = 0 Then
                        .Text = oSolic.NroDependente & " - Titular"
                    Else
                        .Text = oSolic.NroDependente & " - " & CR77Lib.oModObj.CR_fGetNomeDependente(oSolic.CodPessoa, oSolic.NroDependente)
                    End If

                    .Col = 5
                    .CellAlignment = 4

                    .Text = oSolic.CodBeneficio & " - " & CR77Lib.oModObj.CR_fGetNomeBeneficio(CR77Lib.P_EmpBenef, 0, oSolic.CodBeneficio)

                    .Col = 6
                    .CellAlignment = 4

                    ' Origin 0 is shown as "RH", and every other value is shown as "Portal".
                    If oSolic.OrigemSolicitacao = 0 Then
                        .Text = "RH"
                    Else
                        .Text = "Portal"
                    End If

                    .Col = 7
                    .CellAlignment = 2

                    .Text = ""
                    If Not oSolic.CodAprovador = 0 Then
                        'busca matricula e nome do aprovador
                        Call CR77Lib.oModObj.CR_fGetNomePessoa(oSolic.CodAprovador)
                        If Trim(CR77Lib.oModObj.CR_retNomePessoa) <> "" Then
                            .Text = CR77Lib.oModObj.CR_retMatricula & "-" & CR77Lib.oModObj.CR_retNomePessoa
                        End If
                    End If

                    .Col = 8
                    .CellAlignment = 4

                    .Text = ""
                    If VB6Methods.IsDate6(oSolic.DataAprovacao) Then
                        .Text = VB6Methods.Format6(oSolic.DataAprovacao, "dd/mm/yyyy", 0, 0)
                    End If

                    .Col = 9
                    .CellAlignment = 4

                    ' Hidden row key. cmdEfetiva_Click, Efetiva and grGrid_Click read it back.
                    .Text = oSolic.NroSolicitacao & ""

                End With
                ' Yields to the UI after each row, because every row triggers several name
                ' lookups.
                VB6Methods.DoEvents6()
            Next

        End With

        If liCont > 0 Then
            SSTab1.Enabled = True
            ' oSolic here is the last request from the loop.
            If fModoExibe And Val(oSolic.NroSolicitacao) > 0 Then
                Call sCarregaObjeto()
                grGrid.Row = liLinha
                grGrid.Col = 0

                grGrid.ColSel = grGrid.Cols - 1

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotaoAlterar)

                fModoExibe = False
            Else
                CRTBAR1.CR_SetBarra("2222220")
            End If
        Else
            CRTBAR1.CR_SetBarra("2222220")
        End If

[Finally]:
        fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call CR77Lib.CR_s77ExibeMsg(Err, "Carga da Tela")
        Resume [Finally]
        Resume

    End Sub

    ''' <summary>
    ''' Resets only the approver code, with fLoading set during the reset.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error GoTo TrataErro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        lCodPessoaAprovador = 0
[Finally]:
        fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call CR77Lib.CR_s77ExibeMsg(Err, "Limpeza da Tela")
        Resume [Finally]
        Resume
    End Sub

#Region "Routins"

    ''' <summary>
    ''' Binds the loader to the login connection and configures the person selector. Exibe(False, 0)
    ''' runs last so that the first load uses the "Aberta" filter.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        'UPGRADE_WARNING: Não foi possível resolver a propriedade padrão do objeto Me. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Call CR77Lib.CR_s77SetLeftPos(Me, 0)

        CR77LibRelats.CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)

        SSTab1.Tab = 0

        With oCadSolic
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crTipoCadEmpresa
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crTipoPessoaFisica
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crTodosUltimaSituacao
            .PermiteSelecao = True
            .Candidato = False
        End With

        Call Exibe(False, 0)

    End Sub
    ''' <summary>
    ''' On Error Resume Next lets the unload finish even if any of these steps fails.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        'UPGRADE_WARNING: Não foi possível resolver a propriedade padrão do objeto Me. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Call CR77Lib.CR_s77SetLeftPos(Me, 1)
        oCadSolic = Nothing
        oSolic = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Highlights the clicked row and enables approval only for rows that have a key. Redraw is
    ''' turned off while every cell is repainted white, then the selected row is painted with the
    ''' highlight color.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click

        Dim cont, cont2 As Short
        Dim liRowSel As Integer

        ' RowSel is saved first, because setting Row in the loops below moves the selection.
        liRowSel = grGrid.RowSel

        ' Switches to the hidden key column so that Text holds the request number of the clicked
        ' row.
        grGrid.Col = grGrid.Cols - 1

        If grGrid.Text = "" Then
            cmdEfetiva.Enabled = False

            grGrid.Redraw = False
            grGrid.BackColor = Color.White
            For cont = 0 To grGrid.Rows - 1
                grGrid.Row = cont
                For cont2 = 0 To grGrid.Cols - 1
                    grGrid.Col = cont2
                    grGrid.CellBackColor = Color.White
                Next cont2
            Next cont
            grGrid.Row = liRowSel
            grGrid.Redraw = True
        Else
            cmdEfetiva.Enabled = True

            grGrid.Redraw = False
            grGrid.BackColor = Color.White
            For cont = 0 To grGrid.Rows - 1
                grGrid.Row = cont
                For cont2 = 0 To grGrid.Cols - 1
                    grGrid.Col = cont2
                    grGrid.CellBackColor = Color.White
                Next cont2
            Next cont

            grGrid.Row = liRowSel

            For cont2 = 0 To grGrid.Cols - 1
                grGrid.Col = cont2
                grGrid.CellBackColor = SystemColors.Highlight
            Next cont2

            grGrid.Redraw = True

        End If


    End Sub

    ''' <summary>
    ''' Removes the highlight from every cell and puts the current row back where it was.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick

        With grGrid
            .Col = .Cols - 1
        End With

        Dim cont, cont2 As Short
        Dim liRowSel As Integer

        grGrid.Redraw = False
        grGrid.BackColor = Color.White

        liRowSel = grGrid.RowSel

        For cont = 0 To grGrid.Rows - 1
            grGrid.Row = cont
            For cont2 = 0 To grGrid.Cols - 1
                grGrid.Col = cont2
                grGrid.CellBackColor = Color.White
            Next cont2
        Next cont

        grGrid.Row = liRowSel

        grGrid.Redraw = True

    End Sub
    ''' <summary>
    ''' The option and text handlers below all follow one rule: a user edit switches the toolbar
    ''' into save mode, while changes made during a load (fLoading True) do not.
    ''' </summary>
    Private Sub opOrigem_Click(ByRef Index As Short)

        '-- para climar o botao salva
        If fLoading = False Then
            CRTBAR1.CR_SetBarra("2221120")
        End If


    End Sub

    Private Sub opTipoAvisoPrevio_Click(ByRef Index As Short)

        '-- para climar o botao salva
        If fLoading = False Then
            CRTBAR1.CR_SetBarra("2221120")
        End If


    End Sub

    Private Sub opTipoSubstituicao_Click(ByRef Index As Short)

        '-- para climar o botao salva
        If fLoading = False Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub

    Private Sub grGrid_KeyUp(ByRef KeyCode As Short, ByRef Shift As Short) Handles grGrid.KeyUp

    End Sub

    ''' <summary>
    ''' Leaving tab index 1 presses the toolbar's exit button.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotaoSair)
        End If

    End Sub

    Private Sub txCausaResc_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txeDataAcaoAprovador_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txeDataInclusao_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txeDataInicioAviso_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txeDataBenef_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txeData_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txJustificativa1_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txMotSaida_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txObservacaoAprov1_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub
    Private Sub txObservacaoSolic1_Change()

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub

End Class
