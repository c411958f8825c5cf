' Edits or creates one historical benefit plan record, choosing the mode from the shared
' P_ModoOperacao value at load. Form_Load fills the fields from oPlano when editing, or blanks
' them when including, while lfLoading stops the change handlers from updating the toolbar. The
' unit is chosen through the PL1 pick list, whose Change event writes back the code and
' description. Saving checks the three text fields, copies them and the shared company, benefit
' and competence keys into oPlano, calls Salva with the mode, and reports success through
' P_CodRetorno and an audit entry.
Option Strict Off
Option Explicit On

Imports System 

Friend Class f77BenefPlanoHistEdita
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Business object used by both load and save; its key fields are set from the shared P_ values
    ''' before each MontaSet or Salva.
    ''' </summary>
    Private oPlano As New o77BenefHistPlano

    Private lfLoading As Boolean
	''' <summary>
	''' 0 when editing an existing plan and 1 when including one; passed straight to Salva and used
	''' to choose the audit verb.
	''' </summary>
	Private lfModoEdicao As Short

    ''' <summary>
    ''' Element 0 wraps opAdmLim_001 and element 1 wraps opAdmLim_000, so the selected index is what
    ''' gets stored as AnoMes.
    ''' </summary>
    Public opAdmLim As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opAdmLim = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAdmLim_001, opAdmLim_000})
        Me.ObjectIsInitializing = False
    End Sub
	
    ''' <summary>
    ''' The hourglass set here is reset by PL1_Change or PL1_TrapError once the pick list reports
    ''' back.
    ''' </summary>
    Private Sub cmdPlst_Click() Handles cmdPlst.Click
 
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.pl7Especial
        PL1.Titulo = "Unidades de Benefícios"
        PL1.Sql = "UNBENEF"
        PL1.Ativa()

	End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"
                ' Each failed check shows its message, focuses the offending control and jumps to
                ' Sai to restore the cursor without saving; the unit is focused through its picker
                ' button.
                If Trim(txCodPlano.Text) = "" Then
                    oErr.CR_Msg(476, vbInformation, "Crítica")
                    txCodPlano.SetFocus()
                    GoTo Sai
                End If
                If Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(14, vbInformation, "Crítica")
                    txDenom.SetFocus()
                    GoTo Sai
                End If

                If Trim(txUnidade.Text) = "" Then
                    oErr.CR_Msg(24, vbInformation, "Crítica")
                    cmdPlst.SetFocus()
                    GoTo Sai
                End If
                
                With oPlano

                    .CodEmpresa = P_EmpBenef
                    .CodBeneficio = P_besCodigo
                    .Competencia = P_besCompetencia

                    .CodPlano = txCodPlano.Text
                    .Denominacao = txDenom.Text
                    .Unidade = txUnidade.Text
                    ' Option 0 saves as 0 and the other as 1; Form_Load reverses this by indexing
                    ' opAdmLim with AnoMes, so a stored 1 selects element 1.
                    .AnoMes = IIf(opAdmLim(0).Value = True, 0, 1)

                    .Salva(lfModoEdicao)

                    ' Retorno 0 means the save worked; only then is it audited and P_CodRetorno
                    ' set True for the caller.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Planos Históricos de Benefício/" & IIf(lfModoEdicao = 1, "Inclui/", "Edita/") & "Cód.:" & P_besCodigo & "/Plano:" & txCodPlano.Text & "/Competência: " & P_besCompetEdita)
                        P_CodRetorno = True
                    Else
                        P_CodRetorno = False
                    End If
                    

                    ' Ao sair, queremos que fique "inativo"
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOT_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_INATIVO)
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOT_CANCELA)
                    Exit Sub

                End With

        End Select

Sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any runtime error in the handler is shown, then execution resumes at Sai so the cursor is
' restored.
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Sai
    End Sub

    Private Sub Form_Load() Handles Me.Load

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00022")
        lblUnidade.Caption = ""

        oPlano.BD = CR77LibLogin.HSIS.BDConexao

        ' Set before any field is filled so the Change handlers leave the toolbar alone during
        ' loading; cleared at the end.
        lfLoading = True

        P_CodRetorno = False
        If P_ModoOperacao = 0 Then
            lblTitulo.Caption = "Edita Plano de Benefício"
            lfModoEdicao = 0
            txCodPlano.Enabled = False
            txCodPlano.Text = P_plnCodigo

            With oPlano
                .CodEmpresa = P_EmpBenef
                .CodBeneficio = P_besCodigo
                .Competencia = P_besCompetencia
                .CodPlano = P_plnCodigo
                .TotalSet = False
                .MontaSet()

                ' If MontaSet fails, the fields stay blank and only the plan code from P_plnCodigo
                ' is shown.
                If .Retorno = 0 Then
                    txDenom.Text = .Denominacao
                    txUnidade.Text = .Unidade
                    ' The description is fetched from the same UNBENEF source the pick list uses.
                    lblUnidade.Caption = oModObj.CR_fGetDescrCarac("UNBENEF", txUnidade.Text)

                    opAdmLim(.AnoMes).Value = True
                End If
            End With

        Else
            lblTitulo.Caption = "Inclui Plano de Benefício"
            lfModoEdicao = 1
            txCodPlano.Enabled = True
            txCodPlano.Text = ""
            txDenom.Text = ""
            txUnidade.Text = ""
            opAdmLim(0).Value = True

        End If
        lfLoading = False

    End Sub

    ''' <summary>
    ''' While save is still active, answering yes cancels the close and runs save instead; answering
    ''' no lets the form close with P_CodRetorno False.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.TBBOT_SALVA) = True Then
            If oErr.CR_Msg(1, vbQuestion + vbYesNo, "Saída") = vbYes Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOT_SALVA)
            Else
                P_CodRetorno = False
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
 
    End Sub

    ''' <summary>
    ''' Like the text Change handlers, only changes made after loading switch the toolbar layout.
    ''' </summary>
    Private Sub opAdmLim_Click(ByRef Index As Short)
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' Status False means no choice was made, so the current unit is kept and only the cursor is
    ''' reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = True Then
            txUnidade.Text = PL1.Retorno1
            lblUnidade.Caption = PL1.Retorno2
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

	Private Sub txDenom_Change() Handles txDenom.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub

	Private Sub txUnidade_Change() Handles txUnidade.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub

End Class
