' Shows a collaborator's scheduled benefit changes as a tree and lets the user add or delete them
' from a toolbar. sCarregaProgramacao walks the change records in oAltPrg and nests them by
' effective period, then by beneficiary (collaborator or dependent), then by operation, with
' benefit, plan and band leaves under each. Clicking a beneficiary node unpacks its Tag into the
' shared B_Beneficio fields. The delete button copies those fields back into oAltPrg, so a
' beneficiary must be selected before deleting. After a successful include or delete the tree is
' rebuilt.
Option Strict Off
Option Explicit On

Imports CRLib80
Imports CRCalUnv80
Imports VBLibrary
Imports VBLibrary.ADODB
Imports VBLibrary.Compatibility

Friend Class f77BenefProgramacao
	Inherits VBLibrary.VB6Form
	
    'Constantes Globais/Local da Tela
    '-------------------------------------------------------------
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Change-record object used both to list records (MontaSet/LeProximo) and to delete one
    ''' (JaExecutado/Exclui); Form_Load gives it its connection before the first load.
    ''' </summary>
    Private oAltPrg As New o76BenefAltProgramada
    ''' <summary>
    ''' Looks up benefit and plan names for the tree labels: GetNome with last argument 0 fills
    ''' NomeBeneficio, and with 1 fills NomePlano.
    ''' </summary>
    Private oOpcInd As New oBenefOpcPessoa

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
	
    ''' <summary>
    ''' Every path except SAI leaves through TrataSai, so the hourglass set below is restored even
    ''' when a privilege check fails or an error occurs.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim liResult As Short

        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' lsUsrPrivInd is loaded in Form_Load, so the privilege checks depend on the form
                ' having loaded first.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then
                    GoTo TrataSai
                End If

                ' The editor is modal, so the reload below runs only after it closes, and only if
                ' the shared B_apbAlterou flag is set.
                f77BenefProgramacaoEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Refresh()
                If B_BEN.B_apbAlterou Then
                    sCarregaProgramacao()
                End If
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then
                    GoTo TrataSai
                End If

                ' 6 is the Yes answer; any other answer deletes nothing.
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") = 6 Then
                    With oAltPrg
                        ' B_Beneficio holds whatever TVProg_NodeClick last parsed from a
                        ' beneficiary node's Tag, so the record deleted is the one for the last
                        ' clicked beneficiary.
                        .CompetVigencia = B_Beneficio.Compet
                        .CodPessoa = B_apbCodPessoa
                        .NroDependente = B_Beneficio.NroBeneficiario
                        .TipoRegistro = B_Beneficio.TipoRegistro
                        .CodBeneficio = B_Beneficio.CodBeneficio
                        .CodPlano = B_Beneficio.CodPlano
                        .NroFaixa = B_Beneficio.NroFaixa

                        ' JaExecutado results 1 and 2 show different error messages, and -1 means
                        ' the error was already shown; only other values go on to Exclui.
                        liResult = .JaExecutado
                        If liResult = 1 Then
                            liResult = CR77Lib.oErr.CR_ExibeErros(671, "", 16, "Exclusão", 1)
                        ElseIf liResult = 2 Then
                            liResult = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Exclusão", 1)
                        ElseIf liResult = -1 Then
                            '*** Erro Já Tratado
                        Else
                            .Exclui()
                            ' Retorno 0 counts as success; only then is the deletion audited and
                            ' the tree rebuilt.
                            If .Retorno = 0 Then
                                CR77Lib.oAudit.CR_Registra("Programação de Benefícios/" & _
                                                "Exclui" & _
                                                "/Matr.:" & B_apbMatricula & _
                                                " ,Depend.:" & CStr(B_Beneficio.NroBeneficiario) & _
                                                " ,Benef.:" & B_Beneficio.CodBeneficio)
                                sCarregaProgramacao()
                            End If
                        End If
                    End With
                End If
            Case "CANCELA"
                Call CRTBAR1.CR_SetBarra("10202")
        End Select
TrataSai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' The error is shown and execution resumes at TrataSai, which restores the pointer.
        liResult = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume TrataSai
	End Sub
	
    ''' <summary>
    ''' Privileges and database connections are set before sCarregaProgramacao, which needs
    ''' oAltPrg.BD to read records.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Width = 9510
        ' The form is 90% of the MDI client height.
        Me.Height = MDIBenef.ScaleHeight * 0.9
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        Call CRTBAR1.CR_SetBarra("10202")
        lsUsrPrivInd = B_Priv.ProgGbl

        With oAltPrg
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        oOpcInd.BD = CR77LibLogin.HSIS.BDConexao

        ' Divides the form width by 15: a width of 9510 gives a status bar width of 633.
        stBar.Width = Me.Width / 15 - 1
        With stBar
            .Panels(1).Text = B_apbMatricula
            .Panels(2).Text = B_apbNomeColab
        End With

        Call sCarregaProgramacao()
    End Sub

    Private Sub Form_Resize() Handles MyBase.Resize
        On Error Resume Next
        ' The width is forced back on every resize, so only the tree's height follows the form;
        ' the error trap stops a too-small form, where the computed height would be negative, from
        ' raising.
        Me.Width = 7710
        TVProg.Height = Me.ScaleHeight - (TVProg.Top + 120)
    End Sub

    ''' <summary>
    ''' Grouping only compares each record with the one before it, so records are expected in period
    ''' order and then dependent order. A period or dependent key that came up again later would
    ''' make Nodes.Add fail on the duplicate key and end the load through trata_erro.
    ''' </summary>
    Private Sub sCarregaProgramacao()
        'DECLARACOES
        Dim Node As VB6Node
        Dim StrVigcia As String = ""
        Dim strDepend As String = ""
        Dim strOpcao As String = ""
        Dim StrEvento As String = ""
        Dim sNome As String = ""
        Dim sNomeBenef As String = ""
        Dim sNomePlano As String = ""
        Dim sDesc As String = ""
        Dim sBenef As String = ""
        Dim sPlano As String = ""
        Dim sLotacao As String = ""
        Dim eNroFaixa As Short
        Dim liSeq As Short

        On Error GoTo trata_erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With TVProg
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .ImageList = MDIBenef.ImageList1
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            ' Later nodes are added with relationship 4 (tvwChild) under the key of their parent.
            Node = .Nodes.Add(Nothing, 2, "Root", "Alterações Programadas", 0, 0) : Node.Image = 9
            Node.Expanded = True
        End With

        With oAltPrg
            .CodPessoa = B_apbCodPessoa
            .NroDependente = B_apbNroBeneficiario
            ' The set is opened after the person and dependent are set. The loop runs while
            ' Retorno stays 0, and LeProximo advances it.
            .TotalSet = True
            .MontaSet(0, 0)
            ' The -1 start means the first record always creates a beneficiary node. It is reset
            ' at each new period so the same beneficiary appears again under every period.
            Dim liDepAux As Integer = -1

            Dim ulCompetAtual As Long = 0

            While .Retorno = 0
                'Beneficio por Vigencia
                If ulCompetAtual <> .CompetVigencia Then
                    ulCompetAtual = .CompetVigencia
                    ' The pattern puts the last two digits after a slash: 12345 is shown as
                    ' "123/45".
                    Node = TVProg.Nodes.Add("Root", 4, "VIG" & CStr(ulCompetAtual), "Vigência: " & VBLibrary.VB6Methods.Format6(ulCompetAtual, "###0\/0#", 0, 0), 0, 0) : Node.Expanded = True : Node.Image = 3
                    StrVigcia = "VIG" & CStr(ulCompetAtual)
                    liDepAux = -1
                End If

                'dependente / por vigencia 
                If liDepAux <> .NroDependente Then
                    ' The key joins the period and dependent number: period 12345 with dependent 1
                    ' gives "D123451".
                    strDepend = "D" & CStr(ulCompetAtual) & CStr(.NroDependente)
                    If .NroDependente = 0 Then
                        'colaborador 
                        StrEvento = CR77Lib.oModObj.CR_fGetTipoBeneficiario(B_apbCodPessoa)
                        Node = TVProg.Nodes.Add(StrVigcia, 4, strDepend, _
                                                StrEvento & " - " & "Colaborador", 0, 0)
                    Else
                        'dependente
                        StrEvento = CR77Lib.oModObj.CR_fGetTipoBenefDepend(B_apbCodPessoa, .NroDependente)
                        sNome = CR77Lib.oModObj.CR_fGetNomeDependente(B_apbCodPessoa, .NroDependente)
                        Node = TVProg.Nodes.Add(StrVigcia, 4, strDepend, _
                                                StrEvento & " - " & "Dep " & CStr(.NroDependente) & " - " & sNome, 0, 0)
                    End If

                    ' Six values are packed with "@" from the first record of this beneficiary in
                    ' this period; TVProg_NodeClick splits them back in this same order.
                    Node.Tag = CStr(ulCompetAtual) & "@" & CStr(.NroDependente) & "@" & _
                    CStr(.TipoRegistro) & "@" & .CodBeneficio & "@" & _
                    .CodPlano & "@" & CStr(.NroFaixa)
                    Node.Expanded = True
                    Node.Image = 6
                    liDepAux = .NroDependente
                    ' liSeq is incremented before use, so the first operation under a beneficiary
                    ' gets sequence 2.
                    liSeq = 1
                End If

                'Operação/Codigo
                If .Operacao = 0 Then
                    sDesc = "Altera "
                ElseIf .Operacao = 1 Then
                    sDesc = "Inclui "
                Else
                    sDesc = "Exclui "
                End If

                liSeq = liSeq + 1
                ' Period 12345, operation 1, dependent 0 and sequence 2 give the key "OP12345102".
                strOpcao = "OP" & _
                            CStr(ulCompetAtual) & _
                            CStr(.Operacao) & CStr(.NroDependente) & _
                            CStr(liSeq)

                Node = TVProg.Nodes.Add(strDepend, _
                             4, _
                             strOpcao, _
                             sDesc, 0, 0)
                Node.Expanded = True
                ' Executado = 1 picks image 14; every other value picks image 13.
                If .Executado = 1 Then
                    Node.Image = 14
                Else
                    Node.Image = 13
                End If

                'beneficio e plano
                If .TipoRegistro = 0 And .Operacao = 0 Then
                    oOpcInd.GetNome(CR77Lib.P_EmpBenef, .CodBenefProp, "", 0)
                    sBenef = .CodBenefProp
                    sNomeBenef = oOpcInd.NomeBeneficio
                    oOpcInd.GetNome(CR77Lib.P_EmpBenef, .CodBenefProp, .CodPlanoProp, 1)
                    sPlano = .CodPlanoProp
                    sNomePlano = oOpcInd.NomePlano
                    eNroFaixa = .NroFaixaProp
                Else
                    oOpcInd.GetNome(CR77Lib.P_EmpBenef, .CodBeneficio, "", 0)
                    sBenef = .CodBeneficio
                    sNomeBenef = oOpcInd.NomeBeneficio
                    oOpcInd.GetNome(CR77Lib.P_EmpBenef, .CodBeneficio, .CodPlano, 1)
                    sPlano = .CodPlano
                    sNomePlano = oOpcInd.NomePlano
                    eNroFaixa = .NroFaixa
                End If
                ' Plan and band keys extend this prefix, so the sibling leaves under one operation
                ' get distinct keys.
                sLotacao = "B" & CStr(ulCompetAtual) & strOpcao & sBenef
                Node = TVProg.Nodes.Add(strOpcao, 4, sLotacao, "Benefício: " & sBenef & "-" & sNomeBenef, 0, 0)
                Node.Expanded = True
                Node.Image = 13
                Node = TVProg.Nodes.Add(strOpcao, 4, sLotacao & sPlano, "Plano: " & sPlano & " - " & sNomePlano, 0, 0)
                Node.Expanded = True
                Node.Image = 13

                'faixa
                If .Enquadramento = 0 Then
                    Node = TVProg.Nodes.Add(strOpcao, 4, sLotacao & sPlano & CStr(eNroFaixa), "Faixa: " & "Automático", 0, 0)
                Else
                    Node = TVProg.Nodes.Add(strOpcao, 4, sLotacao & sPlano & CStr(eNroFaixa), "Faixa: " & B_fGetStringFaixaVlr(sBenef, sPlano, StrEvento, eNroFaixa), 0, 0)
                End If
                Node.Image = 13
                Node.Expanded = True

                .LeProximo()
                ' DoEvents runs once per record, so the form keeps repainting while a long list
                ' loads.
                VBLibrary.VB6Methods.DoEvents6()
            End While
        End With
        ' On an error this reset is skipped, because the handler resumes at trata_fim.
        Call CRTBAR1.CR_SetBarra("10202")
trata_fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


        Exit Sub

trata_erro:
        ' The error is reported and the pointer restored; the nodes added before the failure stay
        ' in the tree.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Programação")
        Resume trata_fim
        Resume
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next
        oAltPrg = Nothing
        oOpcInd = Nothing
    End Sub

    ''' <summary>
    ''' The handler parses only beneficiary nodes, the only keys that start with "D". The root has
    ''' no parent and returns early.
    ''' </summary>
    Private Sub TVProg_NodeClick(ByVal Node As VB6Node) Handles TVProg.NodeClick
        Dim iPosIni As Short    'posição inicial
        Dim iPosFim As Short    'posição final

        ' With Resume Next, a Tag that fails to convert leaves that B_Beneficio field unchanged,
        ' and the remaining steps still run.
        On Error Resume Next

        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
        If Node.Parent Is Nothing Then
            Exit Sub
        End If
        If Strings.Left(Node.Key, 1) = "D" Then
            ' For the Tag "12345@1@0@ABC@P1@3" the first "@" is at position 6, so Compet = 12345.
            ' The next "@" is at 8, so NroBeneficiario = 1. The later fields follow in the same
            ' way: TipoRegistro 0, CodBeneficio "ABC", CodPlano "P1" and NroFaixa 3.
            iPosIni = InStr(CStr(Node.Tag), "@")
            B_Beneficio.Compet = CInt(Strings.Left(CStr(Node.Tag), iPosIni - 1))
            iPosFim = InStr(iPosIni + 1, CStr(Node.Tag), "@")
            B_Beneficio.NroBeneficiario = CShort(Mid(CStr(Node.Tag), iPosIni + 1, iPosFim - (iPosIni + 1)))
            iPosIni = iPosFim

            iPosFim = InStr(iPosIni + 1, CStr(Node.Tag), "@")
            B_Beneficio.TipoRegistro = CShort(Mid(CStr(Node.Tag), iPosIni + 1, iPosFim - (iPosIni + 1)))

            iPosIni = iPosFim
            iPosFim = InStr(iPosIni + 1, CStr(Node.Tag), "@")
            B_Beneficio.CodBeneficio = Mid(CStr(Node.Tag), iPosIni + 1, iPosFim - (iPosIni + 1))

            iPosIni = iPosFim
            iPosFim = InStr(iPosIni + 1, CStr(Node.Tag), "@")
            B_Beneficio.CodPlano = Mid(CStr(Node.Tag), iPosIni + 1, iPosFim - (iPosIni + 1))

            ' The band is everything after the fifth "@", so it needs no closing delimiter.
            B_Beneficio.NroFaixa = CShort(Mid(CStr(Node.Tag), iPosFim + 1))

            ' The toolbar changes to the "10101" layout only after a beneficiary node has been
            ' parsed.
            CRTBAR1.CR_SetBarra("10101")
        End If
    End Sub
End Class
