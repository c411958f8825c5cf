' Screen for a benefit decomposition process. On load it points oFFDet at the login session's
' connection, starts the CRMATR1 registration selector, fills the lists through pCarregaListFilial
' and raises the shared CR77Lib.I_ProcGeracaoAtivo counter, which Form_Unload lowers again after
' closing both recordsets. Picking a person in CRMATR1 locks list 0 and stores that person's code
' in vCodBenefPessoa. The period options switch between a year field and two competence fields.
' The year field's LostFocus sets dtInicio and DtFinal to the first and last day of that year.
Option Strict Off
Option Explicit On
Imports ADODB

Partial Friend Class f77DecompBenefESocial
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Index chooses which lstDados list to act on, and False clears every entry in it.
    ''' </summary>
    Private Sub cmdTodDes_Click(ByRef Index As Short)
        sMarcaDesmarcaTodos(lstDados.Item(Index), False)

    End Sub
    ''' <summary>
    ''' Same as cmdTodDes_Click, but True selects every entry in the chosen list.
    ''' </summary>
    Private Sub cmdTodSel_Click(ByRef Index As Short)
        sMarcaDesmarcaTodos(lstDados.Item(Index), True)

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo lbErro

        ' Only the "SAI" key is acted on; closing the form runs Form_Unload, and any other key
        ' does nothing.
        Select Case button.Key
            Case "SAI"
                Call VBLibrary.VB6Methods.Unload6(Me)
        End Select
        Exit Sub
lbErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 200
        Me.Left = 900

        ' --> CR_MostraTitulo
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0000000")
        sCodEmp = CR77LibLogin.HSIS.CodEmpresa

        ' The data object gets its connection, database class and custom ID before anything reads
        ' data through it.
        With oFFDet
            ' Objeto padrão - Controle dos Dados de Acesso
            .BD = CR77LibLogin.HSIS.BDConexao

            .TipoBanco = CR77LibLogin.HSIS.BDClasse
            .CustomID = CR77LibLogin.HSIS.CustomID
        End With

        Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
        Call pCarregaListFilial()
        ' Option 0, the year-based period, starts selected.
        opSelPeriodo.Item(0).Value = True

        ' --> Auditoria
        oAudit.CR_Registra("Decomposição Benefícios")

        ' Must stay paired with the decrement in Form_Unload so the shared counter returns to its
        ' earlier value.
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
    End Sub
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Call oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        ' Errors are ignored so a control failure cannot interrupt the toggling. DoEvents lets
        ' pending UI messages run first.
        On Error Resume Next
        VBLibrary.VB6Methods.DoEvents6()
        ' True means a person was chosen, so list 0 is emptied and locked. False reopens it and
        ' resets the code to 0.
        If Status Then
            sMarcaDesmarcaTodos(lstDados.Item(0), False)
            lstDados.Item(0).Enabled = False
            cmdTodDes.Item(0).Enabled = False
            cmdTodSel.Item(0).Enabled = False
            vCodBenefPessoa = CRMATR1.CR_oCodPessoa
        Else
            lstDados.Item(0).Enabled = True
            cmdTodDes.Item(0).Enabled = True
            cmdTodSel.Item(0).Enabled = True
            vCodBenefPessoa = 0
        End If
    End Sub
    Public Sub sMarcaDesmarcaTodos(ByRef pList As VBLibrary.VB6ListBox, ByRef pSel As Boolean)
        Dim iCont As Short

        ' Hiding the list avoids a redraw for each item. The cursor returns to the first entry
        ' only when the list is not empty.
        pList.Visible = False
        For iCont = 0 To pList.ListCount - 1
            pList.Selected(iCont) = pSel
        Next
        pList.Visible = True
        If (pList.ListCount > 0) Then
            pList.ListIndex = 0
        End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        ' Errors are ignored so the counter is still decremented even if a recordset is already
        ' closed or Nothing.
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        dsethea.Close()
        dsethea = Nothing
        dsetdet.Close()
        dsetdet = Nothing
        Sql = ""
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
    End Sub
    Private Sub opFormaDecomposicao_Click(ByRef Index As Short)
        ' Only option 2 enables chkExistBenef. Any other choice also unchecks it, so it cannot
        ' stay set while disabled.
        If Index = 2 Then
            chkExistBenef.Enabled = True
        Else
            chkExistBenef.Value = False
            chkExistBenef.Enabled = False
        End If
    End Sub
    Private Sub opSelPeriodo_Click(ByRef Index As Short)
        ' Index 0 is year mode and clears and disables both competence fields. Any other index
        ' enables them and clears and disables the year field.
        Select Case Index
            Case 0
                Me.txeCompet(0).Mask = ""
                Me.txeCompet(0).Text = ""
                Me.txeCompet(0).Enabled = False

                Me.txeCompet(1).Mask = ""
                Me.txeCompet(1).Text = ""
                Me.txeCompet(1).Enabled = False
                Me.txeAnoRef.Enabled = True
            Case Else
                Me.txeCompet(0).Enabled = True
                Me.txeCompet(1).Enabled = True
                Me.txeAnoRef.Mask = ""
                Me.txeAnoRef.Text = ""
                Me.txeAnoRef.Enabled = False
        End Select
    End Sub
    Private Sub optFolhaCorrente_Click() Handles optFolhaCorrente.Click
        ' Label 1 belongs to the Folha options and label 0 to the Proc options. The "current"
        ' choice shows the description returned for P_EmpBenef and P_besCodigo.
        If Me.optFolhaCorrente.Value Then
            lblBenef1(1).Caption = fGetDescBenef(P_EmpBenef, P_besCodigo)
        Else
            lblBenef1(1).Caption = ""
        End If
    End Sub
    Private Sub optFolhaTodos_Click() Handles optFolhaTodos.Click
        If Me.optFolhaTodos.Value = True Then
            lblBenef1(1).Caption = "Todos os Benefícios serão REMOVIDOS"
        Else
            lblBenef1(1).Caption = ""
        End If
    End Sub
    Private Sub optProcCorrente_Click() Handles optProcCorrente.Click
        If Me.optProcCorrente.Value = True Then
            lblBenef1(0).Caption = fGetDescBenef(P_EmpBenef, P_besCodigo)
        Else
            lblBenef1(0).Caption = ""
        End If
    End Sub
    Private Sub optProcTodos_Click() Handles optProcTodos.Click
        If Me.optProcTodos.Value Then
            lblBenef1(0).Caption = "Todos os Benefícios serão REMOVIDOS"
        Else
            lblBenef1(0).Caption = ""
        End If
    End Sub
    Private Sub txeAnoRef_GotFocus() Handles txeAnoRef.GotFocus
        ' The four-digit mask applies only while the field has focus, since opSelPeriodo_Click
        ' removes it.
        Me.txeAnoRef.Mask = "####"
    End Sub
    Private Sub txeAnoRef_LostFocus() Handles txeAnoRef.LostFocus
        ' Example: year 2024 gives dtInicio "01/01/2024" and DtFinal "31/12/2024", both formatted
        ' as dd/mm/yyyy. An empty field clears both dates.
        If CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef) <> "" Then
            dtInicio = "01/01/" & CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef)
            dtInicio = VBLibrary.VB6Methods.Format6(dtInicio, "dd/mm/yyyy", 0, 0)
            DtFinal = "31/12/" & CRLib80.CRBiblioteca.GetTextBoxValue(txeAnoRef)
            DtFinal = VBLibrary.VB6Methods.Format6(DtFinal, "dd/mm/yyyy", 0, 0)
        Else
            dtInicio = ""
            DtFinal = ""
        End If
    End Sub

End Class
