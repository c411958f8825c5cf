' Shows an employee's benefit points and the list of their dependents, and lets the user change
' the employee's registered points. Form_Load prepares the grid and the database objects, then
' starts the CRMATR1 picker. Its Resposta event copies the chosen person into the shared B_BEN
' fields, computes the points and fills the grid. Clicking a grid row stores that beneficiary in
' B_BEN for the modal history, edit and programming forms. Toolbar keys save the points, cancel
' the edit, print or close.
Imports VBLibrary

Partial Friend Class f77BenefOpcaoIndivid
	Inherits VB6Form
	
	Private lfLoading As Short
	''' <summary>
	''' Number read from column 0 of the last clicked row; the grid text is converted implicitly to
	''' Short, and the employee's own row holds 0.
	''' </summary>
	Private liNroDepend As Short
	''' <summary>
	''' Privilege string loaded in Form_Load, handed to the edit form through B_BEN and checked
	''' before printing.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	Private lsNomePessoa As String = ""
	''' <summary>
	''' Cursor over a person's dependents: BuscaDependentes opens it, LeProximaDep advances it, and
	''' Retorno stays 0 while a dependent is current.
	''' </summary>
	Dim oOpcInd As New oBenefOpcPessoa
	Dim oTpDep As New oTipoDepend
	Dim oHstBnf As New oHistBenefIndiv
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

	''' <summary>
	''' After the modal history form closes, used points and the balance are read again so the
	''' labels match what is now stored; with Resume Next, a blank total label leaves them unchanged
	''' instead of raising an error.
	''' </summary>
	Private Sub cmdHistorico_Click() Handles cmdHistorico.Click
	  On Error Resume Next
	  MousePointer = VBRUN.MousePointerConstants.vbHourglass 
	  
	  B_BEN.P_bhiNroBenef = B_BEN.P_opcNroBeneficiario
	  f77BenefHistorico.Show(1, Nothing)
	  
	  lblPtsUsados.Caption = CStr(oHstBnf.GetNroPontos(B_BEN.P_opcCodPessoa))
	  ' Balance is total minus used, e.g. 20 total and 7 used gives 13.
	  lblPtsSaldo.Caption = CStr(CDbl(lblPtsTot.Caption) - CDbl(lblPtsUsados.Caption))
	  
	  MousePointer = VBRUN.MousePointerConstants.vbDefault 
	End Sub

	Private Sub cmdListaBenefs_Click() Handles cmdListaBenefs.Click
	   On Error Resume Next
	   
	    'Atribuição das variáveis Públicas para os métodos do CR90
	    B_BEN.P_UsrPrivInd = lsUsrPrivInd
	    
	    ' Shown modally, so the refresh runs only after the edit form is closed.
	    f77BenefOpcaoIndivEdita.Show(1, Nothing)
	    Me.Refresh()
	End Sub


    ''' <summary>
    ''' Puts the selection back to the -1 sentinels, blanks the point labels and turns off the
    ''' buttons that need a selected row.
    ''' </summary>
    Private Sub sLimpaTela()
        B_BEN.P_opcCodPessoa = -1
        B_BEN.P_opcNroBeneficiario = -1
        B_BEN.P_opcNroFilial = 0
        
        lblPtsTot.Caption = ""
        lblPtsUsados.Caption = ""
        lblPtsSaldo.Caption = ""
        
        cmdListaBenefs.Enabled = False
        cmdHistorico.Enabled = False
        
        grDepend.Rows = 1
        ' Setting Rows to 1 drops every data row; setting it back to height/230 refills the grid
        ' with blank rows, e.g. a height of 2300 gives 10 rows including the header.
        grDepend.Rows = grDepend.Height / 230
    End Sub
    ''' <summary>
    ''' Row 1 always holds the employee, numbered 0 with relation "Colaborador"; dependents follow
    ''' from row 2, each with its type description and its relationship description looked up
    ''' separately.
    ''' </summary>
    Private Sub sMostraGrid()
        Dim i As Short
        Dim lsTipoBenef As String = ""
        On Error GoTo Err_sMostraGrid
        MousePointer = VBRUN.MousePointerConstants.vbHourglass 
       
        grDepend.Redraw = False
        grDepend.Rows = 1
        grDepend.Rows = grDepend.Height / 230
        
        grDepend.Row = 1
        grDepend.Col = 0 '#
        grDepend.Text = CStr(0)
        
        grDepend.Col = 1 'Nome
        grDepend.Text = B_BEN.P_opcNomePessoa
        
        grDepend.Col = 2 'Tipo Benef
        lsTipoBenef = CR77Lib.oModObj.CR_fGetTipoBeneficiario(B_BEN.P_opcCodPessoa)
        grDepend.Text = lsTipoBenef
        
        grDepend.Col = 3 'Desc Tipo benef
        grDepend.Text = CR77Lib.oModObj.CR_fGetDescrCarac("TIPBENEF", lsTipoBenef)
                
        grDepend.Col = 4
        grDepend.Text = "Colaborador"
        
    
        With oOpcInd
            .CodPessoa = B_BEN.P_opcCodPessoa
            .BuscaDependentes()
            i = 2
            Do While .Retorno = 0
                grDepend.Row = i
                
                grDepend.Col = 0
                grDepend.Text = CStr(.NroDependente)
                
                grDepend.Col = 1
                grDepend.Text = .NomeDependente
                
                grDepend.Col = 2
                grDepend.Text = .TipoBeneficiario
                
                grDepend.Col = 3
                grDepend.Text = CR77Lib.oModObj.CR_fGetDescrCarac("TIPBENEF", VB6SpecialMethods.ByVal6(.TipoBeneficiario))
                
                grDepend.Col = 4
                With oTpDep
                    ' The relationship is looked up for each dependent; a nonzero Retorno leaves
                    ' column 4 blank rather than showing a stale description.
                    .TipoDepend = oOpcInd.TipoDependente
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        grDepend.Text = .DescTpDepend
                    Else
                        grDepend.Text = ""
                    End If
                End With
                
                i = i + 1
                ' The grid grows only when the next row would fall past the end, e.g. with 10 rows
                ' (0 to 9), after writing row 9, i becomes 10 and Rows becomes 11.
                If i > grDepend.Rows - 1 Then
                    grDepend.Rows = i + 1
                End If
                
                .LeProximaDep()
            Loop
        End With
        
        ' Depends on lblPtsTot having been filled by sCalculaPontos first, as CRMATR1_Resposta
        ' does.
        lblPtsUsados.Caption = CStr(oHstBnf.GetNroPontos(B_BEN.P_opcCodPessoa))
        lblPtsSaldo.Caption = CStr(CDbl(lblPtsTot.Caption) - CDbl(lblPtsUsados.Caption))

' The error path also resumes here, so redrawing and the cursor are restored after a failure.
Err_sMostraGrid_Resume:
        grDepend.Redraw = True
        MousePointer = VBRUN.MousePointerConstants.vbDefault 
        Exit Sub
Err_sMostraGrid: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Dependentes")
        Resume Err_sMostraGrid_Resume
    End Sub

	''' <summary>
	''' Enters points-edit mode: the picker is locked, the grid and row buttons are disabled, and
	''' the frame is brought to the front prefilled with the current total; CANCELA in
	''' CRTBAR1_Clicado undoes the lock.
	''' </summary>
	Private Sub cmdPontosCadastro_Click() Handles cmdPontosCadastro.Click
		'Chama o CRMATR
        CRMATR1.CR_iBloqueado = True
		
		'Desativa os botões Cad Benef e Historico do beneficiário
        cmdHistorico.Enabled = False
        cmdListaBenefs.Enabled = False
        grDepend.Enabled = False
		
        frPontosCadastro.Top = 3420
        frPontosCadastro.Left = 2520
        frPontosCadastro.Enabled = True
		
        frPontosCadastro.ZOrder(0)
        txNroPtsCad.Text = lblPtsTot.Caption
        CRTBAR1.CR_SetBarra("00011")
        
	End Sub
	
	Private Sub cmdProgramacao_Click() Handles cmdProgramacao.Click
	    ' Employees whose situation is "3" cannot open programming; otherwise the person is copied
	    ' into the B_apb fields read by that form.
	    If B_BEN.P_opcSitPessoa = "3" Then
	       VB6Methods.MsgBox6("Colaborador Demitido!", MsgBoxStyle.Critical, "Crítica")
	       Exit Sub
	    End If
	    'atribuicao para o form de programacao Pessoal
	    B_BEN.B_apbCodPessoa = B_BEN.P_opcCodPessoa
	    B_BEN.B_apbMatricula = CStr(B_BEN.P_opcMatricula)
	    B_BEN.B_apbNomeColab = B_BEN.P_opcNomePessoa
	    f77BenefProgramacao.Show(1, Nothing)
	End Sub

	''' <summary>
	''' A picker error disables points editing until a valid person is chosen.
	''' </summary>
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
	    CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
        cmdPontosCadastro.Enabled = False
	End Sub
	
	''' <summary>
	''' When Status is true, points are computed before the grid because sMostraGrid subtracts from
	''' lblPtsTot. For situation "3", the user must confirm (292 asks Yes/No with No as default, and
	''' 6 is Yes); otherwise the picker is reset and the grid stays unfilled. When Status is false,
	''' the screen is cleared and the picker restarted.
	''' </summary>
	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        VB6Methods.DoEvents6()
        If Status Then
            B_BEN.P_opcCodPessoa = CRMATR1.CR_oCodPessoa
            B_BEN.P_opcCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
            B_BEN.P_opcSitPessoa = CRMATR1.CR_oUltimaSituacao
            B_BEN.P_opcNroFilial = CRMATR1.CR_oNroFilial
            B_BEN.P_opcNomePessoa = CRMATR1.CR_oNomePessoa
            B_BEN.P_opcMatricula = CRMATR1.CR_oMatricula
            
            sCalculaPontos()
            If Trim(B_BEN.P_opcSitPessoa) = "3" Then
               If CR77Lib.oErr.CR_Msg(563, 292, "Crítica") <> 6 Then
                  CRMATR1.CR_Reset()
                  Exit Sub
               End If
            End If
            sMostraGrid()
            
            Me.cmdPontosCadastro.Enabled = True
            Me.cmdProgramacao.Enabled = True
        Else
            MousePointer = VBRUN.MousePointerConstants.vbHourglass 
            sLimpaTela()
            MousePointer = VBRUN.MousePointerConstants.vbDefault 
            
            cmdPontosCadastro.Enabled = False
            cmdProgramacao.Enabled = False
            CRLibMatric.MATRIC.Candidato = 0
            
            CRLibMatric.CR_fStartMATRIC(CRMATR1)
        End If
    End Sub
    
    ''' <summary>
    ''' The total is kept in B_BEN.P_bhiNroPontos as well as the label; the used points come from
    ''' the history object.
    ''' </summary>
    Private Sub sCalculaPontos()
        
        B_BEN.P_bhiNroPontos = CR77Lib.oModObj.CR_fGetNroPontosBenef(B_BEN.P_opcCodPessoa)
        lblPtsTot.Caption = CStr(B_BEN.P_bhiNroPontos)

        lblPtsUsados.Caption = CStr(oHstBnf.GetNroPontos(B_BEN.P_opcCodPessoa))
        lblPtsSaldo.Caption = CStr(CDbl(lblPtsTot.Caption) - CDbl(lblPtsUsados.Caption))

    End Sub
    
	Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Erro_CRTBAR1_Button
		MousePointer = VBRUN.MousePointerConstants.vbHourglass 
		
		Select Case button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
				
			' A blank entry counts as 0; non-numeric or negative input shows message 670 and
			' returns focus. A value too large for Short makes CShort raise, which the handler
			' reports. After saving, the code clicks Cancel itself, which re-enters this handler
			' under CANCELA and unlocks the picker and grid.
			Case "SALVA"
				If Trim(txNroPtsCad.Text) = "" Then
					txNroPtsCad.Text = CStr(0)
				End If
				If VB6Methods.IsNumeric6(txNroPtsCad.Text) = False Then
					CR77Lib.oErr.CR_Msg(670, 16, "Crítica")
					txNroPtsCad.SetFocus()
					GoTo Erro_CRTBAR1_Button_Resume
				Else
					If CShort(txNroPtsCad.Text) < 0 Then
						CR77Lib.oErr.CR_Msg(670, 16, "Crítica")
						txNroPtsCad.SetFocus()
						GoTo Erro_CRTBAR1_Button_Resume
					End If
				End If
				
				CR77Lib.oModObj.CR_f76SetNroPontosBeneficio(B_BEN.P_opcCodPessoa, CShort(txNroPtsCad.Text))
				sCalculaPontos()
				
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBCancela)
				
			Case "CANCELA"
				CRMATR1.CR_iBloqueado = False
				
				' History and list buttons stay disabled until a row is clicked again.
				grDepend.Enabled = True
				
				frPontosCadastro.Enabled = False
				
				'Seta a Barra
				CRTBAR1.CR_SetBarra("0000001")
				
			Case "IMPRIME"
				
				' Printing needs execute privilege; the print form is opened without blocking this
				' one.
				If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.ExecuPrv, 0) = False Then
					GoTo Erro_CRTBAR1_Button_Resume
				End If
				
				MousePointer = VBRUN.MousePointerConstants.vbHourglass 
				f77BenefOpcaoIndivImp.Show(0, Nothing)
				
		End Select
		
Erro_CRTBAR1_Button_Resume: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault 
		Exit Sub

Erro_CRTBAR1_Button: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Erro_CRTBAR1_Button_Resume
	End Sub
	
	
	
	''' <summary>
	''' Database connections are set before the picker starts, because its response runs queries at
	''' once; if the picker cannot start, the form unloads.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		Dim oForm As VB6Form
		
		oForm = Me
		
		CR77Lib.setaHelpContextID(oForm)
		
		Me.Top = 45
		Me.Left = 45
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		lsUsrPrivInd = B_BEN.B_Priv.OpcIndiv
		
		oOpcInd.BD = CR77LibLogin.HSIS.BDConexao
		oTpDep.BD = CR77LibLogin.HSIS.BDConexao
		
		With oHstBnf
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		With grDepend
			' Five columns under one fixed header row; the row count fills the visible height as
			' in sLimpaTela.
			.Rows = .Height / 230
			.Cols = 5
			.FixedRows = 1
			.FixedCols = 0
			.Row = 0
			.Col = 0
			.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(0) = 450 'np
			.Text = "#"
			
			.Col = 1
			.FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(1) = 3200 'Nome
			.Text = "Nome do Beneficiário"
			
			.Col = 2
			.FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(2) = 450
			.Text = "Cód."
			
			.Col = 3
			.FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(3) = 1865 'tipo De Benef
			.Text = "Tipo Beneficiário"
			
			.Col = 4
			.FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(4) = 1865 'Tipo de Relacionamento
			.Text = "Relação"
		End With
		
		
		' -1 marks that no person is selected yet.
		B_BEN.P_opcCodPessoa = -1
		
		'seta o CR Matric
		With CRLibMatric.MATRIC
			.Cadastro = 0
			.Pessoa = 0
			.Situacao = 0
            .PermiteSelecao = True
        End With
			
            If CRLibMatric.CR_fStartMATRIC(CRMATR1) = False Then
                VB6Methods.Unload6(Me)
            End If
		
	End Sub

	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

	''' <summary>
	''' A blank row clears the selection and unlocks the picker. A filled row copies number, name,
	''' type code and description into B_BEN and highlights the whole row by extending ColSel to the
	''' last column.
	''' </summary>
	Private Sub grDepend_Click() Handles grDepend.Click
        '#
        grDepend.Col = 0
        If grDepend.Text = "" Then
            B_BEN.P_opcNroBeneficiario = -1
            cmdListaBenefs.Enabled = False
            cmdHistorico.Enabled = False
            CRMATR1.CR_iBloqueado = False
        Else
            liNroDepend = grDepend.Text
            B_BEN.P_opcNroBeneficiario = liNroDepend
            
            'Nome benefic
            grDepend.Col = 1
            B_BEN.P_opcNomeBenef = grDepend.Text
            
            grDepend.Col = 2
            B_BEN.P_opcTipoBeneficiario = grDepend.Text
            
            grDepend.Col = 3
            B_BEN.P_opcDescrTpBenef = grDepend.Text
            
            grDepend.Col = 0
            grDepend.ColSel = grDepend.Cols - 1
                        
            cmdListaBenefs.Enabled = True
            cmdHistorico.Enabled = True
        End If

	End Sub
	
	''' <summary>
	''' A blank row only changes the programming button caption. A row with a type code opens the
	''' edit form through cmdListaBenefs_Click, and the type description is not copied here.
	''' </summary>
	Private Sub grDepend_DblClick() Handles grDepend.DblClick
        grDepend.Col = 0
        If grDepend.Text = "" Then
            cmdProgramacao.Caption = "Programação Global"
        Else
            liNroDepend = grDepend.Text
            B_BEN.P_opcNroBeneficiario = liNroDepend
            
            grDepend.Col = 1
            B_BEN.P_opcNomeBenef = grDepend.Text
            
            grDepend.Col = 2
            If grDepend.Text <> "" Then
               B_BEN.P_opcTipoBeneficiario = grDepend.Text
                        
               grDepend.Col = 0
               grDepend.ColSel = grDepend.Cols - 1
               
               cmdListaBenefs_Click()
            End If
        End If
    End Sub
		
    ''' <summary>
    ''' Enter (13), comma (44) and period (46) are discarded, so decimal points cannot be typed and
    ''' SALVA's CShort receives whole numbers.
    ''' </summary>
    Private Sub txNroPtsCad_KeyPress(ByRef KeyAscii As Short) Handles txNroPtsCad.KeyPress
		If KeyAscii = 13 Then
			KeyAscii = 0
		End If
		If KeyAscii = 44 Or KeyAscii = 46 Then 'virgula e ponto
			KeyAscii = 0
		End If
	End Sub
End Class
