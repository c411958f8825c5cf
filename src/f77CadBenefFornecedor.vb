' Lists and maintains the links between one benefit, a competence month and a supplier, for the
' benefit company P_EmpBenef. The caller sets CodBeneficio and NomeBeneficio, then calls Exibe,
' which builds the grid and fills it through sCarregaGrade. Clicking a grid row stores that row's
' key in lCompet and sFornecedor and loads the record into the text boxes through sCarregaObjeto.
' The toolbar buttons then include, save or delete through oCadBFn and write an audit entry;
' CANCELA clears that state and reloads the grid. While fLoading is True, the Change handlers
' leave the toolbar alone, so only typing by the user moves it into edit state.
Option Strict Off
Option Explicit On

Imports CRPLst80
Imports CRLib80
Imports CRLib80.CRBiblioteca
Imports AdmBen.CR77Lib
Imports AdmBen.CR77LibView
Imports ADODB
Imports CRToolBar80.CRTBAR
Imports CRSegMgr80.CRSegMgr
Imports VBLibrary

Friend Class f77CadBenefFornecedor
    Inherits VB6Form

    Public Event Selecao(ByVal oBFn As o77BenefFornecedor)

    ''' <summary>
    ''' oCadBFn loads records and holds them; it also performs Inclui, Edita and Exclui. Form_Load
    ''' gives it the database class and connection, and that must happen before any Carrega call.
    ''' </summary>
    Private oCadBFn As New o77CadBenefFornecedor
    ''' <summary>
    ''' oBFn is the current record passed to the save and delete calls. The For Each loop in
    ''' sCarregaGrade also uses it as its loop variable, so after the grid loads it holds the last
    ''' listed item.
    ''' </summary>
    Private oBFn As New o77BenefFornecedor

    ''' <summary>
    ''' Holds the privilege string read in Form_Load; every CR_f76ChecaUsrPriv check in the toolbar
    ''' handler uses it.
    ''' </summary>
    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' Set to True while code fills controls, so the Change handlers at the end of the class do not
    ''' switch the toolbar into edit state.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' Decides whether SALVA calls Inclui or Edita. INCLUI sets it and CANCELA clears it.
    ''' </summary>
    Dim fInclusao As Boolean
    Dim fModoExibe As Boolean
    Private mCodBeneficio As String = ""
    Private mNomeBeneficio As String = ""
    ''' <summary>
    ''' Competence of the selected grid row as an integer; 0 means no row is selected, and EXCLUI
    ''' refuses to run in that case.
    ''' </summary>
    Private lCompet As Integer
    ''' <summary>
    ''' Supplier code of the selected grid row; it is cleared together with lCompet.
    ''' </summary>
    Private sFornecedor As String = ""

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_000, cmdPlst_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Must be set before Exibe, because Exibe copies it into txCodBeneficio and sCarregaGrade
    ''' filters by it.
    ''' </summary>
    WriteOnly Property CodBeneficio() As String
        Set(ByVal Value As String)
            mCodBeneficio = Value
        End Set
    End Property

    WriteOnly Property NomeBeneficio() As String
        Set(ByVal Value As String)
            mNomeBeneficio = Value
        End Set
    End Property

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_PermiteSelecao = ModoSelecao
        ' Sets the idle toolbar state; CANCELA and a click on an empty grid row restore the same
        ' string.
        Call Me.CRTBAR1.CR_SetBarra("1222200")
        ' Exibe itself does not reset this flag; sCarregaGrade sets it to False again when it
        ' finishes.
        fLoading = True
        txCodBeneficio.Text = mCodBeneficio
        lblBeneficio.Caption = mNomeBeneficio

        fModoExibe = ModoSelecao
        ' Inicializa estrutura do grid
        With Me.grGrid
            .Cols = 3
            .Row = 0
            .Col = 0
            .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter)
            .set_ColWidth(0, 1100)
            .Text = "Competência"
            .Col = 1
            .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(1, 1000)
            .Text = "Fornecedor"
            .Col = 2
            ' The last column gets whatever width remains: the grid width minus the 1100 + 1000
            ' used by the first two columns.
            .set_ColWidth(2, CInt(.Width - 2100))
            .Text = "Denominação"

        End With
        ' Carrega Objetos
        Call sCarregaGrade()
        Show(0, Nothing)
    End Sub

    ''' <summary>
    ''' Index 0 opens a picklist of benefits and index 1 a picklist of suppliers. The choice comes
    ''' back through PL1_Change with the same index, which also restores the mouse pointer set here.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        Dim sSqlFrase As String = ""
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = crEnumTipoPickList.crSql
        PL1.Indice = Index

        Select Case Index

            Case 0
                With PL1
                    .Titulo = "Benefícios"
                    .Campo1 = "bnfCodBeneficio"
                    .Campo2 = "bnfDenominacao"
                    sSqlFrase = "BENEFICIO WHERE bnfCodEmpresa='" & P_EmpBenef & "'"
                    ' Lists only benefits whose bnfHabilitado flag is 0 or null.
                    sSqlFrase = sSqlFrase & " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
                    .Sql = sSqlFrase
                    .SqlOrdCod = "bnfCodbeneficio ASC"
                    .SqlOrdAlfa = "bnfDenominacao ASC"
                End With
            Case 1
                With PL1
                    .Tipo = crEnumTipoPickList.crSql
                    .Titulo = "Prestadores de Benefícios"
                    .Campo1 = "prsCodPrestador"
                    .Campo2 = "prsRazaoSocial"
                    .Sql = "PRESTADOR_BENEFICIO WHERE prsCodEmpresa='" & P_EmpPrest & "'"
                    .SqlOrdCod = "ORDER BY prsCodPrestador ASC"
                    .SqlOrdAlfa = "ORDER BY prsRazaoSocial ASC"
                End With
        End Select
        PL1.Ativa()
    End Sub
    ''' <summary>
    ''' Any runtime error jumps to Trata_Erro, which shows the message and resumes at Sai, so the
    ''' mouse pointer is always restored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI"

                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, 2, 0) Then
                    Exit Sub
                End If

                Call sLimpaTela()

                Me.fInclusao = True
                Call Me.CRTBAR1.CR_SetBarra("2222100")
                Me.SSTab1.Enabled = True
                Me.SSTab1.Tab = 1
                Me.SSTab1.set_TabEnabled(1, True)
                Me.SSTab1.set_TabCaption(1, "Inclusão")
                Me.txDataCompet.SetFocus()

            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExc, 0) Then
                    Exit Sub
                End If

                ' Without a selected row there is no key to delete, so an error is shown instead.
                If Me.lCompet = 0 Then
                    Call oErr.CR_ExibeErros(380, "", 16, "Critica", 1)
                    Exit Sub
                End If

                ' Declining the confirmation triggers toolbar button 7, the same button clicked
                ' after a successful delete or save.
                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    CRTBAR1.CR_ClicaBotao(7)
                    Exit Select
                End If

                ' The delete key comes from the selected row (lCompet, sFornecedor) and
                ' mCodBeneficio, not from the edit boxes.
                Me.oBFn.CodEmpresa = P_EmpBenef
                Me.oBFn.CodBeneficio = Me.mCodBeneficio
                Me.oBFn.CodFornecedor = Me.sFornecedor
                Me.oBFn.DataCompet = Me.lCompet

                Me.oCadBFn.Exclui(Me.oBFn)
                oAudit.CR_Registra("BenefícioXFornecedor/Exclui/Código: " & Me.mCodBeneficio & " Compet:" & Me.lCompet & " Fornecedor:" & Me.sFornecedor)

                Call Me.CRTBAR1.CR_ClicaBotao(7)

            Case "SALVA"

                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, 2, 0) Then
                    Exit Sub
                End If

                If Me.txCodBeneficio.Text = "" Then
                    Call oErr.CR_ExibeErros(475, "", 16, "Critica", 1)
                    Me.txCodBeneficio.SetFocus()
                    Exit Sub
                End If

                ' Verifica Competência
                If oLib.CR_fValidaCompetencia(Me.txDataCompet.Text) <> crEnumValCompetencia.NoError Then

                    Call oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
                    Me.txDataCompet.SetFocus()
                    Exit Sub
                End If

                ' Verifica Fornecedor
                If Me.txCodFornecedor.Text = "" Then
                    MsgBox6("Informe o Fornecedor do Benefício", MsgBoxStyle.Critical, "Critica")
                    Me.txCodFornecedor.SetFocus()
                    Exit Sub
                End If

                ' Seta variáveis com valores da tela
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With Me.oBFn

                    .CodEmpresa = P_EmpBenef
                    .CodBeneficio = Me.txCodBeneficio.Text
                    .DataCompet = CInt(GetTextBoxValue(Me.txDataCompet))
                    .CodFornecedor = Me.txCodFornecedor.Text

                End With

                ' Verifica se está iniciando uma operação de inclusão ou edição
                If Me.fInclusao Then
                    Call oCadBFn.Inclui(Me.oBFn)
                Else
                    Call oCadBFn.Edita(Me.oBFn)
                End If

                oAudit.CR_Registra("Cad. Beneficio Fornecedor/Inclui/" & "Código: " & Me.txCodBeneficio.Text & " Compet:" & Me.txDataCompet.Text & " Fornecedor:" & Me.txCodFornecedor.Text)

                Me.CRTBAR1.CR_ClicaBotao(7)

            ' Returns to the list tab, disables the edit tab, clears the fields, reloads the grid
            ' and clears the row selection.
            Case "CANCELA"
                Me.CRTBAR1.CR_SetBarra("1222200")
                Me.SSTab1.Tab = 0
                Me.SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                Me.fInclusao = False
                Call sLimpaTela()
                Call sCarregaGrade()

                lCompet = 0
                sFornecedor = ""

                DoEvents6()

            Case Else

        End Select

Sai:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR_s77ExibeMsg(Err(), "Operação")
        Resume Sai
    End Sub

    ''' <summary>
    ''' Reads one record by company, benefit, lCompet and sFornecedor (last argument 1), takes the
    ''' first item oCadBFn(1) and shows its fields. A null collection leaves the boxes unchanged.
    ''' </summary>
    Private Sub sCarregaObjeto()
        On Error GoTo Trata_Erro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.fLoading = True

        With Me.oCadBFn

            .Carrega(P_EmpBenef, Me.mCodBeneficio, Me.lCompet, Me.sFornecedor, 1)

            If Not .BenefFornecedores Is Nothing Then
                Me.oBFn = Me.oCadBFn(1)

                With Me.oBFn
                    Me.txCodBeneficio.Text = .CodBeneficio
                    ' The integer competence, for example 202305, fills the "####/##" mask set in
                    ' sLimpaTela.
                    Me.txDataCompet.Text = CStr(.DataCompet)
                    Me.txCodFornecedor.Text = .CodFornecedor
                End With
            End If

        End With

Sai:
        Me.fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR_s77ExibeMsg(Err(), "Busca Dados")
        Resume Sai
    End Sub
    ''' <summary>
    ''' Clears the grid to its header row, preallocates rows, then adds every record of the current
    ''' benefit. Carrega is called with competence 0, supplier "0" and mode 0.
    ''' </summary>
    Private Sub sCarregaGrade()
        On Error GoTo Trata_Erro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.fLoading = True

        Me.grGrid.Rows = 1
        ' Preallocates rows so the grid looks full; for example, a height of 2300 gives 10 rows,
        ' which is the header plus 9 empty rows.
        Me.grGrid.Rows = Me.grGrid.Height / 230
        Dim I As Short = 0

        With Me.oCadBFn
            .Carrega(P_EmpBenef, mCodBeneficio, 0, CStr(0), 0)

            For Each oBFn In .BenefFornecedores
                I = I + 1
                With Me.grGrid
                    ' Grows the grid when the records outnumber the preallocated rows; in the
                    ' example above, the 10th record sets Rows to 11.
                    If I > (.Rows - 1) Then
                        .Rows = I + 1
                    End If
                    .Row = I
                    .Col = 0
                    ' Shows the integer competence as year/month, so 202305 becomes "2023/05".
                    .Text = Format6(oBFn.DataCompet, "####/##", 0, 0)
                    .Col = 1
                    .Text = oBFn.CodFornecedor
                    .Col = 2
                    ' The supplier name is looked up once per row, using the supplier company
                    ' P_EmpPrest.
                    .Text = oModObj.CR_fGetNomeFornecedor(P_EmpPrest, oBFn.CodFornecedor)
                End With
                DoEvents6()
            Next
        End With

Sai:
        Me.fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR_s77ExibeMsg(Err(), "Carga da Tela")
        Resume Sai
    End Sub
    ''' <summary>
    ''' Clears the competence and supplier fields but keeps txCodBeneficio, so a new record stays on
    ''' the same benefit.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error GoTo Trata_Erro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.fLoading = True
        ' The mask is removed before blanking the text and then put back, so the empty value is
        ' accepted.
        Me.txDataCompet.Mask = ""
        Me.txDataCompet.Text = ""
        Me.txDataCompet.Mask = "####\/##"
        txCodFornecedor.Text = ""
        lblFornecedor.Caption = ""
Sai:
        Me.fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR_s77ExibeMsg(Err(), "Limpeza da Tela")
        Resume Sai
    End Sub
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Call CR_s76CenterForm(Me)

        ' Verificação do nível de permissão de acesso do Usuário logado para cada item do Sistema
        Me.sUsrPrivInd = B_BEN.B_Priv.PlanBenef

        ' The edit tab stays disabled until INCLUI enables it.
        Me.SSTab1.Tab = 0
        Me.SSTab1.set_TabCaption(1, "...")
        Me.SSTab1.set_TabEnabled(1, False)

        lblBeneficio.Caption = ""
        lblFornecedor.Caption = ""

        With Me.oCadBFn
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With
    End Sub

    ''' <summary>
    ''' Errors are ignored so that releasing the objects cannot block the unload.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Call CR_s77SetLeftPos(Me, 1)
        Me.oCadBFn = Nothing
        Me.oBFn = Nothing

    End Sub


    ''' <summary>
    ''' Reads column 0 of the current row. Preallocated rows are blank there, so a blank cell clears
    ''' the selection instead of loading a record.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        With Me.grGrid
            .Col = 0

            ' Verifica se clicou em grid não populado (vazio)
            If .Text = "" Then
                Me.lCompet = 0
                Me.sFornecedor = ""
                With Me.CRTBAR1
                    Call .CR_SetBarra("1222200")
                End With
            Else
                ' Converts the displayed competence back to the integer form that Carrega and
                ' Exclui use as a key.
                Me.lCompet = CInt(Format6(.get_TextMatrix(grGrid.RowSel, 0), "YYYYMM", 0, 0))
                Me.sFornecedor = .get_TextMatrix(grGrid.RowSel, 1)
                Call sCarregaObjeto()

                With Me.CRTBAR1
                    Call .CR_SetBarra("2212100")
                End With
                ' Extends the selection to the last column, so the whole row is highlighted.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' When Status is False, the field for that picklist is cleared; otherwise its code and name
    ''' are taken from Retorno1 and Retorno2.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not Status Then

            Select Case Indice
                Case 0
                    Me.txCodBeneficio.Text = ""
                    Me.lblBeneficio.Caption = ""
                Case 1
                    Me.txCodFornecedor.Text = ""
                    Me.lblFornecedor.Caption = ""
            End Select

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0
                Me.txCodBeneficio.Text = CStr(PL1.Retorno1)
                Me.lblBeneficio.Caption = CStr(PL1.Retorno2)
            Case 1
                Me.txCodFornecedor.Text = CStr(PL1.Retorno1)
                Me.lblFornecedor.Caption = CStr(PL1.Retorno2)
        End Select

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Shows the picklist error and restores the pointer left as an hourglass by cmdPlst_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Leaving the edit tab triggers toolbar button 7, the same button clicked after a save or
    ''' delete.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If PreviousTab = 1 Then
            Me.CRTBAR1.CR_ClicaBotao(7)
        End If
    End Sub

    Private Sub txDenominacao_Change()
        If Not Me.fLoading Then
            Call Me.CRTBAR1.CR_SetBarra("2221100")
        End If
    End Sub
    ''' <summary>
    ''' Only user typing (fLoading False) switches the toolbar to edit state; loads done by the code
    ''' leave it as it is.
    ''' </summary>
    Private Sub txCodFornecedor_Change() Handles txCodFornecedor.Change
        If Not Me.fLoading Then
            Call Me.CRTBAR1.CR_SetBarra("2221100")
        End If
    End Sub
    Private Sub txDataCompet_Change() Handles txDataCompet.Change
        If Not Me.fLoading Then
            Call Me.CRTBAR1.CR_SetBarra("2221100")
        End If
    End Sub
End Class
