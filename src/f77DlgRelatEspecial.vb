Imports VBLibrary.VBRUN

''' <summary>
''' Relatórios › Especiais (MDIBenef.mnuRelOpc_Click(2)): lists the module's reports that need no more
''' than the company and sends the chosen one to the report manager with the selection and company name
''' formula its own screen passes for all items. The reports whose screens fill a work table or pass
''' periods and options (rbrsfn/rbrsfo, rbclbe, rbbecl, rbhsbn, rbprbn, rrffbn) are printed from those
''' screens only.
''' </summary>
Friend Class f77DlgRelatEspecial
    Inherits VBLibrary.VB6Form

    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ' Report file code and selection formula of each lstRelat item, by ListIndex.
    Private vRelCodigo() As String
    Private vRelSelecao() As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub sAdiciona(ByVal pCodigo As String, ByVal pTitulo As String, ByVal pSelecao As String)
        lstRelat.AddItem(pTitulo & " (" & pCodigo & ")")
        ReDim Preserve vRelCodigo(lstRelat.NewIndex)
        ReDim Preserve vRelSelecao(lstRelat.NewIndex)
        vRelCodigo(lstRelat.NewIndex) = pCodigo
        vRelSelecao(lstRelat.NewIndex) = pSelecao
    End Sub

    Private Sub sImprime()
        On Error GoTo ErrorHandler

        If lstRelat.ListIndex < 0 Then
            CR77Lib.oErr.CR_Msg(380, 16, "Crítica")
            Exit Sub
        End If

        MousePointer = MousePointerConstants.vbHourglass

        CR77LibRelats.CR_s77SetRPreviewDim(Report1, lstRelat.Text)
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Report1.SelectionFormula = vRelSelecao(lstRelat.ListIndex)
        Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno(vRelCodigo(lstRelat.ListIndex), False, 0)

        If Not Report1.Action(1) Then
            CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

ExitHandler:
        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume ExitHandler
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Dim sEmp, sBenef As String

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        sEmp = "'" & CR77LibLogin.HSIS.CodEmpresa & "'"
        sBenef = "{BENEFICIO.bnfCodEmpresa} = '" & CR77Lib.P_EmpBenef & "'"
        lstRelat.Clear()
        sAdiciona("rbbees", "Cadastro de Benefícios", sBenef & " AND {PRESTADOR_BENEFICIO.prsCodEmpresa} = '" & CR77Lib.P_EmpPrest & "'")
        sAdiciona("rbbeesT", "Reajuste Anual dos Planos", sBenef & " AND {PRESTADOR_BENEFICIO.prsCodEmpresa} = '" & CR77Lib.P_EmpPrest & "'")
        sAdiciona("rbbncr", "Cargos por Benefícios", sBenef & " AND {BNF_BENEFICIO_CARGO.bcrCodEmpCargo} = '" & CR77Lib.P_EmpCargo & "'")
        sAdiciona("rbcrbn", "Benefícios por Cargo", sBenef & " AND {BNF_BENEFICIO_CARGO.bcrCodEmpCargo} = '" & CR77Lib.P_EmpCargo & "'")
        sAdiciona("rbtbfx", "Tabelas de Faixas de Valores", "{BNF_TABELA_HEADER.bthCodEmpresa} in [" & sEmp & ", '000']")
        lstRelat.ListIndex = 0
    End Sub
End Class
