' Form for viewing and editing the field layout of an import file: each row holds a field number,
' its name, its position in the record and a fixed format note. sMontaGrid reads every record
' through the shared oBnfImpEstr object. If that read finds nothing, it first creates eleven
' default fields, then reads again and fills the grid. A click copies a row into the text boxes,
' and a double click triggers EDITA, which reloads that one record. SALVA checks the privilege,
' validates and saves, then triggers CANCELA, which clears the form and rebuilds the grid.
Imports VBLibrary
Imports CRToolBar80
Imports CRSegMgr80
Imports CRSql80
Imports VBLibrary.VBRUN
Imports VBLibrary.MSFlexGridLib
Partial Friend Class f77EstrutArqImp
	Inherits VB6Form
	
	''' <summary>
	''' Shared data object whose properties serve both as the key sent to MontaSet, BuscaChave and
	''' Salva and as the buffer holding the record just read; Retorno = 0 means the last call
	''' succeeded.
	''' </summary>
	Private oBnfImpEstr As New o77BnfImpEstrut
    ''' <summary>
    ''' Reset to 0 by CANCELA; it is passed to Salva and chooses the audit verb, with only 1 giving
    ''' "Inclui".
    ''' </summary>
    Private iModoEdicao As Short '0=Read Only / 1=Inc /2=Edit
	''' <summary>
	''' True while code fills the text boxes, so their Change handlers do not enable Save for values
	''' the user did not type.
	''' </summary>
	Private fLoading As Boolean
	''' <summary>
	''' Privilege indicator read at load and checked before every save.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	
	
	''' <summary>
	''' Fills row 0 with the headers of the three data columns; column 3 gets no header text.
	''' </summary>
	Private Sub sMontaCabec()
		
		Grid1.Row = 0
		
		Grid1.Col = 0
		Grid1.Text = "Nro.Campo"
		
		Grid1.Col = 1
		Grid1.Text = "Nome Campo"
		
		Grid1.Col = 2
		Grid1.Text = "Nro.Posição Registro"
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
		On Error GoTo L1
		
		Select Case Button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
			Case "EDITA"
				CRTBAR1.CR_SetBarra("22021")
				With oBnfImpEstr
					' CShort throws on an empty or non-numeric code, and the error goes to L1.
					.NroCampo = CShort(txCodSubGrupo.Text)
					' TotalSet False reads only the record whose NroCampo is set, unlike the full
					' read in sMontaGrid.
					.TotalSet = False
					.MontaSet()
					If .Retorno = 0 Then
						' The guard is lowered only after both boxes are filled, so Save stays
						' disabled until the user types.
						fLoading = True ' setado para nao alterar o flag txAgrupamento_Change
						frEdicao.Enabled = True
						frEdicao.Caption = "Edição"
						Grid1.Enabled = False
						txDenominacao.Text = .NomeCampo
						txAgrupamento.Text = CStr(.NroPosicao)
						fLoading = False
					End If
					txAgrupamento.SetFocus()
				End With
			Case "SALVA"
				
				' Without the change privilege the save is dropped silently.
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crPrivAlteracao, 0) Then
					Exit Sub
				End If
				
               	' Rejects non-numeric text and values not above zero. A value above 32767 makes CShort
               	' below throw, which is handled at L1.
               	If (Not VB6Methods.IsNumeric6(txAgrupamento.Text)) OrElse Val(txAgrupamento.Text) <= 0 Then
					VB6Methods.MsgBox6("O número da posição do campo no arquivo deve ser númerico e maior que zero!", MsgBoxStyle.Critical, "Crítica")
					txAgrupamento.SetFocus()
					Exit Sub
				End If
				
				With oBnfImpEstr
					.NroCampo = CShort(txCodSubGrupo.Text)
					.NomeCampo = txDenominacao.Text
					.NroPosicao = CShort(txAgrupamento.Text)
					' BuscaChave runs before Salva so the object is positioned on the key just
					' set.
					.BuscaChave()
					.Salva(iModoEdicao)
					If .Retorno = 0 Then
						CR77Lib.oAudit.CR_Registra("Estrut.Arq.Imp.Plano de Saúde/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodSubGrupo.Text)
						' Triggering Cancel clears the boxes, resets the toolbar and rebuilds the
						' grid, so the saved values appear.
						CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crCancelar)
					End If
                   
				End With
			Case "CANCELA"
				txCodSubGrupo.Text = ""
				txDenominacao.Text = ""
				txAgrupamento.Text = ""
				
				CRTBAR1.CR_SetBarra("12022")
				frEdicao.Enabled = False
				frEdicao.Caption = "<>"
				iModoEdicao = 0
				Grid1.Enabled = True
				sMontaGrid()
		End Select
		
L0: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
L1: 
		Dim vbMsgRet As Short
		vbMsgRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		' Resume L0 restores the default pointer after the error has been shown.
		Resume L0
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		Icon = CR77LibView.FMDI.Icon
		Call CR77LibView.CR_s76CenterForm(Me)
		
		With oBnfImpEstr
			' The connection is copied from the login session before sMontaGrid, at the end of
			' this method, runs the first query.
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		lsUsrPrivInd = B_BEN.B_Priv.CadBenef
		
		CRTBAR1.CR_SetBarra("12022")
		' The row count comes from the control height: a height of 2850 gives 2850 / 285 + 1 = 11
		' rows, the header plus 10. sMontaGrid adds more rows when needed.
		Grid1.Rows = (Grid1.Height / 285) + 1
		
		Grid1.Cols = 4
		Grid1.set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
		Grid1.set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
		Grid1.set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
		Grid1.set_FixedAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
		
		Grid1.set_ColWidth(0, 1000)
		Grid1.set_ColWidth(1, 3000)
		Grid1.set_ColWidth(2, 1750)
		Grid1.set_ColWidth(3, 3250)
		sMontaGrid()
		
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crSalvar) Then
			If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crSalvar)
				' -1 keeps the form open after the save; answering No lets it close without
				' saving.
				Cancel = -1 ' nao fecha a tela
			End If
		End If
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		VB6Methods.Unload6(Me)
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub Grid1_Click() Handles Grid1.Click
		On Error Resume Next ' nao trapa erros, para poder usar a funcao CR_ClicaBotao
		
		With Grid1
			.Col = 0
			' An empty first cell marks a blank row, so the click resets the form instead of
			' loading data.
			If .Text = "" Then
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crCancelar)
			Else
				txCodSubGrupo.Text = .Text
				.Col = 1
				txDenominacao.Text = .Text
				.Col = 2
				txAgrupamento.Text = Trim(.Text)
				
				CRTBAR1.CR_SetBarra("21021")
				
				.Col = 0
				' Extends the selection across all four columns so the whole row is highlighted.
				.ColSel = .Cols - 1
			End If
		End With
	End Sub
	
	Private Sub Grid1_DblClick() Handles Grid1.DblClick
		On Error Resume Next ' nao trapa erros, para poder usar a funcao CR_ClicaBotao
		
		With Grid1
			.Col = 0
			If .Text = "" Then
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crCancelar)
			Else
				txCodSubGrupo.Text = .Text
				' Edit then reads the record again using only this code.
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crEditar)
				.ColSel = .Cols - 1
			End If
		End With
	End Sub
	
	
    Private Sub sMontaGrid()
		Dim iReg As Short
		
		On Error GoTo L0
		
		VB6Methods.DoEvents6()
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' Clear empties the cells, so the header is written again just after.
		Grid1.Clear()
		
		sMontaCabec()

		With oBnfImpEstr
			.TotalSet = True
			.MontaSet()

			' A nonzero Retorno from the full read means no layout is stored yet. Each default
			' field gets a position equal to its number, so field 3 sits at position 3, and is
			' saved in mode 1.
			If .Retorno <> 0 Then
				For iReg = 1 To 11
					.NroCampo = iReg
					.NroPosicao = iReg

					Select Case iReg
						Case 1 : .NomeCampo = "Nome Titular"
						Case 2 : .NomeCampo = "CPF Titular"
						Case 3 : .NomeCampo = "Data Nasc. Titular"
						Case 4 : .NomeCampo = "Nome Beneficiário"
						Case 5 : .NomeCampo = "CPF Beneficiário"
						Case 6 : .NomeCampo = "Data Nasc. Beneficiário"
						Case 7 : .NomeCampo = "Valor"
						Case 8 : .NomeCampo = "Data Referência"
						Case 9 : .NomeCampo = "CPF/CNPJ Prestador Serviço"
						Case 10 : .NomeCampo = "Nome Prestador Serviço"
						Case 11 : .NomeCampo = "Valor Reembolso Anos Anteriores"
					End Select

					.BuscaChave()
					.Salva((1))
				Next iReg
				' The set is read again so the loop below shows the records just created.
				.TotalSet = True
				.MontaSet()
			End If

			iReg = 1
            While .Retorno = 0

                Grid1.Row = iReg
                Grid1.Col = 0
                Grid1.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                Grid1.Text = CStr(.NroCampo)

                Grid1.Col = 1
                Grid1.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                Grid1.Text = (.NomeCampo)

                Grid1.Col = 2
                Grid1.set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                Grid1.Text = CStr(.NroPosicao)

                Grid1.Col = 3
                Grid1.set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                ' The format note is tied to the field number, not the position. A number outside
                ' 1 to 11 leaves column 3 blank.
                Select Case .NroCampo
                    Case 1
                        Grid1.Text = "70 Caracteres"
                    Case 2
                        Grid1.Text = "11 Dígitos Numéricos (Sem máscara)"
                    Case 3
                        Grid1.Text = "Formato dd/mm/yyyy"
                    Case 4
                        Grid1.Text = "70 Caracteres"
                    Case 5
                        Grid1.Text = "11 Dígitos Numéricos (Sem máscara)"
                    Case 6
                        Grid1.Text = "Formato dd/mm/yyyy"
                    Case 7
                        Grid1.Text = "Dígitos Numéricos com vírgula"
                    Case 8
                        Grid1.Text = "Formato dd/mm/yyyy"
                    Case 9
                        Grid1.Text = "CPF ou CNPJ (Sem máscara)"
                    Case 10
                        Grid1.Text = "70 Caracteres"
                    Case 11
                        Grid1.Text = "Dígitos Numéricos com vírgula"
                End Select

                iReg = iReg + 1
                ' Keeps one spare row ahead: with 11 rows, writing row 10 makes iReg 11, which is
                ' above 10, so Rows becomes 12.
                If iReg > Grid1.Rows - 1 Then
                    Grid1.Rows = iReg + 1
                End If

                ' LeProximo advances to the next record and sets Retorno, which ends the loop once
                ' the records run out.
                .LeProximo()
                VB6Methods.DoEvents6()
            End While

		End With
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L0: 
		Dim vbMsgRet As Short
		vbMsgRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub

    Private Sub txAgrupamento_Change() Handles txAgrupamento.Change

        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crSalvar, crEnumTBBotaoStatus.crEnable)

    End Sub

	Private Sub txAgrupamento_KeyPress(ByRef KeyAscii As Short) Handles txAgrupamento.KeyPress
		If KeyAscii = 13 Then
			' Enter saves. In mode 1 it also triggers Include so the next field can be typed right
			' away.
			If iModoEdicao = 1 Then
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crSalvar)
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crIncluir)
			Else
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crSalvar)
			End If
		End If
	End Sub
	
	Private Sub txDenominacao_Change() Handles txDenominacao.Change

        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crSalvar, crEnumTBBotaoStatus.crEnable)

    End Sub
End Class
