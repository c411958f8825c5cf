' Lists the benefits of the current beneficiary in a flex grid and hands the one the user
' double-clicks back to the caller through the shared B_Beneficio record. Form_Load lays out the
' grid and clears B_Beneficio, setting Retorno to False, and then calls sMostraGridBenef. That
' routine walks the oBenefOpcPessoa result set from MontaSet through LeProximo and fills one grid
' row per record. A double-click copies the row's cells into B_Beneficio, sets Retorno to True and
' closes the form. Closing through the SAI button leaves Retorno False.
Option Strict Off
Option Explicit On
Imports VBLibrary
Imports VBLibrary.VB6Methods
Partial Friend Class f77BenefListaContratados
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Gets its database connection in Form_Load, so it is only ready for queries after the form
	''' has loaded.
	''' </summary>
	Dim oOpcInd As New oBenefOpcPessoa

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

	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error Resume Next

        Select Case button.Key

            Case "SAI"
                Unload6(Me)

        End Select
    End Sub
	
    Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		
		CR77LibView.CR_s76CenterForm(Me)
		
		Me.Height = 4650
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		
		CRTBAR1.CR_SetBarra("0")
		
		oOpcInd.BD = HSIS.BDConexao
		stBar.Width = (Me.Width / 15) - 1
		
		
		With stBar
			.Panels(1).Text = CStr(B_apbNroBeneficiario)
			.Panels(2).Text = B_apbNomeBeneficiario
		End With
		
		'Ajusta tamanho de altura do grid
		With grBnfDep
			' Fits the row count to the grid height, one row per 235 units. For example, a height
			' of 2350 gives 10 rows: the header plus 9 blank data rows.
			.Rows = CInt(.Height / 235)
			.Cols = 7
			.FixedRows = 1
			.FixedCols = 0
			
			.Row = 0
			.Col = 0
			.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(0) = 850
			.Text = "Cd. Benef."
			
			.Col = 1
			.FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(1) = 2500
			.Text = "Denom. Benefício"
			
			.Col = 2
			.FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(2) = 850
			.Text = "Plano"
			
			.Col = 3
			.FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(3) = 2500
			.Text = "Denom. Plano"
			
			.Col = 4
			.FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(4) = 450
			.Text = "Faixa"
			
			.Col = 5
			.FixedAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(5) = 1215
			.Text = "Valor"
			
			.Col = 6
			.FixedAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(6) = 850
			.Text = "Aut."
			
		End With
		
		'Inicializa os dados do Beneficiario
		With B_Beneficio
			' Retorno is cleared here, so the caller sees False unless a row is double-clicked
			' before the form closes.
			.CodBeneficio = ""
			.DenomBenef = ""
			.CodPlano = ""
			.DenomPlano = ""
			
			.NroBeneficiario = -1
			.NroFaixa = -1
			.TipoBeneficiario = ""
			.TipoRegistro = -1
			.ValorFaixa = 0
			.Retorno = False
		End With
		
		sMostraGridBenef()
		
	End Sub
	
    Private Sub sMostraGridBenef()
        ' Any error is reported by CR_TrataErros, and then L0 runs, so the hourglass cursor is
        ' always reset.
        On Error GoTo L1

        Dim LINHA As Short

        Dim oOpc As oBenefOpcPessoa

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grBnfDep
            ' Cutting the grid to the header row drops the rows from any earlier fill before the
            ' grid is resized and refilled.
            .Rows = 1
            .Rows = CInt(.Height / 235)
        End With

        oOpc = oOpcInd
        With oOpc
            .CodPessoa = B_apbCodPessoa
            .NroDependente = B_apbNroBeneficiario
            .TotalSet = True
            .MontaSet()

            LINHA = 1
            ' MontaSet positions on the first record. Retorno stays 0 while a current record
            ' exists, and LeProximo advances it.
            Do While .Retorno = 0

                grBnfDep.Row = LINHA
                grBnfDep.Col = 0
                grBnfDep.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grBnfDep.Text = .CodBeneficio

                grBnfDep.Col = 1
                ' The last argument picks the lookup: 0 fills NomeBeneficio, and 1 (below) fills
                ' NomePlano for the given plan.
                .GetNome(P_EmpBenef, .CodBeneficio, "", 0)
                grBnfDep.Text = .NomeBeneficio

                grBnfDep.Col = 2
                grBnfDep.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grBnfDep.Text = .CodPlano

                grBnfDep.Col = 3
                .GetNome(P_EmpBenef, .CodBeneficio, .CodPlano, 1)
                grBnfDep.Text = .NomePlano

                grBnfDep.Col = 4
                grBnfDep.Text = CStr(.NroFaixa)
                grBnfDep.Col = 5
                grBnfDep.Text = Format6(B_fGetFaixaValor(.CodBeneficio, .CodPlano, B_apbTipoBeneficiario, .NroFaixa), "#,###0.00", 0, 0)

                grBnfDep.Col = 6
                grBnfDep.ColAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grBnfDep.Text = If(.Enquadramento = 0, "Sim", "Não")

                LINHA = LINHA + 1

                ' Adds a row once the next row to write would fall past the end. For example, with
                ' Rows = 10, writing row 9 makes LINHA 10, so Rows becomes 11.
                If LINHA > grBnfDep.Rows - 1 Then
                    grBnfDep.Rows = LINHA + 1
                End If

                .LeProximo()

                ' Lets the window repaint and respond while long result sets load.
                DoEvents6()

            Loop

        End With
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:

        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Mostra Benefícios")
        Resume L0

    End Sub

    Private Sub grBnfDep_DblClick() Handles grBnfDep.DblClick

        With grBnfDep

            .Col = 0

            ' A blank code cell means a padding row was clicked. Retorno stays False and the form
            ' stays open.
            If .Text = "" Then
                B_Beneficio.Retorno = False
                Exit Sub
            End If

            B_Beneficio.CodBeneficio = (.Text)

            .Col = 1
            B_Beneficio.DenomBenef = (.Text)

            .Col = 2
            B_Beneficio.CodPlano = (.Text)

            .Col = 3
            B_Beneficio.DenomPlano = (.Text)

            .Col = 4
            ' The grid holds these values as text written by sMostraGridBenef, so they are
            ' converted back here. CDbl reads the "#,###0.00" formatted value.
            B_Beneficio.NroFaixa = CShort(.Text)

            .Col = 5
            B_Beneficio.ValorFaixa = CDbl(.Text)

            .Col = 6
            If .Text = "Sim" Then
                B_Beneficio.Enquadramento = 1
            Else
                B_Beneficio.Enquadramento = 0
            End If

            .Col = 0
            ' Selects from column 0 to the last column so the chosen row shows as highlighted.
            .ColSel = .Cols - 1

            B_Beneficio.Retorno = True

            Unload6(Me)

        End With

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub
End Class
