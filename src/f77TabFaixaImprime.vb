' Prints the value-range tables report from a toolbar. Rows are filtered to the logged-in company
' plus the shared company '000', and optionally to the table code currently shown on f77TabFaixas.
' Form_Load sets up the report object and chooses the print option; the toolbar's IMPRIME key then
' calls sImprime, which logs on, builds the filter and runs the report.
Partial Friend Class f77TabFaixaImprime
    Inherits Global.VBLibrary.VB6Form
    '77TabFaixaImprime
    '
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    '
    Private Sub sImprime()
        Dim erro As Short
        '
        On Error GoTo L1
        '
        Me.MousePointer = 11
        '
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        ' The first option prints every table of both companies; the second adds the table code
        ' typed on f77TabFaixas. Single quotes are doubled so a value containing an apostrophe
        ' stays inside the formula's string literal.
        If optOpc(0).Value Then
            Report1.SelectionFormula = "{BNF_TABELA_HEADER.bthCodEmpresa} in ['" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "', '000']"
        Else
            Report1.SelectionFormula = "{BNF_TABELA_HEADER.bthCodEmpresa} in ['" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "', '000']  and {BNF_TABELA_HEADER.bthCodTabela} = '" & Replace(f77TabFaixas.txCodTab.Text, "'", "''") & "'"
        End If
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)

        Report1.ReportFileName = CR_f76MontaNomeExterno("rbtbfx", False, 0)
        ' A False result carries the manager's own error code and message instead of raising, so
        ' it is shown here rather than through L1.
        If Report1.Action(1) = False Then
            erro = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
' Both success and the L1 handler end here, so the hourglass pointer (11) is always reset.
L0:
        '
        Me.MousePointer = 0
        '
        Exit Sub

L1:
        erro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As Global.VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '
        On Error GoTo L1
        '
        Select Case button.Key
            '
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        '
        Exit Sub
L1:
        Dim erro As Short
        erro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub
    '
    Private Sub Form_Load() Handles MyBase.Load
        '
        'Seta o id para o Help
        setaHelpContextID(Me)
        '
        'Centraliza form
        CR_s76CenterForm(Me)
        '
        'Atribui ao Form o icone
        Me.Icon = FMDI.Icon
        '
        'Dimensiona o objeto CrystalReports
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Tabelas de Faixas de Valores")
        '
        'Mostra ToolBar
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        '
        'Seta Toolbar
        CRTBAR1.CR_SetBarra("0000001")

        ' The single-table option needs a code and both dates on f77TabFaixas; if any is blank it
        ' is disabled and all tables are selected.
        If f77TabFaixas.txCodTab.Text = "" Or f77TabFaixas.txeDtIni.Text = "" Or f77TabFaixas.txedtFim.Text = "" Then
            optOpc(1).Value = False
            optOpc(1).Enabled = False
            optOpc(0).Value = True
        End If
    End Sub
    '
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
